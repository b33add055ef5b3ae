' Starts the stand-in sites of stubs/ for the test run, on the tests' own chapters, points
' the program at them as its proxy and puts stubs/ on PATH for explorer.exe.
Imports System.Net.Sockets

Friend Module Sites
    ReadOnly Data As String = Path.Combine(Path.GetTempPath(), "mbd-sites-" & Process.GetCurrentProcess().Id)
    Private server As Process

    Sub SetVersion(text As String, number As Integer)
        File.WriteAllText(Path.Combine(Data, "version.txt"), text & "," & number)
    End Sub

    ''' <summary>Starts the server with one chapter a line: slug|title|pages|delay in ms.</summary>
    Sub Start(chapters As IEnumerable(Of String))
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "stubs", "sites.py"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim stubs As String = Path.Combine(root, "stubs")
        Directory.CreateDirectory(Data)
        SetVersion("1.0.9", 5)
        Dim probe As New TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        server = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}/sites.py"" {1} ""{2}""", stubs, port, Data)) With {.UseShellExecute = False, .RedirectStandardError = True})
        server.BeginErrorReadLine()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() server.Kill()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Ui.WaitFor(Function()
                       Try
                           Using client As New TcpClient("127.0.0.1", port)
                               Return True
                           End Using
                       Catch ex As SocketException
                           Return False
                       End Try
                   End Function)
        File.WriteAllLines(Path.Combine(Data, "chapters.txt"), chapters)
    End Sub
End Module
