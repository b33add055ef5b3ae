' Scrapes the page images of one manga chapter from a set of supported sites and downloads them
' into a folder named after the chapter, running up to five chapters at once and queuing the rest.
' EXTRACTDOWNLOAD reads the chapter through RiceviPagina, fills the shared vettUrls array with one
' image address per page, and passes a title cleaned by TITLEFIX to GODOWNLOADER, which checks the
' folders and calls CHOOSEROAD. CHOOSEROAD claims the lowest free slot (0 to 4), copies vettUrls
' into that slot's own array and starts LETSDOWNLOAD_n, or else puts the chapter URL on the queue
' list. Each slot then downloads one page at a time: its WebClient's completed handler starts the
' next page until the count is reached, then frees the slot and lets SMISTAMENTOCODA send the
' oldest queued URL back through EXTRACTDOWNLOAD. All state lives in module-level arrays indexed
' by slot and in the controls of the Home form.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Text

Module Modulo

    ''' <summary>
    ''' Five download slots, numbered 0 to 4; each WebClient serves only its own slot, and
    ''' WithEvents lets the Handles clauses below receive its events. A WebClient runs one async
    ''' operation at a time, so a slot's next page is only started from its own completed handler,
    ''' after the previous file has finished.
    ''' </summary>
    Public WithEvents W As New WebClient
    Public WithEvents W1 As New WebClient
    Public WithEvents W2 As New WebClient
    Public WithEvents W3 As New WebClient
    Public WithEvents W4 As New WebClient

    ''' <summary>
    ''' Message texts shown to the user; this module reads entries 0 to 6 and 20. Entry 20 also acts
    ''' as the stopped state in the slot status labels, and entry 1 is the text a slot shows once
    ''' its chapter completes.
    ''' </summary>
    Public vettlang(36) As String 'quà è gestita la traduzione dei messaggi di avviso

    Public semaforo As Boolean 'quando true deve partire il downloader
    ''' <summary>
    ''' One flag per slot: True means CHOOSEROAD may take the slot, False means a chapter is running
    ''' in it. The completed handlers set it back to True both when a chapter finishes and when a
    ''' page fails.
    ''' </summary>
    Public vettwebstat(4) As Boolean
    ''' <summary>
    ''' Filled by EXTRACTDOWNLOAD from index 1 upward, so the page number equals the index and index
    ''' 0 stays empty. With 1000 entries, LIMITAPAGINE caps a chapter at 999 pages so no page index
    ''' runs past the array.
    ''' </summary>
    Public vettUrls(999) As String 'Tutti gli url immagine
    ''' <summary>
    ''' Private copy for slot 0, taken by CHOOSEROAD, so the next extraction can clear and refill
    ''' vettUrls while this slot is still downloading. The arrays for slots 1 to 4 below are used
    ''' the same way.
    ''' </summary>
    Public matrixUrls_0(999) As String 'Tutti gli url immagine processo_0
    Public matrixUrls_1(999) As String 'Tutti gli url immagine processo_1
    Public matrixUrls_2(999) As String 'Tutti gli url immagine processo_2
    Public matrixUrls_3(999) As String 'Tutti gli url immagine processo_3
    Public matrixUrls_4(999) As String 'Tutti gli url immagine processo_4
    ''' <summary>
    ''' Page count of the chapter in each slot; it is also that slot's progress bar maximum.
    ''' </summary>
    Public vettnpage(4) As Integer 'numero totale di pagine  processo_0-1-2-3-4
    ''' <summary>
    ''' Current page of each slot, running from 1 up to its vettnpage entry; it is both the index
    ''' into the slot's URL array and the start of the saved file name.
    ''' </summary>
    Public vettppage(4) As Integer 'numero pagina scaricata processo_0-1-2-3-4
    ''' <summary>
    ''' Sanitised title per slot, used as the sub-folder under the download path.
    ''' </summary>
    Public vettMtitle(4) As String 'Titolo del manga processo_0-1-2-3-4

    ''' <summary>
    ''' Fetches a page with a 30-second timeout and returns its whole body decoded as UTF-8,
    ''' whatever charset the server declares. GetResponse runs outside the Try, so a timeout or an
    ''' HTTP error status reaches the caller as WebException; EXTRACTDOWNLOAD and CHKNewUPDATES each
    ''' catch it. The Finally closes the response even when reading the stream fails.
    ''' </summary>
    Private Function RiceviPagina(ByVal INDIRIZZO As String) As String
        Dim GET_PAGINA As String = ""
        Dim RESPONSE As System.Net.WebResponse = Nothing
        Dim RESPONSE_STREAM As System.IO.Stream = Nothing
        Dim LETTORE As System.IO.StreamReader
        Dim CHIEDI As System.Net.HttpWebRequest = DirectCast(WebRequest.Create(INDIRIZZO), HttpWebRequest)
        CHIEDI.Timeout = 30000
        CHIEDI.UserAgent = "UserAgent"
        RESPONSE = CHIEDI.GetResponse()
        Try
            RESPONSE_STREAM = RESPONSE.GetResponseStream
            LETTORE = New System.IO.StreamReader(RESPONSE_STREAM, System.Text.Encoding.UTF8)
            GET_PAGINA = LETTORE.ReadToEnd()
            RESPONSE_STREAM.Close()
            CHIEDI.GetResponse.Close()
        Finally
            RESPONSE.Close()
        End Try
        CHIEDI = Nothing
        RiceviPagina = GET_PAGINA
    End Function

    ''' <summary>
    ''' Runs when slot 0's current page file has finished, failed or been cancelled, and chains the
    ''' slot: either the next page is started, or the chapter is logged as completed, the slot is
    ''' freed and the queue is served. WebClient raises this event on the context that called
    ''' DownloadFileAsync, which is what lets the handler touch Home's controls directly when that
    ''' call came from the UI thread.
    ''' </summary>
    Private Sub W_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles W.DownloadFileCompleted
        ' A status label holding vettlang(20) stops the chain: no further page is started and the
        ' queue moves on. A page that failed sets it too, and frees the slot.
        If e.Error IsNot Nothing And Home.ProgressControl1.Lblstatus_0.Text <> vettlang(20) Then
            Home.ProgressControl1.Lblstatus_0.Text = vettlang(20)
            vettwebstat(0) = True
        End If
        ' Tested after the error block above, so a page that just failed falls into the Else
        ' branch in this same call and no further page is started.
        If Home.ProgressControl1.Lblstatus_0.Text <> vettlang(20) Then
            ' Pages run from 1 to vettnpage(0): with 3 pages, the completions after pages 1 and 2
            ' start pages 2 and 3, and the completion after page 3 takes the Else branch.
            If vettppage(0) < vettnpage(0) Then
                vettppage(0) = vettppage(0) + 1
                LETSDOWNLOAD_0()
            Else
                Dim itm As ListViewItem
                Home.ProgressControl1.Lblstatus_0.Text = vettlang(1)
                ' Each finished chapter adds one row to the completed list: the UTC time of
                ' completion, then the title shown in LblID_0.
                itm = Home.Controldcompleted1.ListDX.Items.Add(Date.UtcNow.ToString)
                itm.SubItems.Add(Home.ProgressControl1.LblID_0.Text)
                Home.ProgressControl1.Cmdcanceldown_0.Enabled = False
                vettwebstat(0) = True
                ' The slot is marked free before the queue is served, so the CHOOSEROAD call
                ' reached through SMISTAMENTOCODA can take this very slot for the next chapter.
                If Home.Quequecontrol1.ListQueue.Items.Count > 0 Then
                    SMISTAMENTOCODA()
                End If
            End If
        Else
            ' A stopped or failed chapter is not logged as completed, but the queue still moves on
            ' to its next URL.
            Home.ProgressControl1.Cmdcanceldown_0.Enabled = False
            If Home.Quequecontrol1.ListQueue.Items.Count > 0 Then
                SMISTAMENTOCODA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no body; page progress is shown by LETSDOWNLOAD_1 instead, once per page rather than per
    ''' byte.
    ''' </summary>
    Private Sub W1_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles W1.DownloadProgressChanged
    End Sub

    ''' <summary>
    ''' Slot 1 counterpart of W_DownloadFileCompleted: the same status checks, page chaining,
    ''' completed-list row and queue hand-off, on slot 1's labels and array entries.
    ''' </summary>
    Private Sub W1_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles W1.DownloadFileCompleted
        If e.Error IsNot Nothing And Home.ProgressControl1.Lblstatus_1.Text <> vettlang(20) Then
            Home.ProgressControl1.Lblstatus_1.Text = vettlang(20)
            vettwebstat(1) = True
        End If
        If Home.ProgressControl1.Lblstatus_1.Text <> vettlang(20) Then
            If vettppage(1) < vettnpage(1) Then
                vettppage(1) = vettppage(1) + 1
                LETSDOWNLOAD_1()
            Else
                Dim itm As ListViewItem
                Home.ProgressControl1.Lblstatus_1.Text = vettlang(1)
                itm = Home.Controldcompleted1.ListDX.Items.Add(Date.UtcNow.ToString)
                itm.SubItems.Add(Home.ProgressControl1.LblID_1.Text)
                Home.ProgressControl1.Cmdcanceldown_1.Enabled = False
                vettwebstat(1) = True
                If Home.Quequecontrol1.ListQueue.Items.Count > 0 Then
                    SMISTAMENTOCODA()
                End If
            End If
        Else
            Home.ProgressControl1.Cmdcanceldown_1.Enabled = False
            If Home.Quequecontrol1.ListQueue.Items.Count > 0 Then
                SMISTAMENTOCODA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empty like the other progress handlers; progress moves per page in LETSDOWNLOAD_2.
    ''' </summary>
    Private Sub W2_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles W2.DownloadProgressChanged
    End Sub

    ''' <summary>
    ''' Slot 2 counterpart of W_DownloadFileCompleted, working on slot 2's labels, counters and
    ''' flag.
    ''' </summary>
    Private Sub W2_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles W2.DownloadFileCompleted
        If e.Error IsNot Nothing And Home.ProgressControl1.Lblstatus_2.Text <> vettlang(20) Then
            Home.ProgressControl1.Lblstatus_2.Text = vettlang(20)
            vettwebstat(2) = True
        End If
        If Home.ProgressControl1.Lblstatus_2.Text <> vettlang(20) Then
            If vettppage(2) < vettnpage(2) Then
                vettppage(2) = vettppage(2) + 1
                LETSDOWNLOAD_2()
            Else
                Dim itm As ListViewItem
                Home.ProgressControl1.Lblstatus_2.Text = vettlang(1)
                itm = Home.Controldcompleted1.ListDX.Items.Add(Date.UtcNow.ToString)
                itm.SubItems.Add(Home.ProgressControl1.LblID_2.Text)
                Home.ProgressControl1.Cmdcanceldown_2.Enabled = False
                vettwebstat(2) = True
                If Home.Quequecontrol1.ListQueue.Items.Count > 0 Then
                    SMISTAMENTOCODA()
                End If
            End If
        Else
            Home.ProgressControl1.Cmdcanceldown_2.Enabled = False
            If Home.Quequecontrol1.ListQueue.Items.Count > 0 Then
                SMISTAMENTOCODA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empty; progress for slot 3 is set per page in LETSDOWNLOAD_3.
    ''' </summary>
    Private Sub W3_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles W3.DownloadProgressChanged
    End Sub

    ''' <summary>
    ''' Slot 3 counterpart of W_DownloadFileCompleted, working on slot 3's labels, counters and
    ''' flag.
    ''' </summary>
    Private Sub W3_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles W3.DownloadFileCompleted
        If e.Error IsNot Nothing And Home.ProgressControl1.Lblstatus_3.Text <> vettlang(20) Then
            Home.ProgressControl1.Lblstatus_3.Text = vettlang(20)
            vettwebstat(3) = True
        End If
        If Home.ProgressControl1.Lblstatus_3.Text <> vettlang(20) Then
            If vettppage(3) < vettnpage(3) Then
                vettppage(3) = vettppage(3) + 1
                LETSDOWNLOAD_3()
            Else
                Dim itm As ListViewItem
                Home.ProgressControl1.Lblstatus_3.Text = vettlang(1)
                itm = Home.Controldcompleted1.ListDX.Items.Add(Date.UtcNow.ToString)
                itm.SubItems.Add(Home.ProgressControl1.LblID_3.Text)
                Home.ProgressControl1.Cmdcanceldown_3.Enabled = False
                vettwebstat(3) = True
                If Home.Quequecontrol1.ListQueue.Items.Count > 0 Then
                    SMISTAMENTOCODA()
                End If
            End If
        Else
            Home.ProgressControl1.Cmdcanceldown_3.Enabled = False
            If Home.Quequecontrol1.ListQueue.Items.Count > 0 Then
                SMISTAMENTOCODA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empty; progress for slot 4 is set per page in LETSDOWNLOAD_4.
    ''' </summary>
    Private Sub W4_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles W4.DownloadProgressChanged
    End Sub

    ''' <summary>
    ''' Slot 4 counterpart of W_DownloadFileCompleted, working on slot 4's labels, counters and
    ''' flag.
    ''' </summary>
    Private Sub W4_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles W4.DownloadFileCompleted
        If e.Error IsNot Nothing And Home.ProgressControl1.Lblstatus_4.Text <> vettlang(20) Then
            Home.ProgressControl1.Lblstatus_4.Text = vettlang(20)
            vettwebstat(4) = True
        End If
        If Home.ProgressControl1.Lblstatus_4.Text <> vettlang(20) Then
            If vettppage(4) < vettnpage(4) Then
                vettppage(4) = vettppage(4) + 1
                LETSDOWNLOAD_4()
            Else
                Dim itm As ListViewItem
                Home.ProgressControl1.Lblstatus_4.Text = vettlang(1)
                itm = Home.Controldcompleted1.ListDX.Items.Add(Date.UtcNow.ToString)
                itm.SubItems.Add(Home.ProgressControl1.LblID_4.Text)
                Home.ProgressControl1.Cmdcanceldown_4.Enabled = False
                vettwebstat(4) = True
                If Home.Quequecontrol1.ListQueue.Items.Count > 0 Then
                    SMISTAMENTOCODA()
                End If
            End If
        Else
            Home.ProgressControl1.Cmdcanceldown_4.Enabled = False
            If Home.Quequecontrol1.ListQueue.Items.Count > 0 Then
                SMISTAMENTOCODA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the download folder in the system file browser; if the path in TxtPathDownloads does
    ''' not exist, nothing happens and no message is shown.
    ''' </summary>
    Public Sub GOFOLDER()
        If Directory.Exists(Home.TxtPathDownloads.Text) Then
            ' Without its closing "\", which Mono's argument parser reads as an escape.
            Process.Start("explorer.exe", Home.TxtPathDownloads.Text.TrimEnd("\"c))
        End If
    End Sub

    ''' <summary>
    ''' Starts a chapter in the lowest free slot, or queues it. Mtitle names the folder and maxpage
    ''' sets the page count, while URL is used only when every slot is busy. The image list is read
    ''' from vettUrls, so this must run right after EXTRACTDOWNLOAD has filled it and before another
    ''' extraction clears it.
    ''' </summary>
    Public Sub CHOOSEROAD(ByVal Mtitle As String, ByVal maxpage As Integer, ByVal URL As String)
        '# INIZIALIZZAZIONE PER IL DOWNLOAD DEI CAPITOLI PARALLELAMENTE
        Select Case True
            ' The first Case whose test is True wins. Slots are taken lowest index first, and a slot
            ' is free only while its vettwebstat flag is True.
            Case vettwebstat(0) = True
                ' The slot is marked busy first, so a later call cannot pick the same slot while
                ' this chapter runs.
                vettwebstat(0) = False
                ' Downloading starts at page 1, because index 0 of the URL arrays is never filled.
                vettppage(0) = 1
                vettMtitle(0) = Mtitle
                vettnpage(0) = maxpage
                Home.ProgressControl1.LblID_0.Text = vettMtitle(0)
                Home.ProgressControl1.ProgressBar_0.Value = 0
                ' Maximum equals the page count, so the Value = vettppage(0) set in LETSDOWNLOAD_0
                ' stays in range for every page.
                Home.ProgressControl1.ProgressBar_0.Maximum = vettnpage(0)
                Home.ProgressControl1.lblpcent_0.Text = vettppage(0) & "/" & vettnpage(0)
                Home.ProgressControl1.Cmdcanceldown_0.Enabled = True
                Home.ProgressControl1.Lblstatus_0.Text = vettlang(2)
                ' All 1000 entries are copied, including the blanks past maxpage, so this slot
                ' keeps its own list after vettUrls is cleared by the next EXTRACTDOWNLOAD.
                For i As Integer = 0 To 999
                    matrixUrls_0(i) = vettUrls(i)
                Next
                Home.ProgressControl1.Lblstatus_0.Text = vettlang(0)
                ' Starts page 1 only; every later page is started from W_DownloadFileCompleted.
                LETSDOWNLOAD_0()
            ' Slots 1 to 4 repeat the slot 0 setup on their own labels, arrays and WebClient.
            Case vettwebstat(1) = True
                vettwebstat(1) = False
                vettppage(1) = 1
                vettMtitle(1) = Mtitle
                vettnpage(1) = maxpage
                Home.ProgressControl1.LblID_1.Text = vettMtitle(1)
                Home.ProgressControl1.ProgressBar_1.Value = 0
                Home.ProgressControl1.ProgressBar_1.Maximum = vettnpage(1)
                Home.ProgressControl1.lblpcent_1.Text = vettppage(1) & "/" & vettnpage(1)
                Home.ProgressControl1.Cmdcanceldown_1.Enabled = True
                Home.ProgressControl1.Lblstatus_1.Text = vettlang(2)
                For i As Integer = 0 To 999
                    matrixUrls_1(i) = vettUrls(i)
                Next
                Home.ProgressControl1.Lblstatus_1.Text = vettlang(0)
                LETSDOWNLOAD_1()
            Case vettwebstat(2) = True
                vettwebstat(2) = False
                vettppage(2) = 1
                vettMtitle(2) = Mtitle
                vettnpage(2) = maxpage
                Home.ProgressControl1.LblID_2.Text = vettMtitle(2)
                Home.ProgressControl1.ProgressBar_2.Value = 0
                Home.ProgressControl1.ProgressBar_2.Maximum = vettnpage(2)
                Home.ProgressControl1.lblpcent_2.Text = vettppage(2) & "/" & vettnpage(2)
                Home.ProgressControl1.Cmdcanceldown_2.Enabled = True
                Home.ProgressControl1.Lblstatus_2.Text = vettlang(2)
                For i As Integer = 0 To 999
                    matrixUrls_2(i) = vettUrls(i)
                Next
                Home.ProgressControl1.Lblstatus_2.Text = vettlang(0)
                LETSDOWNLOAD_2()
            Case vettwebstat(3) = True
                vettwebstat(3) = False
                vettppage(3) = 1
                vettMtitle(3) = Mtitle
                vettnpage(3) = maxpage
                Home.ProgressControl1.LblID_3.Text = vettMtitle(3)
                Home.ProgressControl1.ProgressBar_3.Value = 0
                Home.ProgressControl1.ProgressBar_3.Maximum = vettnpage(3)
                Home.ProgressControl1.lblpcent_3.Text = vettppage(3) & "/" & vettnpage(3)
                Home.ProgressControl1.Cmdcanceldown_3.Enabled = True
                Home.ProgressControl1.Lblstatus_3.Text = vettlang(2)
                For i As Integer = 0 To 999
                    matrixUrls_3(i) = vettUrls(i)
                Next
                Home.ProgressControl1.Lblstatus_3.Text = vettlang(0)
                LETSDOWNLOAD_3()
            Case vettwebstat(4) = True
                vettwebstat(4) = False
                vettppage(4) = 1
                vettMtitle(4) = Mtitle
                vettnpage(4) = maxpage
                Home.ProgressControl1.LblID_4.Text = vettMtitle(4)
                Home.ProgressControl1.ProgressBar_4.Value = 0
                Home.ProgressControl1.ProgressBar_4.Maximum = vettnpage(4)
                Home.ProgressControl1.lblpcent_4.Text = vettppage(4) & "/" & vettnpage(4)
                Home.ProgressControl1.Cmdcanceldown_4.Enabled = True
                Home.ProgressControl1.Lblstatus_4.Text = vettlang(2)
                For i As Integer = 0 To 999
                    matrixUrls_4(i) = vettUrls(i)
                Next
                Home.ProgressControl1.Lblstatus_4.Text = vettlang(0)
                LETSDOWNLOAD_4()
            Case Else
                ' All five slots are busy: the chapter's page URL is queued, not its image list,
                ' so SMISTAMENTOCODA scrapes it again later. GODOWNLOADER has already created the
                ' chapter folder by then, so that later run goes through the existing-folder
                ' question (vettlang(4)) before it starts.
                Home.Quequecontrol1.ListQueue.Items.Add(URL)
        End Select
    End Sub

    ''' <summary>
    ''' Takes the oldest queued URL (item 0, so first in, first out) and removes it before scraping,
    ''' so a URL whose extraction fails does not come back. Callers check that the queue is not
    ''' empty; Items.Item(0) on an empty list throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub SMISTAMENTOCODA()
        Dim URL As String = Home.Quequecontrol1.ListQueue.Items.Item(0).Text
        Home.Quequecontrol1.ListQueue.Items.RemoveAt(0)
        EXTRACTDOWNLOAD(URL)
    End Sub

    ''' <summary>
    ''' Gate between scraping and starting a slot. The chapter folder is the download path joined
    ''' directly to the title with no separator, so the path in TxtPathDownloads must carry its own
    ''' trailing separator. A missing base path stops everything with vettlang(5); an existing
    ''' chapter folder is taken as an earlier or queued download and the user is asked before going
    ''' on.
    ''' </summary>
    Public Sub GODOWNLOADER(ByVal Mtitle As String, ByVal maxpage As Integer, ByVal URL As String)

        Dim myDialogResult As MsgBoxResult 'visualizza un messaggio per chiedere all'utente se vuole scaricare a tutti I costi oppure no se la cartella esiste 

        If Directory.Exists(Home.TxtPathDownloads.Text) Then 'la cartella principale deve esistere altrimenti non è possibile continuare
            If Not (Directory.Exists(Home.TxtPathDownloads.Text & Mtitle)) Then 'controlla se la cartella del manga esiste
                Directory.CreateDirectory(Home.TxtPathDownloads.Text & Mtitle) 'se non esiste la crea e procede oltre, altrimenti vuol dire che esiste nella lista per download questo manga
                Home.CmdMnDownload.BackColor = Color.MistyRose 'in progress back to normal color bottone download 
                CHOOSEROAD(Mtitle, maxpage, URL) 'manda lo smistatore ed inizializzatore download
            Else
                ' Answering No drops the chapter: nothing is queued and no slot is taken.
                myDialogResult = MsgBox(vettlang(4), MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                If myDialogResult = MsgBoxResult.Yes Then
                    Home.CmdMnDownload.BackColor = Color.MistyRose 'in progress back to normal color bottone download
                    CHOOSEROAD(Mtitle, maxpage, URL) 'manda lo smistatore ed inizializzatore download
                End If
            End If
        Else
            MsgBox(vettlang(5), MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Turns a scraped title into a usable folder name, in place through ByRef. HTML entities are
    ''' handled first, while their '&amp;' and ';' are still intact; then the characters Windows
    ''' forbids in names become '_'. Example: 'A &amp;amp; B: Vol?1' becomes 'A &amp; B_ Vol_1'.
    ''' </summary>
    Public Sub TITLEFIX(ByRef id As String)
        id = id.Replace("&#39;", "'")
        ' &quot; becomes an apostrophe rather than a double quote, so it never reaches the '"'
        ' replacement further down.
        id = id.Replace("&quot;", "'")
        id = id.Replace("&ecirc;", "ê") 'L'apostrofo nome excape in formato ASCII che non si trasforma
        id = id.Replace("&amp;", "&")
        id = id.Replace("amp;", "&")
        id = id.Replace("?", "_")
        id = id.Replace("<", "_")
        id = id.Replace(">", "_")
        id = id.Replace(":", "_")
        id = id.Replace("*", "_")
        id = id.Replace("\", "_")
        id = id.Replace("/", "_")
        id = id.Replace("|", "_")
        id = id.Replace("""", "_")
        ' NOMEVALIDO then replaces whatever else the platform rejects in file names, such as
        ' control characters on Windows.
        id = NOMEVALIDO(id)
        ' A title made only of spaces and dots is not a usable folder name, so its dots become
        ' '_': ' .. ' becomes ' __ '. An empty title passes this test as well and stays empty.
        If id.Trim(" "c, "."c).Length = 0 Then
            id = id.Replace(".", "_")
        End If
    End Sub

    ''' <summary>
    ''' Replaces each character listed by Path.GetInvalidFileNameChars with '_'; that list depends
    ''' on the platform the program runs on.
    ''' </summary>
    Private Function NOMEVALIDO(ByVal nome As String) As String
        For Each c As Char In Path.GetInvalidFileNameChars()
            nome = nome.Replace(c, "_"c)
        Next
        Return nome
    End Function

    ''' <summary>
    ''' Caps a page count at 999, the highest index of vettUrls (1000 entries, index 0 unused).
    ''' Several callers pass the scraped substring, which VB converts to Integer implicitly; text
    ''' that is not a number throws InvalidCastException, here or in CInt, and the Catch in
    ''' EXTRACTDOWNLOAD reports it. Example: 1200 gives 999, 24 gives 24.
    ''' </summary>
    Private Function LIMITAPAGINE(ByVal pagine As Integer) As Integer
        Return Math.Min(pagine, vettUrls.Length - 1)
    End Function

    ''' <summary>
    ''' Starts the async download of slot 0's current page and refreshes its progress. The saved
    ''' name is the page number followed by the extension taken from the image URL, so files sort by
    ''' page no matter how the site names them.
    ''' </summary>
    Public Sub LETSDOWNLOAD_0()
        Home.ProgressControl1.lblpcent_0.Text = vettppage(0) & "/" & vettnpage(0)
        Home.ProgressControl1.ProgressBar_0.Value = vettppage(0)
        Dim nomefile As String
        ' The name is taken from after the last '/'; the '?action=resize' suffix that
        ' EXTRACTDOWNLOAD appends for one site is removed so it doesn't end up in the file name.
        Dim lastpos As Integer = matrixUrls_0(vettppage(0)).LastIndexOf("/") + 1
        If matrixUrls_0(vettppage(0)).Contains("?action=resize") Then
            nomefile = matrixUrls_0(vettppage(0)).Substring(lastpos)
            nomefile = nomefile.Replace("?action=resize", "")
        Else
            nomefile = matrixUrls_0(vettppage(0)).Substring(lastpos)
        End If
        ' Everything before the first '.' is dropped: 'p_07.jpg' keeps '.jpg', and page 7 is saved
        ' as '7.jpg'. A name with two dots, like 'a.b.png', keeps '.b.png'. With no dot, IndexOf
        ' gives -1 and Remove throws ArgumentOutOfRangeException.
        lastpos = nomefile.IndexOf(".")
        nomefile = NOMEVALIDO(nomefile.Remove(0, lastpos))
        ' The target is download path & title & '\' & page & extension. DownloadFileAsync returns
        ' at once, and W_DownloadFileCompleted takes over when the file ends; a blank entry in the
        ' slot's array fails in New Uri before any download starts.
        W.DownloadFileAsync(New Uri(matrixUrls_0(vettppage(0))), Home.TxtPathDownloads.Text & vettMtitle(0) & "\" & vettppage(0) & nomefile) 'max 60/70 caratteri URL
    End Sub

    ''' <summary>
    ''' Slot 1 copy of LETSDOWNLOAD_0, reading matrixUrls_1 and downloading through W1.
    ''' </summary>
    Public Sub LETSDOWNLOAD_1()
        Home.ProgressControl1.lblpcent_1.Text = vettppage(1) & "/" & vettnpage(1)
        Home.ProgressControl1.ProgressBar_1.Value = vettppage(1)
        Dim nomefile As String
        Dim lastpos As Integer = matrixUrls_1(vettppage(1)).LastIndexOf("/") + 1
        If matrixUrls_1(vettppage(1)).Contains("?action=resize") Then
            nomefile = matrixUrls_1(vettppage(1)).Substring(lastpos)
            nomefile = nomefile.Replace("?action=resize", "")
        Else
            nomefile = matrixUrls_1(vettppage(1)).Substring(lastpos)
        End If
        lastpos = nomefile.IndexOf(".")
        nomefile = NOMEVALIDO(nomefile.Remove(0, lastpos))
        W1.DownloadFileAsync(New Uri(matrixUrls_1(vettppage(1))), Home.TxtPathDownloads.Text & vettMtitle(1) & "\" & vettppage(1) & nomefile) 'max 60/70 caratteri URL
    End Sub

    ''' <summary>
    ''' Slot 2 copy of LETSDOWNLOAD_0, reading matrixUrls_2 and downloading through W2.
    ''' </summary>
    Public Sub LETSDOWNLOAD_2()
        Home.ProgressControl1.lblpcent_2.Text = vettppage(2) & "/" & vettnpage(2)
        Home.ProgressControl1.ProgressBar_2.Value = vettppage(2)
        Dim nomefile As String
        Dim lastpos As Integer = matrixUrls_2(vettppage(2)).LastIndexOf("/") + 1
        If matrixUrls_2(vettppage(2)).Contains("?action=resize") Then
            nomefile = matrixUrls_2(vettppage(2)).Substring(lastpos)
            nomefile = nomefile.Replace("?action=resize", "")
        Else
            nomefile = matrixUrls_2(vettppage(2)).Substring(lastpos)
        End If
        lastpos = nomefile.IndexOf(".")
        nomefile = NOMEVALIDO(nomefile.Remove(0, lastpos))
        W2.DownloadFileAsync(New Uri(matrixUrls_2(vettppage(2))), Home.TxtPathDownloads.Text & vettMtitle(2) & "\" & vettppage(2) & nomefile) 'max 60/70 caratteri URL
    End Sub

    ''' <summary>
    ''' Slot 3 copy of LETSDOWNLOAD_0, reading matrixUrls_3 and downloading through W3.
    ''' </summary>
    Public Sub LETSDOWNLOAD_3()
        Home.ProgressControl1.lblpcent_3.Text = vettppage(3) & "/" & vettnpage(3)
        Home.ProgressControl1.ProgressBar_3.Value = vettppage(3)
        Dim nomefile As String
        Dim lastpos As Integer = matrixUrls_3(vettppage(3)).LastIndexOf("/") + 1
        If matrixUrls_3(vettppage(3)).Contains("?action=resize") Then
            nomefile = matrixUrls_3(vettppage(3)).Substring(lastpos)
            nomefile = nomefile.Replace("?action=resize", "")
        Else
            nomefile = matrixUrls_3(vettppage(3)).Substring(lastpos)
        End If
        lastpos = nomefile.IndexOf(".")
        nomefile = NOMEVALIDO(nomefile.Remove(0, lastpos))
        W3.DownloadFileAsync(New Uri(matrixUrls_3(vettppage(3))), Home.TxtPathDownloads.Text & vettMtitle(3) & "\" & vettppage(3) & nomefile) 'max 60/70 caratteri URL
    End Sub

    ''' <summary>
    ''' Slot 4 copy of LETSDOWNLOAD_0, reading matrixUrls_4 and downloading through W4.
    ''' </summary>
    Public Sub LETSDOWNLOAD_4()
        Home.ProgressControl1.lblpcent_4.Text = vettppage(4) & "/" & vettnpage(4)
        Home.ProgressControl1.ProgressBar_4.Value = vettppage(4)
        Dim nomefile As String
        Dim lastpos As Integer = matrixUrls_4(vettppage(4)).LastIndexOf("/") + 1
        If matrixUrls_4(vettppage(4)).Contains("?action=resize") Then
            nomefile = matrixUrls_4(vettppage(4)).Substring(lastpos)
            nomefile = nomefile.Replace("?action=resize", "")
        Else
            nomefile = matrixUrls_4(vettppage(4)).Substring(lastpos)
        End If
        lastpos = nomefile.IndexOf(".")
        nomefile = NOMEVALIDO(nomefile.Remove(0, lastpos))
        W4.DownloadFileAsync(New Uri(matrixUrls_4(vettppage(4))), Home.TxtPathDownloads.Text & vettMtitle(4) & "\" & vettppage(4) & nomefile) 'max 60/70 caratteri URL
    End Sub

    ''' <summary>
    ''' Scrapes one chapter: picks the site branch by a substring of URL, reads the title into
    ''' Mtitle and the page count into maxpagine, and fills vettUrls(1..maxpagine) with the image
    ''' addresses, then hands over to TITLEFIX and GODOWNLOADER. The download button is disabled
    ''' while it runs and enabled again at MAIN_EXITER on every path.
    ''' </summary>
    Public Sub EXTRACTDOWNLOAD(ByVal URL As String)
        'CURSORE TEMP DI LAVORO
        Home.CmdDownload.Enabled = False 'disabilita il bottone download dal cursore
        ' A page that can't be read or scraped shows its error below, and the button comes back.
        Try
        'INFO TECNICHE DECLARATION VARIABILI
        Dim LASTPAGE As String = ""
        Dim StringHTML As String
        Dim nomefile As String = ""
        Dim currenturl As String = ""
        Dim maxpagine As Integer = 0
        Dim Mtitle As String = ""
        Dim ud As String = ""
        Dim subignore As String = ""
        Dim ignore As String = ""
        Dim chk As Integer = 0
        Dim chk1 As Integer = 0
        Dim chk2 As Integer = 0
        'DA DOVE PARTIRE A RASTRELLARE PER ARRIVARE A FARE LOOP PER COSTRUIRE L'URL

        For i As Integer = 0 To 999
            ' Emptied first so no address from the previous chapter survives beyond this chapter's
            ' pages, since CHOOSEROAD copies all 1000 entries.
            vettUrls(i) = "" 'pulisco l'array legacy dei vecchi url
        Next

        '# ###### INIZIO DEL DATA MINING DEI DATI STATICI ------^-------
        Select Case True
            ' Select Case True takes the first Case whose Contains test matches. Many branches cut
            ' the HTML at a marker found with IndexOf plus an offset, take the text up to a
            ' closing character, and repeat. This branch builds each page's address from the
            ' chapter URL, and every fetched page yields two images, its own and the next one's.
            Case URL.Contains("http://www.mangareader.net")
                StringHTML = RiceviPagina(URL)
                ' When a marker is missing, IndexOf returns -1. With an added offset this cuts the
                ' wrong prefix without error; without an offset, Remove(0, -1) throws
                ' ArgumentOutOfRangeException. Exceptions here and from RiceviPagina are shown
                ' by the Catch at the end of this method.
                chk = StringHTML.IndexOf("chapterno") + 13
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(";")
                LASTPAGE = " - chapter" & StringHTML.Substring(0, chk1)
                chk = StringHTML.IndexOf("h2")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf("title=") + 7
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(Chr(34))
                Mtitle = StringHTML.Substring(0, chk1)
                Mtitle = Mtitle & LASTPAGE
                chk = StringHTML.IndexOf("</select> of ") + 12
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("<")
                ' The page count is the text between '</select> of ' and the next '<'.
                maxpagine = LIMITAPAGINE(StringHTML.Substring(0, chk1))

                ' URLs ending in '.html' carry the page number inside their first path segment.
                ' Ignoring the host: segment 'a-b-1' and rest '/c/d.html' give the prefix 'a-b-'
                ' and the suffix ud = '/c/d.html', so page 3 is fetched as 'a-b-3/c/d.html' on the
                ' same host.
                If URL.Contains(".html") Then 'PRENDI URL E STRIPPALO PER CREARE LO SCHEMA URL BASE + URL DI PROVA FINE CAPITOLO + VAI AVANTI CON IL LOOP PER DOWNLOADARE LE PAGINE
                    subignore = URL.Remove(0, 7)
                    chk1 = subignore.IndexOf("/") + 1
                    subignore = subignore.Remove(0, chk1)
                    chk1 = subignore.IndexOf("/")
                    ud = subignore.Substring(chk1)
                    subignore = subignore.Remove(chk1)
                    chk1 = subignore.LastIndexOf("-") + 1
                    subignore = subignore.Substring(0, chk1)
                    subignore = "http://www.mangareader.net/" & subignore
                    ' Step 2: each fetch gives image i plus the next image's address for i+1. With
                    ' maxpagine 5, pages 1, 3 and 5 are fetched and page 5 skips the next-image
                    ' lookup; with 4, pages 1 and 3 are fetched and page 3 supplies image 4. i+1
                    ' never exceeds maxpagine, so the 999 cap holds.
                    For i As Integer = 1 To maxpagine Step 2
                        currenturl = subignore & i & ud

                        StringHTML = ""
                        StringHTML = RiceviPagina(currenturl)

                        ' The last page has no next image to read.
                        If Not i = maxpagine Then ' qua trova il next url
                            chk = StringHTML.IndexOf("document['pu'] = '") + 18
                            StringHTML = StringHTML.Remove(0, chk)
                            chk1 = StringHTML.IndexOf("'")
                            ignore = StringHTML.Substring(0, chk1)
                            vettUrls(i + 1) = ignore
                        End If

                        'qua è il current url di controllo
                        chk = StringHTML.IndexOf("imgholder")
                        ' The next-image cut above has already shortened StringHTML, so this
                        ' search only finds the image holder if it appears after that script text.
                        StringHTML = StringHTML.Remove(0, chk)
                        chk = StringHTML.IndexOf("src=") + 5
                        StringHTML = StringHTML.Remove(0, chk)
                        chk1 = StringHTML.IndexOf(Chr(34))
                        ignore = StringHTML.Substring(0, chk1)
                        vettUrls(i) = ignore 'aggregato all'array

                    Next i
                Else
                    ' Other URLs are the chapter address itself; page i is that address followed
                    ' by '/' and i.
                    subignore = URL
                    For i As Integer = 1 To maxpagine Step 2
                        currenturl = subignore & "/" & i

                        StringHTML = ""
                        StringHTML = RiceviPagina(currenturl)

                        If Not i = maxpagine Then ' qua trova il next url 
                            chk = StringHTML.IndexOf("document['pu'] = '") + 18
                            StringHTML = StringHTML.Remove(0, chk)
                            chk1 = StringHTML.IndexOf("'")
                            ignore = StringHTML.Substring(0, chk1)
                            vettUrls(i + 1) = ignore
                        End If

                        'qua è il current url di controllo
                        chk = StringHTML.IndexOf("imgholder")
                        StringHTML = StringHTML.Remove(0, chk)
                        chk = StringHTML.IndexOf("src=") + 5
                        StringHTML = StringHTML.Remove(0, chk)
                        chk1 = StringHTML.IndexOf(Chr(34))
                        ignore = StringHTML.Substring(0, chk1)
                        vettUrls(i) = ignore 'aggregato all'array

                    Next i
                End If
            ' Title comes from the og:description meta content and the page count from '_pages='
            ' up to ';'. Page i is fetched as base & i & '.html', where base is the URL up to and
            ' including its last '/'. Here the page's own image is read first and the next image
            ' comes from after 'runQueue', again two pages per fetch.
            Case URL.Contains("http://mangafox.me")
                StringHTML = RiceviPagina(URL)
                chk = StringHTML.IndexOf("og:description") + 13
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf("content=") + 9
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(Chr(34))
                Mtitle = StringHTML.Substring(0, chk1)

                chk = StringHTML.IndexOf("_pages=") + 7
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(";")
                maxpagine = LIMITAPAGINE(StringHTML.Substring(0, chk1))
                chk1 = URL.LastIndexOf("/") + 1
                subignore = URL.Substring(0, chk1)

                For i As Integer = 1 To maxpagine Step 2
                    currenturl = subignore & i & ".html"
                    StringHTML = ""
                    StringHTML = RiceviPagina(currenturl)

                    chk = StringHTML.IndexOf("return enlarge") + 5
                    StringHTML = StringHTML.Remove(0, chk)
                    chk = StringHTML.IndexOf("src=") + 5
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf(Chr(34))
                    ignore = StringHTML.Substring(0, chk1)
                    vettUrls(i) = ignore 'aggregato all'array
                    If Not i = maxpagine Then ' qua trova il next url 
                        chk = StringHTML.IndexOf("runQueue")
                        StringHTML = StringHTML.Remove(0, chk)
                        chk = StringHTML.IndexOf("src=") + 5
                        StringHTML = StringHTML.Remove(0, chk)
                        chk1 = StringHTML.IndexOf(Chr(34))
                        ignore = StringHTML.Substring(0, chk1)
                        vettUrls(i + 1) = ignore
                    End If
                Next


            ' The title is the <title> text before '&mdash;'. The page count is read by stepping
            ' back 20 characters from '</select>' and taking the text between the next '>' and
            ' '</', the last entry before the selector closes.
            Case URL.Contains("http://submanga.com/")
                'inizializza 
                StringHTML = RiceviPagina(URL)

                chk = StringHTML.IndexOf("<title>") + 7
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("&mdash;")
                Mtitle = StringHTML.Substring(0, chk1)
                'prendi il numero delle immagini massimo presenti in questo capitolo
                chk = StringHTML.IndexOf("</select>") - 20
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf(">") + 1
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("</")
                maxpagine = LIMITAPAGINE(CInt(StringHTML.Substring(0, chk1)))


                subignore = URL
                chk = subignore.IndexOf("/c/") + 3
                subignore = subignore.Remove(0, chk)

                ' If the part after '/c/' already contains a '/', the URL is cut after its last
                ' '/', dropping what follows; otherwise '/' is appended. Either way base & i
                ' addresses page i.
                If subignore.Contains("/") Then 'prendi l'URL con il suo comprese / finali o substring(pre "/") 
                    chk = URL.LastIndexOf("/") + 1
                    subignore = URL.Substring(0, chk)
                Else
                    subignore = URL & "/"
                End If
                ' No step here: one fetch per page, each giving only its own image, the first src
                ' after '</table>'.
                For i As Integer = 1 To maxpagine 'prendi l'URL senza / finali
                    currenturl = subignore & i

                    StringHTML = ""
                    StringHTML = RiceviPagina(currenturl)
                    chk = StringHTML.IndexOf("</table>")
                    StringHTML = StringHTML.Remove(0, chk)
                    chk = StringHTML.IndexOf("src=") + 5
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf(Chr(34))
                    ignore = StringHTML.Substring(0, chk1)
                    vettUrls(i) = ignore 'aggregato all'array
                Next 'loop page manga finito
                'PASSAGGIO FINALE DELL'ARRAY VERSO IL SERVER DOWNLOADER
            Case URL.Contains("http://www.mangahere.com")
                StringHTML = RiceviPagina(URL)

                chk = StringHTML.IndexOf("<h1>") + 8
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf(">") + 1
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("</a")
                Mtitle = StringHTML.Substring(0, chk1)

                chk = StringHTML.IndexOf("_pages =") + 9
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(";")
                maxpagine = LIMITAPAGINE(StringHTML.Substring(0, chk1))
                chk1 = URL.LastIndexOf("/") + 1
                subignore = URL.Substring(0, chk1)

                For i As Integer = 1 To maxpagine Step 2
                    currenturl = subignore & i & ".html"
                    StringHTML = ""
                    StringHTML = RiceviPagina(currenturl)

                    chk = StringHTML.IndexOf("img.src = ") + 11
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf("?")
                    ignore = StringHTML.Substring(0, chk1)
                    vettUrls(i) = ignore 'aggregato all'array
                    If Not i = maxpagine Then ' qua trova il next url 
                        chk = StringHTML.IndexOf("runQueue")
                        StringHTML = StringHTML.Remove(0, chk)
                        chk = StringHTML.IndexOf("src=") + 5
                        StringHTML = StringHTML.Remove(0, chk)
                        chk1 = StringHTML.IndexOf("?")
                        ignore = StringHTML.Substring(0, chk1)
                        vettUrls(i + 1) = ignore
                    End If
                Next

            ' Title: the <title> text with fixed suffixes and line feeds removed, then everything
            ' from the last '-' dropped. The Do loop counts leading spaces: for '  Name ' it stops
            ' at index 2 and Remove strips them. A title of only spaces runs the index past the
            ' end and throws IndexOutOfRangeException, reported by the Catch below.
            Case URL.Contains("http://www.mangaeden.com")
                StringHTML = RiceviPagina(URL)
                chk = StringHTML.IndexOf("<title>") + 7
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("</title>")
                Mtitle = StringHTML.Substring(0, chk1)
                Mtitle = Mtitle.Replace(" Manga Eden", "")
                Mtitle = Mtitle.Replace(" - Read Manga Online Free", "")
                Mtitle = Mtitle.Replace(Chr(10), "") 'Carattere di ferro che non riesco a togliere con IF
                chk1 = Mtitle.LastIndexOf("-") 'sopprime il numero del capitolo dal titolo
                Mtitle = Mtitle.Remove(chk1)
                chk1 = -1
                Do
                    chk1 = chk1 + 1 'conto i carattari fino ad arrivare alla fine
                Loop Until Mtitle(chk1) <> " " 'piazza un caso limite nel caso in cui ci sia lo spazio tra PREzero
                Mtitle = Mtitle.Remove(0, chk1) 'levo gli spazi bianchi non visibili dall'inizio

                ' Page count: after 'pageInfo', skip past the first 'of' and read up to '<'.
                chk = StringHTML.IndexOf("pageInfo")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf("of") + 3
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("<")
                maxpagine = LIMITAPAGINE(CInt(StringHTML.Substring(0, chk1)))
                ' The chapter URL is expected to end in '/': dropping that last character and
                ' cutting after the new last '/' leaves the chapter base. E.g. '.../ch/1/' gives
                ' '.../ch/', and page i is '.../ch/' & i & '/'.
                ignore = URL.Remove(URL.Length - 1)
                chk1 = ignore.LastIndexOf("/") + 1
                subignore = ignore.Substring(0, chk1)
                For i As Integer = 1 To maxpagine Step 2
                    currenturl = subignore & i & "/"
                    StringHTML = RiceviPagina(currenturl)
                    chk = StringHTML.IndexOf("mainImg")
                    StringHTML = StringHTML.Remove(0, chk)
                    chk = StringHTML.IndexOf("src=") + 5
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf(Chr(34))
                    ignore = StringHTML.Substring(0, chk1)
                    vettUrls(i) = ignore 'aggregato all'array
                    If Not i = maxpagine Then
                        'cerca il next image
                        chk = StringHTML.IndexOf("nextimg.src ")
                        ' The next image's address is the first single-quoted text after
                        ' 'nextimg.src '.
                        StringHTML = StringHTML.Remove(0, chk)
                        chk = StringHTML.IndexOf("'") + 1
                        StringHTML = StringHTML.Remove(0, chk)
                        chk1 = StringHTML.IndexOf("'")
                        ignore = StringHTML.Substring(0, chk1)
                        vettUrls(i + 1) = ignore
                    End If
                Next


            ' The title follows a fixed '<title>' prefix up to '</', with 'manga - Chapter '
            ' shortened to '_Chapter '. The page count is the 'var pages=' value. Pages are
            ' fetched two at a time as base & i & '.html', the next image taken from the
            ' 'cacheImage.src = ' assignment.
            Case URL.Contains("http://manga4.com")
                StringHTML = RiceviPagina(URL)
                chk = StringHTML.IndexOf("<title>Manga4 - ") + 16
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("</") 'fino...
                Mtitle = StringHTML.Substring(0, chk1)
                Mtitle = Mtitle.Replace("manga - Chapter ", "_Chapter ") 'per layout
                chk = StringHTML.IndexOf("var pages=") + 10
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(";")
                maxpagine = LIMITAPAGINE(StringHTML.Substring(0, chk1))
                chk1 = URL.LastIndexOf("/") + 1
                subignore = URL.Substring(0, chk1)

                For i As Integer = 1 To maxpagine Step 2
                    currenturl = subignore & i & ".html"
                    StringHTML = ""
                    StringHTML = RiceviPagina(currenturl)
                    chk = StringHTML.IndexOf("center clear") + 5
                    StringHTML = StringHTML.Remove(0, chk)
                    chk = StringHTML.IndexOf("src=") + 5
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf(Chr(34))
                    ignore = StringHTML.Substring(0, chk1)
                    vettUrls(i) = ignore 'aggregato all'array
                    If Not i = maxpagine Then
                        'cerca il next image
                        chk = StringHTML.IndexOf("cacheImage.src = ") + 18
                        StringHTML = StringHTML.Remove(0, chk)
                        chk1 = StringHTML.IndexOf(Chr(34))
                        ignore = StringHTML.Substring(0, chk1)
                        vettUrls(i + 1) = ignore
                    End If
                Next

            ' No per-page fetch: the image folder and the 4-character extension come from the
            ' first slideshow image, and page i is folder & two-digit number & extension. With
            ' '.jpg', page 7 becomes '07.jpg' and page 12 '12.jpg', so this holds only where the
            ' files are numbered that way.
            Case URL.Contains("http://mangahead.com") 'non tira fuori il next url
                'eccezione carattere
                StringHTML = RiceviPagina(URL)

                chk = StringHTML.IndexOf("keywords")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf("content=") + 9
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(Chr(34))
                Mtitle = StringHTML.Substring(0, chk1)

                chk = StringHTML.IndexOf("slideshow_init")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf("src=") + 5
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(Chr(34))
                ignore = StringHTML.Substring(0, chk1)
                'estrai l'estensione
                nomefile = ignore.Substring(ignore.Length - 4)
                chk1 = ignore.LastIndexOf("/") + 1
                ignore = ignore.Substring(0, chk1)

                ' Page count: the 'page_last' link text, cut 4 characters before '?action' and
                ' then taken after its last '/'; '.../24.jpg?action' yields '24'.
                chk = StringHTML.IndexOf("page_last")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf("?action") - 4
                StringHTML = StringHTML.Remove(chk)
                chk1 = StringHTML.LastIndexOf("/") + 1
                maxpagine = LIMITAPAGINE(StringHTML.Substring(chk1))

                For i As Integer = 1 To maxpagine
                    LASTPAGE = CStr(i)
                    If i < 10 Then
                        vettUrls(i) = ignore & LASTPAGE.PadLeft(2, "0"c)
                    Else
                        vettUrls(i) = ignore & LASTPAGE
                    End If

                    vettUrls(i) = vettUrls(i) & nomefile
                Next
            ' Two layouts. With a page selector ('</select></li>'), the count is read there and
            ' pages are fetched two at a time further down. Without one, every image is on this
            ' page: after the 'WIDE SKYSCRAPER CODE' marker, image addresses are collected in
            ' order until the remaining HTML no longer contains the excluded host string, and GoTo
            ' EXIT_LOOPER skips the per-page loop.
            Case URL.Contains("http://www.batoto.net")
                StringHTML = RiceviPagina(URL)

                chk = StringHTML.IndexOf("title>") + 6
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(" | Batoto!</title>")
                Mtitle = StringHTML.Substring(0, chk1)
                Mtitle = Mtitle.Replace(" Page 1", "")

                If StringHTML.Contains("</select></li>") Then 'prendi il numero delle immagini massimo presenti in questo capitolo
                    chk = StringHTML.IndexOf("</select></li>") - 30
                    StringHTML = StringHTML.Remove(0, chk)
                    chk = StringHTML.IndexOf("page") + 5
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf("<") 'fino..
                    maxpagine = LIMITAPAGINE(CInt(StringHTML.Substring(0, chk1)))
                Else
                    Dim countpages As Integer = 1
                    chk = StringHTML.IndexOf("WIDE SKYSCRAPER CODE")
                    StringHTML = StringHTML.Remove(0, chk)
                    chk = StringHTML.IndexOf("WIDE SKYSCRAPER CODE")
                    StringHTML = StringHTML.Remove(0, chk)

                    Do
                        chk = StringHTML.IndexOf("img src='") + 9
                        StringHTML = StringHTML.Remove(0, chk)
                        chk1 = StringHTML.IndexOf("'")
                        ignore = StringHTML.Substring(0, chk1)
                        ' Images from the excluded host are skipped and storing stops at the
                        ' array's end, so maxpagine ends as the number of images stored, at most
                        ' 999.
                        If Not ignore.Contains("fastclick.net/") AndAlso countpages < vettUrls.Length Then
                            vettUrls(countpages) = ignore
                            maxpagine = countpages
                            countpages = countpages + 1
                        End If

                    Loop Until Not StringHTML.Contains("fastclick.net/")

                    GoTo EXIT_LOOPER
                End If
                ' A trailing '/' is added, so the base below is the whole URL and page i is URL &
                ' i.
                If Not URL.Substring(URL.Length - 1) = "/" Then 'Per tener conto dello / finale nei testi inseriti e linkati
                    URL = URL & "/"
                End If

                chk1 = URL.LastIndexOf("/") + 1
                subignore = URL.Substring(0, chk1)
                For i As Integer = 1 To maxpagine Step 2
                    currenturl = subignore & i
                    StringHTML = ""
                    StringHTML = RiceviPagina(currenturl)

                    ' The page image is the src after 'full_image"'; the next image follows
                    ' 'img.src = '.
                    chk = StringHTML.IndexOf("full_image" & Chr(34)) 'con lo scope su roba "
                    StringHTML = StringHTML.Remove(0, chk)
                    chk = StringHTML.IndexOf("src=") + 5
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf(Chr(34))
                    ignore = StringHTML.Substring(0, chk1)
                    vettUrls(i) = ignore 'aggregato all'array
                    If Not i = maxpagine Then
                        'cerca il next image
                        chk = StringHTML.IndexOf("img.src = ") + 11
                        StringHTML = StringHTML.Remove(0, chk)
                        chk1 = StringHTML.IndexOf(Chr(34))
                        ignore = StringHTML.Substring(0, chk1)
                        vettUrls(i + 1) = ignore
                    End If
                Next
' Ends the per-page layout and is the target of the GoTo above; control then leaves the Select.
EXIT_LOOPER:
            ' The reader address is forced by appending '/read#page=1' when it is missing.
            Case URL.Contains("fakku.net")
                If Not URL.Contains("/read#page=1") Then
                    URL = URL & "/read#page=1"
                End If

                StringHTML = RiceviPagina(URL)

                If StringHTML.Contains(".thumb.jpg") Then
                    ' The 3 characters before the thumbnail that closes the list ('.thumb.jpg"];')
                    ' are its number, taken as the page count: '024' gives 24. The png form is
                    ' searched when no jpg thumbnail appears.
                    chk = StringHTML.IndexOf(".thumb.jpg" & Chr(34) & "];") - 3
                Else 'non riesce a leggere i file in png al momento
                    chk = StringHTML.IndexOf(".thumb.png" & Chr(34) & "];") - 3
                End If

                StringHTML = StringHTML.Remove(0, chk)
                maxpagine = LIMITAPAGINE(CInt(StringHTML.Substring(0, 3)))

                chk = StringHTML.IndexOf("return 'http://") + 14
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("';")
                ignore = StringHTML.Substring(0, chk1)
                'estrai estensione da 3 punti
                nomefile = ignore.Substring(ignore.Length - 4)
                chk1 = ignore.LastIndexOf("/") + 1
                ignore = ignore.Substring(0, chk1)
                ' ignore was cut from the start of StringHTML, so the slash position found in it
                ' also marks the end of the folder in StringHTML; prefixing 'http:/' restores the
                ' full folder address.
                ignore = "http:/" & StringHTML.Substring(0, chk1)

                chk = StringHTML.IndexOf("a-series-title manga-title")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf(">") + 1
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("</a>")
                Mtitle = StringHTML.Substring(0, chk1)

                ' Page i is folder & three-digit number & extension: with '.jpg', page 5 becomes
                ' '005.jpg'.
                For i As Integer = 1 To maxpagine
                    LASTPAGE = CStr(i)
                    vettUrls(i) = ignore & LASTPAGE.PadLeft(3, "0"c)
                    vettUrls(i) = vettUrls(i) & nomefile
                Next
            ' Same page addressing and two-per-fetch scheme as the 'mainImg' branch above; the
            ' title is the description text after the quoted site marker, with ': N/A' and the
            ' closing tag trimmed off.
            Case URL.Contains("http://www.perveden.com")
                StringHTML = RiceviPagina(URL)
                chk = StringHTML.IndexOf("description")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf(Chr(34) & "PervEden") + 10
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(" />") + 3
                Mtitle = StringHTML.Substring(0, chk1)
                Mtitle = Mtitle.Replace(": N/A", ": ")
                Mtitle = Mtitle.Replace(": " & Chr(34) & " />", "")

                chk = StringHTML.IndexOf("pageInfo")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf("of") + 3
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("<")
                maxpagine = LIMITAPAGINE(CInt(StringHTML.Substring(0, chk1)))

                ignore = URL.Remove(URL.Length - 1)
                chk1 = ignore.LastIndexOf("/") + 1
                subignore = ignore.Substring(0, chk1)
                For i As Integer = 1 To maxpagine Step 2
                    currenturl = subignore & i & "/"
                    StringHTML = RiceviPagina(currenturl)
                    chk = StringHTML.IndexOf("mainImg")
                    StringHTML = StringHTML.Remove(0, chk)
                    chk = StringHTML.IndexOf("src=") + 5
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf(Chr(34))
                    ignore = StringHTML.Substring(0, chk1)
                    vettUrls(i) = ignore 'aggregato all'array
                    If Not i = maxpagine Then
                        chk = StringHTML.IndexOf("nextimg.src ")
                        StringHTML = StringHTML.Remove(0, chk)
                        chk = StringHTML.IndexOf("'") + 1
                        StringHTML = StringHTML.Remove(0, chk)
                        chk1 = StringHTML.IndexOf("'")
                        ignore = StringHTML.Substring(0, chk1)
                        vettUrls(i + 1) = ignore
                    End If
                Next i

            ' A gallery URL without '/image/' is first resolved to its first '/image/' link, made
            ' absolute. From that image page: title after 'Manga List</a>', page count after the
            ' '/' following '>Page: ' ('1/24' gives 24), and folder plus extension from the img
            ' with id "p". Page i is folder & i & extension, unpadded.
            Case URL.Contains("hentaimangaonline.com") 'engine differente
                If Not URL.Contains("/image/") Then
                    StringHTML = RiceviPagina(URL)
                    chk = StringHTML.IndexOf("/image/")
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf(Chr(34))
                    subignore = StringHTML.Remove(chk1)

                    URL = "http://hentaimangaonline.com" & subignore
                End If


                StringHTML = RiceviPagina(URL)
                chk = StringHTML.IndexOf("Manga List</a>")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf("/" & Chr(34) & ">") + 3
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("</a>")
                Mtitle = StringHTML.Substring(0, chk1)

                chk = StringHTML.IndexOf(">Page: ")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf("/") + 1
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("<")
                maxpagine = LIMITAPAGINE(CInt(StringHTML.Substring(0, chk1)))

                'raccoglie gli estremi
                chk = StringHTML.IndexOf("img id=" & Chr(34) & "p" & Chr(34)) + 16
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(Chr(34))
                ignore = StringHTML.Substring(0, chk1)
                'estrai l'estensione
                nomefile = ignore.Substring(ignore.Length - 4)
                chk1 = ignore.LastIndexOf("/") + 1
                ignore = "http://hentaimangaonline.com" & ignore.Substring(0, chk1)

                'costruisci immagini 
                For i As Integer = 1 To maxpagine
                    vettUrls(i) = ignore & i & nomefile
                Next
            ' Images are not numbered in sequence, so every page is fetched in turn: its image is
            ' the first quoted path starting 'mangas/', made absolute, and the next page's address
            ' is the first quoted string after 'case 39:'. One fetch per page, and none after the
            ' last.
            Case URL.Contains("lovehentaimanga.com")
                'barra finale obbligatoria, le immagini non sono in serie
                StringHTML = RiceviPagina(URL)

                chk = StringHTML.IndexOf("<option value=")
                StringHTML = StringHTML.Remove(0, chk)
                chk = StringHTML.IndexOf(">") + 1
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("</option>")
                Mtitle = StringHTML.Substring(0, chk1)

                chk = StringHTML.IndexOf("</select> of ") + 13
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(" <")
                maxpagine = LIMITAPAGINE(CInt(StringHTML.Substring(0, chk1)))

                For i As Integer = 1 To maxpagine
                    chk = StringHTML.IndexOf(Chr(34) & "mangas/") + 1
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf(Chr(34))
                    currenturl = "http://lovehentaimanga.com/gallery/" & StringHTML.Substring(0, chk1)
                    vettUrls(i) = currenturl
                    If Not i = maxpagine Then
                        chk = StringHTML.IndexOf("case 39:")
                        StringHTML = StringHTML.Remove(0, chk)

                        chk = StringHTML.IndexOf(Chr(34)) + 1
                        StringHTML = StringHTML.Remove(0, chk)
                        chk1 = StringHTML.IndexOf(Chr(34))
                        ignore = StringHTML.Substring(0, chk1)
                        StringHTML = RiceviPagina(ignore)
                    End If
                Next
            ' The title is the manganame value plus the chapter value. The first pushed image
            ' address gives the folder and the 4-character extension before its '?'. The page
            ' count is the number in the last file name before 'multipage_load': '.../24.jpg'
            ' gives 24. Page i is folder & i & extension.
            Case URL.Contains("readmangahentai.com") 'NO caratteri finale / nei testi 
                StringHTML = RiceviPagina(URL)
                chk = StringHTML.IndexOf("manganame") + 13
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(Chr(34))
                Mtitle = StringHTML.Substring(0, chk1)
                chk = StringHTML.IndexOf("chapter") + 11
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(Chr(34))
                LASTPAGE = StringHTML.Substring(0, chk1)
                Mtitle = Mtitle & " - chapter " & LASTPAGE

                chk = StringHTML.IndexOf(".push(") + 7
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf(Chr(34))
                currenturl = StringHTML.Substring(0, chk1)

                chk1 = currenturl.IndexOf("?")
                nomefile = currenturl.Substring(0, chk1)
                nomefile = nomefile.Substring(nomefile.Length - 4)
                chk1 = currenturl.LastIndexOf("/") + 1
                currenturl = currenturl.Substring(0, chk1)

                chk1 = StringHTML.IndexOf("multipage_load")
                StringHTML = StringHTML.Remove(chk1)
                chk1 = StringHTML.LastIndexOf("/") + 1
                StringHTML = StringHTML.Remove(0, chk1)
                chk = StringHTML.IndexOf(".")
                StringHTML = StringHTML.Remove(chk)
                maxpagine = LIMITAPAGINE(CInt(StringHTML))
                For i As Integer = 1 To maxpagine
                    LASTPAGE = CStr(i)
                    vettUrls(i) = currenturl & LASTPAGE
                    vettUrls(i) = vettUrls(i) & nomefile
                Next i

            ' A gallery address (no '.jpg') is turned into its first image's page: the first '<a
            ' name=' value is appended with the big-size query.
            Case URL.Contains("doujinshihentai.com")
                If Not URL.Contains(".jpg") Then
                    StringHTML = RiceviPagina(URL)
                    chk = StringHTML.IndexOf("<a name=") + 9
                    StringHTML = StringHTML.Remove(0, chk)
                    chk1 = StringHTML.IndexOf(Chr(34))
                    subignore = StringHTML.Remove(chk1)
                    URL = URL & "/" & subignore & "?action=big&size=original"
                End If

                StringHTML = RiceviPagina(URL)
                ' Page count: the number in the 'page_last' link, between the last '/' and the 4
                ' characters before its '?'; '/24.jpg?' yields '24'.
                chk = StringHTML.IndexOf("id=" & Chr(34) & "page_last") + 13
                StringHTML = StringHTML.Remove(0, chk)
                chk1 = StringHTML.IndexOf("?") - 4
                chk = StringHTML.LastIndexOf("/", chk1) + 1
                subignore = StringHTML.Substring(chk, chk1 - chk)
                chk1 = StringHTML.IndexOf(" <")
                maxpagine = LIMITAPAGINE(CInt(subignore))

                chk = StringHTML.IndexOf("pointer;" & Chr(34) & "><img src=") + 20
                StringHTML = StringHTML.Remove(0, chk)

                ' The image src ends at '?' on resized pages and at the closing quote otherwise.
                If URL.Contains("size=resize") Then
                    chk1 = StringHTML.IndexOf("?")
                    currenturl = "http://doujinshihentai.com" & StringHTML.Substring(0, chk1)
                Else
                    chk1 = StringHTML.IndexOf(Chr(34))
                    currenturl = "http://doujinshihentai.com" & StringHTML.Substring(0, chk1)
                End If


                ' ff is the file name's length minus the 4-character extension, its digit count,
                ' so later pages are padded to the same width: '007.jpg' gives ff = 3 and page 12
                ' becomes '012.jpg'.
                nomefile = currenturl.Substring(currenturl.Length - 4)
                chk1 = currenturl.LastIndexOf("/") + 1
                Dim ff As Byte = currenturl.Length - chk1
                ff = ff - 4
                currenturl = currenturl.Substring(0, chk1)
                chk1 = currenturl.LastIndexOf("/", currenturl.Length - 2) + 1
                ' The title is the image's parent folder name: the segment between the second-last
                ' and last '/', with its trailing '/' removed.
                Mtitle = currenturl.Substring(chk1)
                Mtitle = Mtitle.Remove(Mtitle.Length - 1)
                For i As Integer = 1 To maxpagine
                    LASTPAGE = CStr(i)
                    vettUrls(i) = currenturl & LASTPAGE.PadLeft(ff, "0"c)
                    ' '?action=resize' is added for this site only; LETSDOWNLOAD_n strips it again
                    ' when it builds the file name.
                    vettUrls(i) = vettUrls(i) & nomefile & "?action=resize"
                Next

            ' Unsupported address: show vettlang(3) and replace URL with a marker that the check
            ' below recognises.
            Case Else
                MsgBox(vettlang(3), MsgBoxStyle.Exclamation)
                URL = "notsupportedsunboxsoftw@#"
        End Select

        '# FINE DEL DATA MINING DEI DATI STATICI
        '# First Level Local Error handler eventi bloccanti
        Select Case True
            ' The marker sends control straight to MAIN_EXITER, so nothing is sanitised or
            ' downloaded and the button is enabled again.
            Case URL.Contains("notsupportedsunboxsoftw@#")
                GoTo MAIN_EXITER
            Case Else
        End Select

        '# Costruzione parallelo processo di download
        TITLEFIX(Mtitle) 'fix by idiots human virus characters
        ' GODOWNLOADER either starts the chapter in a free slot, queues its URL, asks about an
        ' existing folder, or reports a missing download path.
        GODOWNLOADER(Mtitle, maxpagine, URL)
        Catch ex As Exception
            ' Any failure while fetching or parsing lands here, with vettUrls partly filled and
            ' nothing started; the next extraction clears that list first.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

MAIN_EXITER:
        ' Reached after success, after a caught exception and after the unsupported-site jump
        ' alike.
        Home.CmdDownload.Enabled = True 'quindi non ce niente altro da aggiungere
    End Sub

    ''' <summary>
    ''' Fetches the update page and compares the build number found there with versione, showing
    ''' vettlang(6) plus the version text when the remote one is higher. Only WebException is caught
    ''' around the fetch; parsing errors reach the caller.
    ''' </summary>
    Public Sub CHKNewUPDATES()
        'inizializza subroutine comprese nel modulo quali controllo aggiornamenti primo plugin suberrors
        Dim SN As String 'lettura risposta server online aggiornamenti
        Dim realversion As String
        ' Build number of this program, compared with the one the server reports.
        Dim versione As Byte = 4 'va messo nel plugin programmato

        Dim pos As Integer
        Try
            SN = RiceviPagina("http://updates.example/mangaboxdownloader/checkforupdates.html")
        Catch ex As WebException
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' Version text: from after the first ':' to the next '<'. Then 4 characters past that '<'
        ' are skipped, and the text up to the following '<' is the numeric build.
        pos = SN.IndexOf(":") + 1
        SN = SN.Remove(0, pos)
        pos = SN.IndexOf("<")
        realversion = SN.Substring(0, pos)
        SN = SN.Remove(0, pos + 4)
        pos = SN.IndexOf("<")
        ' Implicit conversion to Byte: a non-numeric value throws InvalidCastException, and one
        ' above 255 throws OverflowException.
        Dim iversion As Byte = SN.Remove(pos)

        If iversion > versione Then
            MsgBox(vettlang(6) & realversion, MsgBoxStyle.Information)
        End If
    End Sub

End Module
