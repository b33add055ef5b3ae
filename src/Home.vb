''' <summary>
''' Main window that takes a URL and either adds it to the queue list or hands it to
''' EXTRACTDOWNLOAD. It also shows five progress slots, a queue and a completed list in one shared
''' panel area. On closing, the settings (download folder, language index, update check) go to
''' config.ini and the completed list goes to dlog.ini, both in the startup folder, and Home_Load
''' reads both back using the same ",#@," separator. Choosing a language fills the shared vettlang
''' array from a .lang file, and the other handlers take every label and status text from it by
''' index. Status labels are later compared against those same strings to decide which slots can be
''' cleared.
''' </summary>
Public Class Home
    Private Sub Home_FormClosing(sender As Object, e As System.EventArgs) Handles Me.FormClosing
        Dim UPDT As Boolean
        If ChkUpdt.Checked = True Then
            UPDT = True
        Else
            UPDT = False
        End If
        ' Builds the single config line, e.g. "D:\Media\,#@,1,#@,True", and overwrites any old
        ' file. The Boolean becomes "True" or "False" through string concatenation, which is the
        ' exact text Home_Load tests for.
        Dim CONFIGLINE As String = TxtPathDownloads.Text & ",#@," & CmbLang.SelectedIndex & ",#@," & UPDT
        Dim Pathc As String = Application.StartupPath + "\config.ini"
        Dim SW As New System.IO.StreamWriter(Pathc, False)
        SW.Write(CONFIGLINE)
        SW.Flush()
        SW.Close()
        Dim CHTW As String
        Pathc = Application.StartupPath + "\dlog.ini"
        Dim SW1 As New System.IO.StreamWriter(Pathc, False)
        ' Writes one line per completed entry: first column, separator, second column. Only
        ' SubItems(1) is saved, so any further columns are not kept.
        For ind As Integer = 0 To Controldcompleted1.ListDX.Items.Count - 1 Step 1
            CHTW = Controldcompleted1.ListDX.Items(ind).Text & ",#@," & Controldcompleted1.ListDX.Items(ind).SubItems(1).Text
            SW1.WriteLine(CHTW)
        Next
        SW1.Flush()
        SW1.Close()
    End Sub
    Private Sub Home_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The four names must be added before SelectedIndex is set below, and the displayed name
        ' is also used as the .lang file name.
        CmbLang.Items.Add("English")
        CmbLang.Items.Add("Español")
        CmbLang.Items.Add("Français")
        CmbLang.Items.Add("Italiano")
        Dim SR As New System.IO.StreamReader(Application.StartupPath + "\config.ini")
        Dim CHT As String
        ' Only the last line of config.ini ends up in CHT.
        Do Until SR.EndOfStream
            CHT = SR.ReadLine()
        Loop
        SR.Close()
        SR = Nothing
        Dim pos As Integer
        ' Worked example for "D:\Media\,#@,1,#@,True": pos is 9, the path "D:\Media\" is taken,
        ' and Remove(0, 13) leaves "1,#@,True". Next pos is 1, the index "1" is converted
        ' implicitly, and Remove(0, 5) leaves "True".
        pos = CHT.IndexOf(",#@,")
        TxtPathDownloads.Text = CHT.Substring(0, pos)
        CHT = CHT.Remove(0, pos + 4)
        pos = CHT.IndexOf(",#@,")
        ' Assigning the index raises CmbLang_SelectedIndexChanged, which fills vettlang; the
        ' following lines that read vettlang(2) depend on this order.
        CmbLang.SelectedIndex = CHT.Substring(0, pos)
        CHT = CHT.Remove(0, pos + 4)
        ProgressControl1.Lblstatus_0.Text = vettlang(2)
        ProgressControl1.Lblstatus_1.Text = vettlang(2)
        ProgressControl1.Lblstatus_2.Text = vettlang(2)
        ProgressControl1.Lblstatus_3.Text = vettlang(2)
        ProgressControl1.Lblstatus_4.Text = vettlang(2)
        ' Any text other than exactly "True" leaves the update check unticked.
        Select Case CHT
            Case "True"
                ChkUpdt.Checked = True
            Case Else
                ChkUpdt.Checked = False
        End Select
        ' Both group boxes get the same position, and both list controls get the same position and
        ' size, so the Visible switches in the menu and tab handlers show one at a time in the
        ' same place.
        GBOptions.Location = New Point(138, 27)
        GBDownload.Location = New Point(138, 27)
        Quequecontrol1.Size = New Size(643, 148)
        Quequecontrol1.Location = New Point(6, 21)
        Controldcompleted1.Size = New Size(643, 148)
        Controldcompleted1.Location = New Point(6, 21)
        ' Khaki marks the active tab in all three tab handlers; here the in-progress tab starts as
        ' active.
        CmdTabDing.BackColor = Color.Khaki
        Dim SR1 As New System.IO.StreamReader(Application.StartupPath + "\dlog.ini")
        Dim NewRow As ListViewItem
        ' Each line is split at its first separator only, so "a,#@,b,#@,c" gives item "a" with
        ' subitem "b,#@,c". Every line needs the separator, because IndexOf returns -1 otherwise
        ' and Substring(0, -1) throws.
        Do Until SR1.EndOfStream
            CHT = SR1.ReadLine()
            pos = CHT.IndexOf(",#@,")
            NewRow = Controldcompleted1.ListDX.Items.Add(CHT.Substring(0, pos))
            CHT = CHT.Remove(0, pos + 4)
            NewRow.SubItems.Add(CHT)
        Loop
        SR1.Close()
        SR1 = Nothing
        TxtLastURL.Text = ""
        ProgressControl1.LblID_0.Text = ""
        ProgressControl1.LblID_1.Text = ""
        ProgressControl1.LblID_2.Text = ""
        ProgressControl1.LblID_3.Text = ""
        ProgressControl1.LblID_4.Text = ""
        ProgressControl1.Cmdcanceldown_0.Enabled = False
        ProgressControl1.Cmdcanceldown_1.Enabled = False
        ProgressControl1.Cmdcanceldown_2.Enabled = False
        ProgressControl1.Cmdcanceldown_3.Enabled = False
        ProgressControl1.Cmdcanceldown_4.Enabled = False
        ' All five vettwebstat flags start True; CmdDownload_Click reads them to choose between
        ' the queue and EXTRACTDOWNLOAD.
        Dim dx As Byte
        For dx = 0 To 4 Step 1
            vettwebstat(dx) = True
        Next
        ' CHKNewUPDATES runs only when the restored setting is ticked.
        If ChkUpdt.Checked = True Then
            CHKNewUPDATES()
        End If
    End Sub
    Sub CmdDownload_Click(sender As System.Object, e As System.EventArgs) Handles CmdDownload.Click
        ' Empty text shows vettlang(7) as a warning, while text shorter than 7 characters exits
        ' without any message.
        If TxtURL.Text <> "" Then
            If TxtURL.Text.Length >= 7 Then
                If Not TxtURL.Text.StartsWith("http://", StringComparison.Ordinal) And Not TxtURL.Text.StartsWith("https://", StringComparison.Ordinal) Then
                    TxtURL.Text = "http://" & TxtURL.Text
                End If
            Else
                Exit Sub
            End If
            Dim LINK As String = TxtURL.Text
            TxtLastURL.Text = LINK
            ' The link is added to ListQueue only when all five flags are False; if any flag is
            ' True it goes to EXTRACTDOWNLOAD. After Home_Load all five are True, so the first
            ' link is passed on directly.
            If vettwebstat(0) = False And vettwebstat(1) = False And vettwebstat(2) = False And vettwebstat(3) = False And vettwebstat(4) = False Then
                Quequecontrol1.ListQueue.Items.Add(LINK)
            Else
                EXTRACTDOWNLOAD(LINK)
            End If
        Else
            MsgBox(vettlang(7), MsgBoxStyle.Exclamation)
        End If
    End Sub
    Private Sub CmdClear_search_Click(sender As System.Object, e As System.EventArgs) Handles CmdClear_search.Click
        TxtURL.Text = ""
    End Sub

    Private Sub DonationsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DonationsToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://software.example/donate.html")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        about.ShowDialog()
    End Sub
    Private Sub CmdFBpath_Click(sender As System.Object, e As System.EventArgs) Handles CmdFBpath.Click
        FBpath.ShowDialog()
        ' Only a non-empty SelectedPath replaces the folder text.
        If FBpath.SelectedPath <> "" Then
            TxtPathDownloads.Text = FBpath.SelectedPath
            ' Ensures a trailing backslash, e.g. "D:\Media" becomes "D:\Media\", so the stored
            ' folder always ends with a separator.
            If TxtPathDownloads.Text.Chars(TxtPathDownloads.Text.Length - 1) <> "\" Then
                TxtPathDownloads.Text = TxtPathDownloads.Text & "\"
            End If
        End If
    End Sub
    Private Sub CmdHome_Click(sender As System.Object, e As System.EventArgs) Handles CmdHome.Click
        GBDownload.Visible = False
        GBOptions.Visible = False
        GBmedia.Visible = True
    End Sub
    Private Sub CmdOptions_Click(sender As System.Object, e As System.EventArgs) Handles CmdOptions.Click
        GBmedia.Visible = False
        GBDownload.Visible = False
        GBOptions.Visible = True
    End Sub

    Private Sub CmdMnDownload_Click(sender As System.Object, e As System.EventArgs) Handles CmdMnDownload.Click
        GBOptions.Visible = False
        GBmedia.Visible = False
        If CmdMnDownload.BackColor <> Color.WhiteSmoke Then
            CmdMnDownload.BackColor = Color.WhiteSmoke
        End If
        GBDownload.Visible = True
    End Sub
    Private Sub CmbLang_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbLang.SelectedIndexChanged
        ' The file name is the displayed language plus ".lang", e.g. "Italiano.lang" in the
        ' startup folder.
        Dim SR As New System.IO.StreamReader(Application.StartupPath + "\" & CmbLang.Text & ".lang")
        Dim CHT As String
        Dim xx As Byte = 0
        ' Line n of the file goes to vettlang(n - 1) after that language's numeric character
        ' references are replaced by accented letters. The indices used below reach 31, so the
        ' file needs at least 32 lines. Because xx is a Byte, the file can fill at most indices 0
        ' to 255.
        Do Until SR.EndOfStream
            CHT = SR.ReadLine()
            Select Case CmbLang.Text
                Case "Español"
                    CHT = CHT.Replace("&#237;", "í")
                    CHT = CHT.Replace("&#225;", "á")
                    CHT = CHT.Replace("&#243;", "ó")
                    CHT = CHT.Replace("&#241;", "ñ")
                    CHT = CHT.Replace("&#218;", "Ú")
                Case "Français"
                    CHT = CHT.Replace("&#233;", "é")
                    CHT = CHT.Replace("&#232;", "è")
                    CHT = CHT.Replace("&#234;", "ê")
                    CHT = CHT.Replace("&#224;", "à")
                    CHT = CHT.Replace("&#201;", "É")
                Case "Italiano"
                    CHT = CHT.Replace("&#232;", "è")
                    CHT = CHT.Replace("&#224;", "à")
            End Select
            vettlang(xx) = CHT
            xx = xx + 1
        Loop
        SR.Close()
        SR = Nothing
        DonationsToolStripMenuItem.Text = vettlang(9)
        CmdOptions.Text = vettlang(10)
        ProgressControl1.LblProgress.Text = vettlang(12)
        CmdMnDownload.Text = vettlang(29)
        CmdTabQ.Text = vettlang(23)
        CmdTabD.Text = vettlang(30)
        CmdTabDing.Text = vettlang(29)
        Controldcompleted1.ListDX.Columns(0).Text = vettlang(31)
        Controldcompleted1.ListDX.Columns(1).Text = vettlang(22)
        ChkUpdt.Text = vettlang(11)
        lbldirectory.Text = vettlang(13)
        Label5.Text = vettlang(17)
        ProgressControl1.Lblfilename.Text = vettlang(22)
        ProgressControl1.Lbls.Text = vettlang(28)
        Quequecontrol1.URLsQx.Text = vettlang(24)

        ' Each slot's status follows its bar value: 0 gives vettlang(2), 100 gives vettlang(1),
        ' and anything between (say 45) gives vettlang(0). As a result, switching language
        ' rewrites every status in the new language.
        Select Case ProgressControl1.ProgressBar_0.Value
            Case Is = 0
                ProgressControl1.Lblstatus_0.Text = vettlang(2)
            Case Is = 100
                ProgressControl1.Lblstatus_0.Text = vettlang(1)
            Case Else
                ProgressControl1.Lblstatus_0.Text = vettlang(0)
        End Select

        Select Case ProgressControl1.ProgressBar_1.Value
            Case Is = 0
                ProgressControl1.Lblstatus_1.Text = vettlang(2)
            Case Is = 100
                ProgressControl1.Lblstatus_1.Text = vettlang(1)
            Case Else
                ProgressControl1.Lblstatus_1.Text = vettlang(0)
        End Select

        Select Case ProgressControl1.ProgressBar_2.Value
            Case Is = 0
                ProgressControl1.Lblstatus_2.Text = vettlang(2)
            Case Is = 100
                ProgressControl1.Lblstatus_2.Text = vettlang(1)
            Case Else
                ProgressControl1.Lblstatus_2.Text = vettlang(0)
        End Select

        Select Case ProgressControl1.ProgressBar_3.Value
            Case Is = 0
                ProgressControl1.Lblstatus_3.Text = vettlang(2)
            Case Is = 100
                ProgressControl1.Lblstatus_3.Text = vettlang(1)
            Case Else
                ProgressControl1.Lblstatus_3.Text = vettlang(0)
        End Select

        Select Case ProgressControl1.ProgressBar_4.Value
            Case Is = 0
                ProgressControl1.Lblstatus_4.Text = vettlang(2)
            Case Is = 100
                ProgressControl1.Lblstatus_4.Text = vettlang(1)
            Case Else
                ProgressControl1.Lblstatus_4.Text = vettlang(0)
        End Select
    End Sub
    Private Sub CmdGoFolder_0_Click(sender As System.Object, e As System.EventArgs) Handles CmdGoFolder_0.Click
        GOFOLDER()
    End Sub
    ''' <summary>
    ''' Shows only the queue list and hides the clear button, which appears only on the in-progress
    ''' tab.
    ''' </summary>
    Private Sub CmdTabQ_Click(sender As System.Object, e As System.EventArgs) Handles CmdTabQ.Click
        Quequecontrol1.Visible = True
        Controldcompleted1.Visible = False
        ProgressControl1.Visible = False
        CmdClearDownload.Visible = False
        CmdTabD.BackColor = Color.WhiteSmoke
        CmdTabDing.BackColor = Color.WhiteSmoke
        CmdTabQ.BackColor = Color.Khaki
    End Sub
    ''' <summary>
    ''' Shows only the completed list; the other two tabs go back to WhiteSmoke.
    ''' </summary>
    Private Sub CmdTabD_Click(sender As System.Object, e As System.EventArgs) Handles CmdTabD.Click
        Controldcompleted1.Visible = True
        Quequecontrol1.Visible = False
        ProgressControl1.Visible = False
        CmdClearDownload.Visible = False
        CmdTabQ.BackColor = Color.WhiteSmoke
        CmdTabDing.BackColor = Color.WhiteSmoke
        CmdTabD.BackColor = Color.Khaki
    End Sub
    ''' <summary>
    ''' The in-progress view is the only one that shows CmdClearDownload.
    ''' </summary>
    Private Sub CmdTabDing_Click(sender As System.Object, e As System.EventArgs) Handles CmdTabDing.Click
        ProgressControl1.Visible = True
        Controldcompleted1.Visible = False
        Quequecontrol1.Visible = False
        CmdClearDownload.Visible = True
        CmdTabQ.BackColor = Color.WhiteSmoke
        CmdTabD.BackColor = Color.WhiteSmoke
        CmdTabDing.BackColor = Color.Khaki
    End Sub
    ''' <summary>
    ''' Resets a slot's ID, bar, "0/0" counter and status only when its status text equals
    ''' vettlang(20) or vettlang(1), the text a bar at 100 gets; other slots are left untouched.
    ''' Matching is by displayed text, so it uses the strings of the current language.
    ''' </summary>
    Private Sub CmdClearDownload_Click(sender As System.Object, e As System.EventArgs) Handles CmdClearDownload.Click
        If ProgressControl1.Lblstatus_0.Text = vettlang(20) Or ProgressControl1.Lblstatus_0.Text = vettlang(1) Then
            ProgressControl1.LblID_0.Text = ""
            ProgressControl1.ProgressBar_0.Value = 0
            ProgressControl1.lblpcent_0.Text = "0/0"
            ProgressControl1.Lblstatus_0.Text = vettlang(2)
        End If
        If ProgressControl1.Lblstatus_1.Text = vettlang(20) Or ProgressControl1.Lblstatus_1.Text = vettlang(1) Then
            ProgressControl1.LblID_1.Text = ""
            ProgressControl1.ProgressBar_1.Value = 0
            ProgressControl1.lblpcent_1.Text = "0/0"
            ProgressControl1.Lblstatus_1.Text = vettlang(2)
        End If
        If ProgressControl1.Lblstatus_2.Text = vettlang(20) Or ProgressControl1.Lblstatus_2.Text = vettlang(1) Then
            ProgressControl1.LblID_2.Text = ""
            ProgressControl1.ProgressBar_2.Value = 0
            ProgressControl1.lblpcent_2.Text = "0/0"
            ProgressControl1.Lblstatus_2.Text = vettlang(2)
        End If
        If ProgressControl1.Lblstatus_3.Text = vettlang(20) Or ProgressControl1.Lblstatus_3.Text = vettlang(1) Then
            ProgressControl1.LblID_3.Text = ""
            ProgressControl1.ProgressBar_3.Value = 0
            ProgressControl1.lblpcent_3.Text = "0/0"
            ProgressControl1.Lblstatus_3.Text = vettlang(2)
        End If
        If ProgressControl1.Lblstatus_4.Text = vettlang(20) Or ProgressControl1.Lblstatus_4.Text = vettlang(1) Then
            ProgressControl1.LblID_4.Text = ""
            ProgressControl1.ProgressBar_4.Value = 0
            ProgressControl1.lblpcent_4.Text = "0/0"
            ProgressControl1.Lblstatus_4.Text = vettlang(2)
        End If
    End Sub
    ''' <summary>
    ''' Replaces the URL box with the clipboard text; Clipboard.GetText returns an empty string when
    ''' no text is present.
    ''' </summary>
    Private Sub Cmd_Paste_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_Paste.Click
        TxtURL.Text = Clipboard.GetText
    End Sub
End Class
