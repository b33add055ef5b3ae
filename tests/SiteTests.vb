' The jobs that read the web, run against the stand-in sites of stubs/: every site branch of the
' download, the five slots and the queue, a live cancel, the update checks and the folder button.
Public Class SiteTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own download folder, named
    ''' with a new GUID and created by the constructor.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "mbd-dl-" & Guid.NewGuid().ToString("N")) & "\"

    ''' <summary>
    ''' The shared constructor starts one server for the whole class, with each chapter given as
    ''' slug|title|pages and an optional delay. The seven slow chapters use 400 ms, which keeps
    ''' slots busy long enough to fill them all and to cancel mid-chapter.
    ''' </summary>
    Shared Sub New()
        Sites.Start({"reader-html|Reader Html|4", "reader-plain|Reader Plain|5", "fox-tale|Fox Tale|4", "sub-story|Sub Story|3",
                     "here-now|Here Now|5", "eden-garden|Eden Garden|4", "four-winds|Four Winds|3", "head-start|Head Start|11",
                     "bat-wing|Bat Wing|4", "bat-cave|Bat Cave|3", "fak-story|Fak Story|3", "perv-den|Perv Den|4",
                     "online-tale|Online Tale|3", "love-tale|Love Tale|4", "read-tale|Read Tale|3", "douj-tale|Douj Tale|12"}.Concat(
                     Enumerable.Range(0, 7).Select(Function(n) String.Format("slow{0}|Slow {0}|4|400", n))))
    End Sub

    Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    ''' <summary>
    ''' Download does not wait for the chapter, so callers poll the slot labels with WaitFor.
    ''' </summary>
    Private Shared Sub Download(url As String)
        Ui.Run(Sub() Home.TxtURL.Text = url)
        Ui.Click(Function() Home.CmdDownload)
    End Sub

    ''' <summary>
    ''' Completed returns the title column of the completed list, in row order.
    ''' </summary>
    Private Shared Function Completed() As String()
        Return Ui.Run(Function() Home.Controldcompleted1.ListDX.Items.Cast(Of ListViewItem).Select(Function(row) row.SubItems(1).Text).ToArray())
    End Function

    ''' <summary>
    ''' Each row pairs an address form with the title the slot must show and the number of pages
    ''' served. Some forms add the chapter number to the title, as in "Reader Html - chapter 7".
    ''' </summary>
    <Theory>
    <InlineData("http://www.mangareader.net/100-200-1/reader-html/chapter-7.html", "Reader Html - chapter 7", 4)>
    <InlineData("http://www.mangareader.net/reader-plain/8", "Reader Plain - chapter 8", 5)>
    <InlineData("http://mangafox.me/manga/fox-tale/c003/1.html", "Fox Tale", 4)>
    <InlineData("http://submanga.com/c/sub-story", "Sub Story", 3)>
    <InlineData("http://www.mangahere.com/manga/here-now/c002/1.html", "Here Now", 5)>
    <InlineData("http://www.mangaeden.com/en-manga/eden-garden/4/1/", "Eden Garden", 4)>
    <InlineData("http://manga4.com/manga/four-winds/6/1.html", "Four Winds _Chapter 6", 3)>
    <InlineData("http://mangahead.com/manga/head-start/2", "Head Start", 11)>
    <InlineData("http://www.batoto.net/read/_/501/bat-wing", "Bat Wing", 4)>
    <InlineData("http://www.batoto.net/read/all/502/bat-cave", "Bat Cave", 3)>
    <InlineData("http://www.fakku.net/manga/fak-story", "Fak Story", 3)>
    <InlineData("http://www.perveden.com/en-manga/perv-den/1/1/", "Perv Den", 4)>
    <InlineData("http://hentaimangaonline.com/manga/online-tale/", "Online Tale", 3)>
    <InlineData("http://lovehentaimanga.com/gallery/love-tale/", "Love Tale", 4)>
    <InlineData("http://readmangahentai.com/read-tale/5", "Read Tale - chapter 5", 3)>
    <InlineData("http://doujinshihentai.com/manga/douj-tale", "Douj Tale", 12)>
    Sub DownloadSavesEveryPageOfTheChapter(url As String, title As String, pages As Integer)
        Ui.StartHome(folder & ",#@,0,#@,False")
        Download(url)
        ' Slot 0 takes the address because all slots are free after StartHome.
        Assert.True(Ui.WaitFor(Function() Home.ProgressControl1.Lblstatus_0.Text = vettlang(1)), "not completed")
        Ui.Run(Sub()
                   Assert.Equal(title, Home.ProgressControl1.LblID_0.Text)
                   Assert.Equal(pages & "/" & pages, Home.ProgressControl1.lblpcent_0.Text)
                   Assert.True(Home.CmdDownload.Enabled)
               End Sub)
        ' StartHome empties dlog.ini, so the list holds only this chapter.
        Assert.Equal({title}, Completed())
        ' The chapter folder is the download folder without its trailing backslash, followed by
        ' the title. Each page is saved as its number with .jpg.
        Dim saved As String = folder.TrimEnd("\"c) & "/" & title & "/"
        Assert.Equal(pages, Directory.GetFiles(saved).Length)
        For page As Integer = 1 To pages
            ' Appending ChrW(0) to the file text anchors the match at its end. For page 1 of a
            ' 12-page chapter, a file holding "page 11" contains "page 1" but not "page 1"
            ' followed by ChrW(0).
            Assert.Contains("page " & page & ChrW(0), File.ReadAllText(saved & page & ".jpg") & ChrW(0))
        Next
    End Sub

    <Fact>
    Sub DownloadAsksBeforeUsingAnExistingChapterFolderNeedsTheDownloadFolderAndStopsOnErrors()
        ' A download folder that does not exist stops the download with vettlang(5) before any
        ' slot is taken.
        Ui.StartHome("/nowhere/at/all\,#@,0,#@,False")
        Ui.Run(Sub() Home.TxtURL.Text = "http://www.mangareader.net/reader-plain/8")
        Ui.Post(Sub() Ui.Click(Function() Home.CmdDownload))
        Assert.Equal(vettlang(5), Ui.Answer(DialogResult.OK))
        Ui.StartHome(folder & ",#@,0,#@,False")
        ' An existing chapter folder makes the program ask vettlang(4). Answering No drops the
        ' download and leaves slot 0 free.
        Directory.CreateDirectory(folder & "Fox Tale")
        Ui.Run(Sub() Home.TxtURL.Text = "http://mangafox.me/manga/fox-tale/c003/1.html")
        Ui.Post(Sub() Ui.Click(Function() Home.CmdDownload))
        Assert.Equal(vettlang(4), Ui.Answer(DialogResult.No))
        Assert.True(Ui.WaitFor(Function() Home.CmdDownload.Enabled))
        Ui.Run(Sub() Assert.True(vettwebstat(0)))
        Ui.Post(Sub() Ui.Click(Function() Home.CmdDownload))
        ' Answering Yes goes on and downloads into the existing folder.
        Assert.Equal(vettlang(4), Ui.Answer(DialogResult.Yes))
        Assert.True(Ui.WaitFor(Function() Home.ProgressControl1.Lblstatus_0.Text = vettlang(1)))
        ' A chapter that the site doesn't have shows the site's error and frees the button.
        Ui.Run(Sub() Home.TxtURL.Text = "http://www.mangareader.net/no-such-chapter/1")
        Ui.Post(Sub() Ui.Click(Function() Home.CmdDownload))
        ' The message carries the server's 404 status.
        Assert.Contains("404", Ui.Answer(DialogResult.OK))
        Assert.True(Ui.WaitFor(Function() Home.CmdDownload.Enabled))
        ' A page that can't be saved stops the chapter, which is not logged as completed.
        Directory.CreateDirectory(folder & "Sub Story\2.jpg")
        Ui.Run(Sub() Home.TxtURL.Text = "http://submanga.com/c/sub-story")
        Ui.Post(Sub() Ui.Click(Function() Home.CmdDownload))
        ' The chapter folder now exists, so the overwrite question comes up and is answered Yes.
        Ui.Answer(DialogResult.Yes)
        ' Page 2 cannot be written where a directory of that name stands, so the slot ends with
        ' the cancelled status and its flag turns free.
        Assert.True(Ui.WaitFor(Function() Home.ProgressControl1.Lblstatus_0.Text = vettlang(20), 10))
        Ui.Run(Sub() Assert.True(vettwebstat(0)))
        ' Only Fox Tale was logged as completed; the failed chapter was not.
        Assert.Equal({"Fox Tale"}, Completed())
    End Sub

    <Fact>
    Sub SixthAddressWaitsInTheQueueAndStartsWhenASlotFrees()
        Ui.StartHome(folder & ",#@,0,#@,False")
        ' Six addresses meet five slots: slow0 to slow4 take slots 0 to 4 and slow5 waits in the
        ' queue.
        For n As Integer = 0 To 5
            Download("http://www.mangareader.net/slow" & n & "/1")
        Next
        Ui.Run(Sub()
                   Assert.Equal("Slow 4 - chapter 1", Home.ProgressControl1.LblID_4.Text)
                   Assert.Equal("http://www.mangareader.net/slow5/1", Home.Quequecontrol1.ListQueue.Items(0).Text)
               End Sub)
        ' The queued address must start once a slot frees, so all six end up completed, with the
        ' queue empty and slow5 last.
        Assert.True(Ui.WaitFor(Function() Home.Controldcompleted1.ListDX.Items.Count = 6), "not all completed")
        Ui.Run(Sub() Assert.Equal(0, Home.Quequecontrol1.ListQueue.Items.Count))
        Assert.Equal("Slow 5 - chapter 1", Completed().Last())
    End Sub

    <Fact>
    Sub CancelStopsALiveDownloadAndStartsTheNextQueuedAddress()
        Ui.StartHome(folder & ",#@,0,#@,False")
        ' slow6 takes slot 0, and flags 1 to 4 are then set busy so the next address is queued
        ' instead of started.
        Download("http://www.mangareader.net/slow6/2")
        Ui.Run(Sub()
                   For n As Integer = 1 To 4
                       vettwebstat(n) = False
                   Next
               End Sub)
        Download("http://www.mangareader.net/reader-html/9")
        ' The cancel lands between pages, after two of the four have been saved.
        Assert.True(Ui.WaitFor(Function() Home.ProgressControl1.lblpcent_0.Text = "2/4"))
        Ui.Click(Function() Home.ProgressControl1.Cmdcanceldown_0)
        ' Cancelling frees slot 0, and the queued address starts there and runs to completion.
        Assert.True(Ui.WaitFor(Function() Home.ProgressControl1.Lblstatus_0.Text = vettlang(1)), "queued address not completed")
        Ui.Run(Sub() Assert.Equal("Reader Html - chapter 9", Home.ProgressControl1.LblID_0.Text))
        Assert.Equal({"Reader Html - chapter 9"}, Completed())
        ' Page 1 was saved before the cancel. Page 2 may exist only in part, and page 3 never
        ' starts.
        Dim cancelled As String = folder.TrimEnd("\"c) & "/Slow 6 - chapter 2/"
        Assert.Contains("page 1", File.ReadAllText(cancelled & "1.jpg"))
        Assert.False(File.Exists(cancelled & "2.jpg") AndAlso File.ReadAllText(cancelled & "2.jpg").Contains("page 2"), "page 2 went on")
        Assert.False(File.Exists(cancelled & "3.jpg"))
    End Sub

    <Fact>
    Sub UpdateCheckAtStartShowsTheVersionOnlyWhenTheServedNumberIsAbove4()
        ' The version file holds a text and a number. A number above 4 makes the start check show
        ' vettlang(6) followed by the text.
        Sites.SetVersion("1.0.9", 5)
        ' Home_Load shows a modal box here, so StartHome must not wait for the form.
        Ui.StartHome(folder & ",#@,0,#@,True", wait:=False)
        Dim message As String = Ui.Answer(DialogResult.OK)
        Assert.Equal(vettlang(6) & " 1.0.9", message)
        Sites.SetVersion("1.0.6", 4)
        Ui.StartHome(wait:=False)
        ' With a number of 4, no modal box may appear within 3 seconds.
        Assert.False(Ui.WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.Modal), 3))
        ' A third field makes the update page answer 404: the window still opens.
        Sites.SetVersion("1.0,6", 4)
        Ui.StartHome(wait:=False)
        Assert.Contains("404", Ui.Answer(DialogResult.OK))
        Assert.True(Ui.WaitFor(Function() Home.Visible))
    End Sub

    <Fact>
    Sub AboutBoxShowsTheServedVersionAndThanks()
        ' The about box reads the same version file, and its thanks list must load two entries.
        Sites.SetVersion("2.1.0", 7)
        Ui.StartHome(folder & ",#@,0,#@,False")
        Ui.Post(Sub() Home.AboutToolStripMenuItem.PerformClick())
        Assert.True(Ui.WaitFor(Function() MangaBoxDownloader.My.MyProject.Forms.about.Visible))
        Ui.Run(Sub() Assert.Equal(2, MangaBoxDownloader.My.MyProject.Forms.about.ListThanksto.Items.Count))
        Ui.Post(Sub() Ui.Click(Function() MangaBoxDownloader.My.MyProject.Forms.about.CmdChkVer))
        Dim message As String = Ui.Answer(DialogResult.OK)
        Assert.Equal(vettlang(6) & " 2.1.0", message)
        ' The comma in the text adds a third field, so the check receives the 404 answer.
        Sites.SetVersion("2.1,0", 7)
        Ui.Post(Sub() Ui.Click(Function() MangaBoxDownloader.My.MyProject.Forms.about.CmdChkVer))
        Assert.Contains("404", Ui.Answer(DialogResult.OK))
        ' This last Answer closes the about box itself, which is the remaining modal form.
        Ui.Answer(DialogResult.Cancel)
    End Sub

    <Fact>
    Sub FolderButtonRunsTheFileManagerOnTheDownloadFolder()
        ' The explorer.exe found on PATH through stubs/ logs its call into the file named by
        ' STUB_LOG. A fresh name per run keeps earlier entries out.
        Dim log As String = Path.Combine(Path.GetTempPath(), "mbd-explorer-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("STUB_LOG", log)
        Ui.StartHome(folder & ",#@,0,#@,False")
        Ui.Click(Function() Home.CmdGoFolder_0)
        ' The download folder reaches the file manager without its trailing backslash.
        Assert.True(Ui.WaitFor(Function() File.Exists(log) AndAlso File.ReadAllText(log).Contains("explorer.exe: " & folder.TrimEnd("\"c))))
    End Sub
End Class
