Public Class ProgressControl

    ''' <summary>
    ''' Cancel shows vettlang(20) on the slot, which its DownloadFileCompleted reads as the stop
    ''' signal, marks the slot free and cancels its WebClient so that the event runs.
    ''' </summary>
    Private Sub Cmdcanceldown_Click(sender As Object, e As EventArgs) Handles Cmdcanceldown_0.Click, Cmdcanceldown_1.Click, Cmdcanceldown_2.Click, Cmdcanceldown_3.Click, Cmdcanceldown_4.Click
        Dim n As Integer = Array.IndexOf(New Button() {Cmdcanceldown_0, Cmdcanceldown_1, Cmdcanceldown_2, Cmdcanceldown_3, Cmdcanceldown_4}, sender)
        Dim clients() As System.Net.WebClient = {W, W1, W2, W3, W4}
        Controls("Lblstatus_" & n).Text = vettlang(20)
        vettwebstat(n) = True
        clients(n).CancelAsync()
    End Sub
End Class
