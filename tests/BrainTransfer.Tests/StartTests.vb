Imports System.Diagnostics

Public Class StartTests
    <Fact>
    Sub StartCreatesEmptyJournalAndShowsMainWindow()
        ' A fresh XDG_CONFIG_HOME, which Mono uses for ApplicationData, lets the real start-up
        ' create its data folder from nothing.
        Dim root As String = Path.Combine(Path.GetTempPath(), "bt-tests", Guid.NewGuid().ToString("N"))
        Dim info As New ProcessStartInfo("mono", "BrainTransfer.exe") With {
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
            .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        info.EnvironmentVariables("XDG_CONFIG_HOME") = root
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim stat As String = Path.Combine(root, "BrainTransfer", "stat.txt")
        Dim output As New Text.StringBuilder()
        Using p As New Process With {.StartInfo = info}
            AddHandler p.ErrorDataReceived, Sub(o, e) output.AppendLine(e.Data)
            AddHandler p.OutputDataReceived, Sub(o, e) output.AppendLine(e.Data)
            p.Start()
            p.BeginErrorReadLine()
            p.BeginOutputReadLine()
            Try
                Dim waited As Integer = 0
                ' The test waits up to 30 seconds for stat.txt, then five more so the main window
                ' can show; the process must still be running after that.
                While Not File.Exists(stat) And waited < 30000
                    Threading.Thread.Sleep(200)
                    waited += 200
                End While
                Threading.Thread.Sleep(5000)
                Assert.False(p.HasExited, output.ToString())
                Dim lines() As String = File.ReadAllLines(stat)
                ' The journal must be CreateDataFolder's empty layout: 141 lines, the last one -1.
                Assert.Equal(141, lines.Length)
                Assert.Equal("-1", lines(140))
                ' xwininfo lists the X server's windows; one of them must be named BrainTransfer.
                Dim xwininfo As Process = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Assert.Contains("""BrainTransfer""", xwininfo.StandardOutput.ReadToEnd())
            Finally
                ' The process is killed in Finally so the program does not outlive a failing test.
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub
End Class
