' The jobs of the main window that need no web site: start, options, views, queue, lists and slots.
Public Class HomeTests
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "mbd-home") & "\"

    <Fact>
    Sub StartReadsConfigLanguageAndCompletedList()
        Ui.StartHome(folder & ",#@,1,#@,False", "01/02/2026 10:00:00,#@,Alpha" & vbLf & "03/04/2026 11:00:00,#@,Beta" & vbLf)
        Ui.Run(Sub()
                   Assert.Equal(folder, Home.TxtPathDownloads.Text)
                   Assert.Equal(1, Home.CmbLang.SelectedIndex)
                   Assert.Equal("Opciones", Home.CmdOptions.Text)
                   Assert.False(Home.ChkUpdt.Checked)
                   Assert.Equal(2, Home.Controldcompleted1.ListDX.Items.Count)
                   Assert.Equal("Beta", Home.Controldcompleted1.ListDX.Items(1).SubItems(1).Text)
                   Assert.Equal("En espera", Home.ProgressControl1.Lblstatus_4.Text)
                   Assert.True(vettwebstat.All(Function(free) free))
                   Assert.Equal(Color.Khaki, Home.CmdTabDing.BackColor)
               End Sub)
    End Sub
End Class
