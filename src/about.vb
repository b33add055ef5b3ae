' Backs the about window: loading it sets the check button's caption from vettlang and fills the
' thanks list. The check button downloads a page through RiceviPagina, keeps the text between the
' first colon and the next "<", and shows it after vettlang(6). The link labels open web pages
' through the shell.
Imports System.IO
Imports System.Net
Public Class about

#Region " Modules "
    ''' <summary>
    ''' Downloads a web page and returns its text
    ''' </summary>
    Private Function RiceviPagina(ByVal INDIRIZZO As String) As String
        Dim wrDATI As HttpWebRequest
        Dim Pag As String = ""
        Dim stRisposta As Stream
        Dim strRisposta As StreamReader
        Dim Risposta As WebResponse = Nothing
        stRisposta = Nothing
        wrDATI = HttpWebRequest.Create(INDIRIZZO)
        ' Timeout is in milliseconds, so the request waits up to 30 seconds.
        wrDATI.Timeout = 30000
        wrDATI.UserAgent = "UserAgent"
        ' GetResponse sits outside the Try, so its WebException reaches CmdChkVer_Click unhandled
        ' here.
        Risposta = wrDATI.GetResponse
        Try
            stRisposta = Risposta.GetResponseStream
            ' The body is always decoded as UTF-8, whatever charset the server reports.
            strRisposta = New StreamReader(stRisposta, System.Text.Encoding.UTF8)
            Pag = strRisposta.ReadToEnd()
            stRisposta.Close()
            wrDATI.GetResponse.Close()
        Finally
            ' Runs even when reading fails, so the response is released on every path past
            ' GetResponse.
            Risposta.Close()
        End Try
        wrDATI = Nothing
        Return Pag
    End Function

#End Region

    Private Sub CmdChkVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdChkVer.Click
        Dim Version As String
        Try
            Version = RiceviPagina("http://sunboxsoftware.altervista.org/mangaboxdownloader/checkforupdates.html")
        Catch ex As WebException
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Dim intLocation As Integer
        ' For "Version:1.2<br>", IndexOf(":")+1 is 8, Remove(0,8) leaves "1.2<br>", and the cut at
        ' "<" leaves "1.2". Without a colon, -1+1 is 0 and nothing is removed.
        intLocation = Version.IndexOf(":") + 1
        Version = Version.Remove(0, intLocation)
        intLocation = Version.IndexOf("<")
        Version = Version.Remove(intLocation)
        MsgBox(vettlang(6) & Version, MsgBoxStyle.Information)
    End Sub

    Private Sub LinkSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkSite.LinkClicked
        Process.Start("http://sunboxsoftware.altervista.org/")
    End Sub

    Private Sub LinkRbugs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRbugs.LinkClicked
        Process.Start("http://sunboxsoftware.altervista.org/contacts.html")
    End Sub

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CmdChkVer.Text = vettlang(8)
        'ThankList
        ListThanksto.Items.Add("MarcoRiva")
        ListThanksto.Items.Add("readersforum.example")
    End Sub
End Class
