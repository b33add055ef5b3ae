' Runs the program's forms on one message-loop thread, as the program itself does, answers the
' modal boxes they show and starts the default instance Home from the files in its startup folder.
Imports System.Reflection

<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

Friend Module Ui
    Private invoker As Control

    ''' <summary>The default instance; read it only inside Run, on the forms' thread.</summary>
    ReadOnly Property Home As Home
        Get
            Return MangaBoxDownloader.My.MyProject.Forms.Home
        End Get
    End Property

    Function Run(Of T)(f As Func(Of T)) As T
        If invoker Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim loopThread As New Thread(Sub()
                                             invoker = New Control()
                                             invoker.CreateControl()
                                             ready.Set()
                                             Application.Run()
                                         End Sub)
            loopThread.SetApartmentState(ApartmentState.STA)
            loopThread.IsBackground = True
            loopThread.Start()
            ready.WaitOne()
        End If
        If Not invoker.InvokeRequired Then Return f()
        Dim pending As IAsyncResult = invoker.BeginInvoke(f)
        Assert.True(pending.AsyncWaitHandle.WaitOne(60000), "the forms' thread is held, by a box?")
        Return CType(invoker.EndInvoke(pending), T)
    End Function

    Sub Run(a As Action)
        Run(Function()
                a()
                Return True
            End Function)
    End Sub

    ''' <summary>Starts a handler that shows a modal box, without waiting for it.</summary>
    Sub Post(a As Action)
        Run(Function() invoker.BeginInvoke(a))
    End Sub

    Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until Date.Now > limit
            If Run(condition) Then Return True
            Thread.Sleep(50)
        Loop
        Return False
    End Function

    ''' <summary>Waits for a modal box, closes it with the answer and returns its message.</summary>
    Function Answer(result As DialogResult) As String
        Dim text As String = Nothing
        Assert.True(WaitFor(Function()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse()
                                    If f.Modal Then
                                        Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                        text = If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
                                        f.DialogResult = result
                                        Return True
                                    End If
                                Next
                                Return False
                            End Function), "no modal box showed")
        Return text
    End Function

    ''' <summary>
    ''' Closes the open Home, which writes its files, then writes config.ini and dlog.ini when they
    ''' are given and shows the default instance again, which runs Home_Load; waits for it unless
    ''' Home_Load is to show a box.
    ''' </summary>
    Sub StartHome(Optional config As String = Nothing, Optional dlog As String = "", Optional wait As Boolean = True)
        Run(Sub()
                Home.Close()
                If config IsNot Nothing Then
                    File.WriteAllText(Path.Combine(Application.StartupPath, "config.ini"), config)
                    File.WriteAllText(Path.Combine(Application.StartupPath, "dlog.ini"), dlog)
                End If
            End Sub)
        Post(Sub() Home.Show())
        If wait Then Assert.True(WaitFor(Function() Home.Visible))
    End Sub

    ''' <summary>Whether a button lies wholly in its user control's client area, and that control in GBDownload's.</summary>
    Function Reachable(button As Control) As Boolean
        Return button.Parent.ClientRectangle.Contains(button.Bounds) AndAlso Home.GBDownload.ClientRectangle.Contains(button.Parent.Bounds)
    End Function

    ''' <summary>Raises a control's Click as the user's click does, whatever view is shown.</summary>
    Sub Click(target As Func(Of Control))
        Run(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target(), {EventArgs.Empty}))
    End Sub
End Module
