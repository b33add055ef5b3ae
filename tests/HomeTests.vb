' The jobs of the main window that need no web site: start, options, views, queue, lists and slots.
Public Class HomeTests
    ''' <summary>
    ''' Each test writes this folder into config.ini as the download path, with the trailing
    ''' backslash the program keeps on stored folders.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "mbd-home") & "\"

    <Fact>
    Sub StartReadsConfigLanguageAndCompletedList()
        ' config.ini holds the folder, the language index and the update flag, joined by ",#@,".
        ' dlog.ini holds one completed chapter a line, as date ",#@," title. The third line has a
        ' 300-character first field and must still load as its own row, which gives three rows.
        Ui.StartHome(folder & ",#@,1,#@,False", "01/02/2026 10:00:00,#@,Alpha" & vbLf & "03/04/2026 11:00:00,#@,Beta" & vbLf & New String("x"c, 300) & ",#@,Long" & vbLf)
        Ui.Run(Sub()
                   Assert.Equal(folder, Home.TxtPathDownloads.Text)
                   Assert.Equal(1, Home.CmbLang.SelectedIndex)
                   Assert.Equal("Opciones", Home.CmdOptions.Text)
                   Assert.False(Home.ChkUpdt.Checked)
                   Assert.Equal(3, Home.Controldcompleted1.ListDX.Items.Count)
                   Assert.Equal("Beta", Home.Controldcompleted1.ListDX.Items(1).SubItems(1).Text)
                   ' Language index 1 gives the texts checked here, both on the options button and
                   ' on the idle status of the last slot.
                   Assert.Equal("En espera", Home.ProgressControl1.Lblstatus_4.Text)
                   ' vettwebstat holds one flag a slot, True while the slot is free, so at start
                   ' all five must be free.
                   Assert.True(vettwebstat.All(Function(free) free))
                   Assert.Equal(Color.Khaki, Home.CmdTabDing.BackColor)
                   Dim app As Object = MangaBoxDownloader.My.MyProject.Application
                   Dim hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   ' OnCreateMainForm is not public, so it is called through reflection. The
                   ' application's MainForm must then be the same default instance the tests
                   ' drive.
                   app.GetType().GetMethod("OnCreateMainForm", hidden).Invoke(app, Nothing)
                   Assert.Same(Home, app.GetType().GetProperty("MainForm", hidden).GetValue(app))
               End Sub)
    End Sub

    <Fact>
    Sub EveryLanguageSwitchesTheTextsAndDecodesItsLetters()
        Ui.StartHome(folder & ",#@,0,#@,False")
        Dim expected() As String = {"Options", "Opciones", "Options", "Opzioni"}
        ' Counting down from 3 makes every step a real change of SelectedIndex from the 0 in
        ' config.ini. The switch code therefore runs four times, ending with index 0 after index
        ' 1.
        For index As Integer = 3 To 0 Step -1
            Ui.Run(Sub()
                       Home.CmbLang.SelectedIndex = index
                       Assert.Equal(expected(index), Home.CmdOptions.Text)
                       Assert.Equal(vettlang(17), Home.Label5.Text)
                       Assert.Equal(vettlang(2), Home.ProgressControl1.Lblstatus_0.Text)
                       ' No loaded text may keep an HTML character reference, so the language
                       ' lines must be decoded as they are read.
                       Assert.DoesNotContain(vettlang, Function(line) line IsNot Nothing AndAlso line.Contains("&#"))
                       ' vettlang(0), 1, 2 and 20 must all differ because a slot's state is read
                       ' from its status text, which
                       ' ClearDownloadResetsOnlyCompletedAndCancelledSlots relies on.
                       Assert.Equal(4, {vettlang(0), vettlang(1), vettlang(2), vettlang(20)}.Distinct().Count())
                   End Sub)
        Next
        Ui.Run(Sub()
                   Home.CmbLang.SelectedIndex = 2
                   ' The expected text is built with the same replacement the program must make,
                   ' so the label has to show the decoded character, not the reference.
                   Assert.Equal("&#201;tat".Replace("&#201;", ChrW(201)), Home.ProgressControl1.Lbls.Text)
               End Sub)
    End Sub

    <Fact>
    Sub ClosingWritesOptionsAndCompletedListForTheNextStart()
        Ui.StartHome(folder & ",#@,0,#@,False")
        Ui.Run(Sub()
                   ' Values set directly on the form are written to config.ini and dlog.ini when
                   ' StartHome closes Home.
                   Home.TxtPathDownloads.Text = "/tmp/other\"
                   Home.CmbLang.SelectedIndex = 3
                   Home.ChkUpdt.Checked = False
                   Home.Controldcompleted1.ListDX.Items.Add("05/06/2026 12:00:00").SubItems.Add("Gamma")
               End Sub)
        ' With no arguments, StartHome leaves the files as closing wrote them, so Home_Load reads
        ' back exactly what the first Home saved.
        Ui.StartHome()
        ' The folder keeps its trailing backslash and the unchecked update box is saved as False.
        Assert.Equal("/tmp/other\,#@,3,#@,False", File.ReadAllText(Path.Combine(Ui.Run(Function() Application.StartupPath), "config.ini")))
        Ui.Run(Sub()
                   Assert.Equal("/tmp/other\", Home.TxtPathDownloads.Text)
                   Assert.Equal("Opzioni", Home.CmdOptions.Text)
                   Assert.Equal("Gamma", Home.Controldcompleted1.ListDX.Items(0).SubItems(1).Text)
               End Sub)
    End Sub

    <Fact>
    Sub FolderDialogStoresTheFolderEndingInBackslash()
        Ui.StartHome(folder & ",#@,0,#@,False")
        ' The path set here is what the box hands back. Post is needed because the click opens a
        ' modal folder box, and Run would wait on it until its 60-second limit.
        Ui.Run(Sub() Home.FBpath.SelectedPath = "/tmp/chosen")
        Ui.Post(Sub() Ui.Click(Function() Home.CmdFBpath))
        ' Answer dismisses the box, after which the text box must hold the chosen path with a
        ' backslash appended.
        Ui.Answer(DialogResult.Cancel)
        Assert.True(Ui.WaitFor(Function() Home.TxtPathDownloads.Text = "/tmp/chosen\"))
    End Sub

    <Fact>
    Sub ViewButtonsAndTabsShowTheirPart()
        Ui.StartHome(folder & ",#@,0,#@,False")
        Ui.Click(Function() Home.CmdOptions)
        Ui.Run(Sub() Assert.Equal({False, False, True}, {Home.GBmedia.Visible, Home.GBDownload.Visible, Home.GBOptions.Visible}))
        ' A non-default color proves that the click repaints the menu button to WhiteSmoke rather
        ' than leaving it as it was.
        Ui.Run(Sub() Home.CmdMnDownload.BackColor = Color.MistyRose)
        Ui.Click(Function() Home.CmdMnDownload)
        Ui.Run(Sub()
                   Assert.Equal({False, True, False}, {Home.GBmedia.Visible, Home.GBDownload.Visible, Home.GBOptions.Visible})
                   Assert.Equal(Color.WhiteSmoke, Home.CmdMnDownload.BackColor)
               End Sub)
        ' The three tabs show one of the queue, completed and progress views at a time. The tab of
        ' the shown view turns Khaki and the tab just left turns WhiteSmoke.
        Ui.Click(Function() Home.CmdTabQ)
        Ui.Run(Sub()
                   Assert.Equal({True, False, False}, {Home.Quequecontrol1.Visible, Home.Controldcompleted1.Visible, Home.ProgressControl1.Visible})
                   Assert.Equal({Color.Khaki, Color.WhiteSmoke}, {Home.CmdTabQ.BackColor, Home.CmdTabDing.BackColor})
               End Sub)
        Ui.Click(Function() Home.CmdTabD)
        Ui.Run(Sub()
                   Assert.Equal({False, True, False}, {Home.Quequecontrol1.Visible, Home.Controldcompleted1.Visible, Home.ProgressControl1.Visible})
                   Assert.Equal({Color.Khaki, Color.WhiteSmoke}, {Home.CmdTabD.BackColor, Home.CmdTabQ.BackColor})
               End Sub)
        Ui.Click(Function() Home.CmdTabDing)
        Ui.Run(Sub()
                   Assert.Equal({False, False, True}, {Home.Quequecontrol1.Visible, Home.Controldcompleted1.Visible, Home.ProgressControl1.Visible})
                   Assert.Equal({Color.Khaki, Color.WhiteSmoke}, {Home.CmdTabDing.BackColor, Home.CmdTabD.BackColor})
               End Sub)
        Ui.Click(Function() Home.CmdHome)
        Ui.Run(Sub() Assert.Equal({True, False, False}, {Home.GBmedia.Visible, Home.GBDownload.Visible, Home.GBOptions.Visible}))
    End Sub

    <Fact>
    Sub QueueMovesUpDownAndRemovesTheFocusedAddress()
        Ui.StartHome(folder & ",#@,0,#@,False")
        ' Joining the item texts with spaces turns each order check into a single string compare.
        Dim queue As Func(Of String) = Function() String.Join(" ", Home.Quequecontrol1.ListQueue.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' The lambda returns True only so it can pass through Run's Func overload. FocusedItem is
        ' the item the queue buttons act on.
        Dim focus As Func(Of Integer, Boolean) = Function(index)
                                                     Home.Quequecontrol1.ListQueue.FocusedItem = Home.Quequecontrol1.ListQueue.Items(index)
                                                     Return True
                                                 End Function
        Ui.Click(Function() Home.CmdMnDownload)
        Ui.Click(Function() Home.CmdTabQ)
        ' Reachable requires each button to lie inside the queue control, and that control inside
        ' GBDownload, so a user could click it.
        Assert.True(Ui.Run(Function() {"CmdUpList", "CmdDownList", "CmdCancelQ", "CmdViewURL"}.All(Function(name) Ui.Reachable(Home.Quequecontrol1.Controls(name)))))
        Ui.Run(Sub() Home.Quequecontrol1.ListQueue.Items.AddRange({New ListViewItem("a"), New ListViewItem("b"), New ListViewItem("c")}))
        Ui.Run(Function() focus(1))
        ' Trace: the list is a b c with b focused, and up swaps b with the item above, giving b a
        ' c.
        Ui.Click(Function() Home.Quequecontrol1.CmdUpList)
        Assert.Equal("b a c", Ui.Run(queue))
        Ui.Run(Function() focus(1))
        ' Now a is focused at index 1, and down swaps it with c, giving b c a.
        Ui.Click(Function() Home.Quequecontrol1.CmdDownList)
        Assert.Equal("b c a", Ui.Run(queue))
        Ui.Run(Function() focus(2))
        ' Moving the last item down leaves the order unchanged.
        Ui.Click(Function() Home.Quequecontrol1.CmdDownList)
        Assert.Equal("b c a", Ui.Run(queue))
        Ui.Run(Function() focus(0))
        ' Moving the first item up leaves the order unchanged as well. The cancel that follows
        ' removes the focused b, leaving c a.
        Ui.Click(Function() Home.Quequecontrol1.CmdUpList)
        Ui.Run(Function() focus(0))
        Ui.Click(Function() Home.Quequecontrol1.CmdCancelQ)
        Assert.Equal("c a", Ui.Run(queue))
        ' A queue longer than 100 addresses moves its last ones too.
        Ui.Run(Sub() Home.Quequecontrol1.ListQueue.Items.AddRange(Enumerable.Range(0, 100).Select(Function(n) New ListViewItem(CStr(n))).ToArray()))
        ' After 100 more items the list holds 102 entries, c a 0 … 99. Index 101 is 99, so moving
        ' it up gives … 97 99 98.
        Ui.Run(Function() focus(101))
        Ui.Click(Function() Home.Quequecontrol1.CmdUpList)
        Assert.EndsWith("97 99 98", Ui.Run(queue))
        ' Index 100 now holds 99, and down swaps it with 98, back to … 97 98 99.
        Ui.Run(Function() focus(100))
        Ui.Click(Function() Home.Quequecontrol1.CmdDownList)
        Assert.EndsWith("97 98 99", Ui.Run(queue))
    End Sub

    <Fact>
    Sub ClearEmptiesTheCompletedList()
        Ui.StartHome(folder & ",#@,0,#@,False", "01/02/2026 10:00:00,#@,Alpha" & vbLf)
        Ui.Click(Function() Home.CmdMnDownload)
        Ui.Click(Function() Home.CmdTabD)
        ' The clear button must lie within the visible area of the completed view.
        Assert.True(Ui.Run(Function() Ui.Reachable(Home.Controldcompleted1.CmdClear_search)))
        Ui.Click(Function() Home.Controldcompleted1.CmdClear_search)
        Assert.Equal(0, Ui.Run(Function() Home.Controldcompleted1.ListDX.Items.Count))
    End Sub

    <Fact>
    Sub ClearDownloadResetsOnlyCompletedAndCancelledSlots()
        Ui.StartHome(folder & ",#@,0,#@,False")
        ' Slot 0 shows the completed status, slot 1 the cancelled status and slot 2 vettlang(0).
        ' Each slot gets a title, a full counter and a full bar.
        Ui.Run(Sub()
                   Dim slots = Home.ProgressControl1
                   slots.Lblstatus_0.Text = vettlang(1)
                   slots.Lblstatus_1.Text = vettlang(20)
                   slots.Lblstatus_2.Text = vettlang(0)
                   For Each n As Integer In {0, 1, 2}
                       slots.Controls("LblID_" & n).Text = "Title " & n
                       slots.Controls("lblpcent_" & n).Text = "3/3"
                       CType(slots.Controls("ProgressBar_" & n), ProgressBar).Value = 3
                   Next
               End Sub)
        Ui.Click(Function() Home.CmdClearDownload)
        Ui.Run(Sub()
                   Dim slots = Home.ProgressControl1
                   ' A reset slot gets an empty title, a 0/0 counter, an empty bar and the idle
                   ' status vettlang(2).
                   Assert.Equal({"", "0/0", "0", vettlang(2)}, {slots.LblID_0.Text, slots.lblpcent_0.Text, CStr(slots.ProgressBar_0.Value), slots.Lblstatus_0.Text})
                   Assert.Equal({"", "0/0", "0", vettlang(2)}, {slots.LblID_1.Text, slots.lblpcent_1.Text, CStr(slots.ProgressBar_1.Value), slots.Lblstatus_1.Text})
                   ' Slot 2, with status vettlang(0), keeps all of its values.
                   Assert.Equal({"Title 2", "3/3", vettlang(0)}, {slots.LblID_2.Text, slots.lblpcent_2.Text, slots.Lblstatus_2.Text})
               End Sub)
    End Sub

    <Fact>
    Sub CancelShowsCancelledAndFreesTheSlot()
        Ui.StartHome(folder & ",#@,0,#@,False")
        Ui.Run(Sub()
                   ' Marking slot 3 busy and enabling its button sets up a running slot without
                   ' any web traffic.
                   vettwebstat(3) = False
                   Home.ProgressControl1.Lblstatus_3.Text = vettlang(0)
                   Home.ProgressControl1.Cmdcanceldown_3.Enabled = True
               End Sub)
        Ui.Click(Function() Home.CmdMnDownload)
        ' All five cancel buttons must be reachable once the download view is shown.
        Assert.True(Ui.Run(Function() Enumerable.Range(0, 5).All(Function(n) Ui.Reachable(Home.ProgressControl1.Controls("Cmdcanceldown_" & n)))))
        Ui.Click(Function() Home.ProgressControl1.Cmdcanceldown_3)
        Ui.Run(Sub()
                   ' The click must show the cancelled text at once and free the slot for the next
                   ' address.
                   Assert.Equal(vettlang(20), Home.ProgressControl1.Lblstatus_3.Text)
                   Assert.True(vettwebstat(3))
               End Sub)
    End Sub

    <Fact>
    Sub PastePutsClipboardTextAndClearEmptiesTheBox()
        Ui.StartHome(folder & ",#@,0,#@,False")
        ' The clipboard is set on the forms' thread, which is STA, as the clipboard requires.
        Ui.Run(Sub() Clipboard.SetText("http://www.mangareader.net/pasted/1"))
        Ui.Click(Function() Home.Cmd_Paste)
        Assert.Equal("http://www.mangareader.net/pasted/1", Ui.Run(Function() Home.TxtURL.Text))
        ' This is Home's own CmdClear_search, separate from the completed view's button of the
        ' same name.
        Ui.Click(Function() Home.CmdClear_search)
        Assert.Equal("", Ui.Run(Function() Home.TxtURL.Text))
    End Sub

    <Fact>
    Sub DownloadChecksTheAddressAndQueuesItWhenEverySlotIsBusy()
        Ui.StartHome(folder & ",#@,0,#@,False")
        ' With no address, the download click shows vettlang(7) in a modal box, so the click is
        ' posted and the box answered.
        Ui.Post(Sub() Ui.Click(Function() Home.CmdDownload))
        Assert.Equal(vettlang(7), Ui.Answer(DialogResult.OK))
        Ui.Run(Sub()
                   ' All five flags False means every slot is busy, so the address must go to the
                   ' queue instead of a slot.
                   For n As Integer = 0 To 4
                       vettwebstat(n) = False
                   Next
                   Home.TxtURL.Text = "www.mangareader.net/waiting/2"
               End Sub)
        Ui.Click(Function() Home.CmdDownload)
        Ui.Run(Sub()
                   ' The address is stored with the http scheme added in front, both as the last
                   ' address and as the queued item.
                   Assert.Equal("http://www.mangareader.net/waiting/2", Home.TxtLastURL.Text)
                   Assert.Equal("http://www.mangareader.net/waiting/2", Home.Quequecontrol1.ListQueue.Items(0).Text)
               End Sub)
    End Sub

    <Fact>
    Sub UnsupportedSiteShowsItsMessageAndEnablesDownloadAgain()
        Ui.StartHome(folder & ",#@,0,#@,False")
        ' An address on an unknown host matches none of the site branches.
        Ui.Run(Sub() Home.TxtURL.Text = "http://example.org/chapter/1")
        Ui.Post(Sub() Ui.Click(Function() Home.CmdDownload))
        Dim message As String = Ui.Answer(DialogResult.OK)
        Assert.Equal(vettlang(3), message)
        ' The download button must be enabled again within 5 seconds after the message.
        Assert.True(Ui.WaitFor(Function() Home.CmdDownload.Enabled, 5))
    End Sub
End Class
