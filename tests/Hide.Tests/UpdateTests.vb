Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Class UpdateTests
    ' The program reaches the update server's stand-in as its HTTP proxy; Mono reads http_proxy at the
    ' first request, so one port serves every test, with or without the server on it.
    Private Shared ReadOnly Port As Integer = ProxyOnFreePort()

    Private Shared Function ProxyOnFreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ProxyOnFreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & ProxyOnFreePort & "/")
    End Function

    ''' <summary>Starts stubs/updateserver on the port, serving a new folder, which it returns.</summary>
    Private Shared Function Server() As String
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Dim repository = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(repository.FullName, "stubs"))
            repository = repository.Parent
        End While
        Start("python3", Path.Combine(repository.FullName, "stubs", "updateserver", "server.py") & " " & folder & " " & Port)
        Assert.True(Until(Function() Sh("curl -s -o /dev/null -w '%{http_code}' http://127.0.0.1:" & Port & "/") <> "000"))
        Return folder
    End Function

    <Fact>
    Public Sub CheckForUpdate_WithNoNewerVersion_SaysSo()
        Run(Sub()
                File.WriteAllText(Path.Combine(Server(), "version.txt"), ndCurrentVersion)
                Dim main = ShowMain()
                main.mnuUpdate.PerformClick()
                Assert.Equal("No update available", main.mnuUpdate.Text)
                Assert.True(main.mnuUpdate.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdate_WithTheServerDown_ShowsTheErrorAndFails()
        Run(Sub()
                Dim main = ShowMain()
                Answer("Error", "OK")
                main.mnuUpdate.PerformClick()
                Assert.Equal({"Error"}, Answered)
                Assert.Equal("Update Failed", main.mnuUpdate.Text)
                Assert.True(main.mnuUpdate.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdate_WithANewerVersion_DownloadsStartsTheUpdaterAndEnds()
        Run(Sub()
                Dim served = Server()
                Dim program = CopyOfProgram()
                File.WriteAllText(Path.Combine(served, "version.txt"), "9.9.9")
                ' Any program serves as the updater; the new one's own window shows that it was started.
                File.Copy(Path.Combine(program, "Hide.exe"), Path.Combine(served, "NewUpdater.Shal"))
                File.WriteAllText(Path.Combine(served, "NewHide.Shal"), "the new version")

                Dim main = ShowMain()
                Dim item = main.mnuUpdate.Bounds
                item.Offset(main.TopMenu.Location)
                main.Dispose()
                Application.DoEvents() ' its window is destroyed before the program's is looked for
                Dim window = StartProgram(program, "http://127.0.0.1:" & Port & "/")
                ' Past the startup cleanup, which would delete UpdateInfo.Shal.
                Sh("xdotool mousemove --window " & window & " " & item.X + item.Width \ 2 & " " & item.Y + item.Height \ 2 & " sleep 3 click 1")

                Dim newHide = Path.Combine(program, "NewHide.exe")
                Assert.True(Until(Function() File.Exists(newHide) AndAlso File.ReadAllText(newHide) = "the new version", 60))
                Assert.Equal("Hide.exe", File.ReadAllText(Path.Combine(program, "UpdateInfo.Shal")))
                Assert.Equal(New FileInfo(Path.Combine(program, "Hide.exe")).Length, New FileInfo(Path.Combine(program, "NewUpdater.exe")).Length)
                Assert.True(Until(Function() Sh("xwininfo -id " & window & " 2>&1").Contains("No such window")))
                Assert.True(Until(Function() Sh("pgrep -f NewUpdater.exe") <> ""))
                Sh("pkill -f NewUpdater.exe")
            End Sub)
    End Sub
End Class
