Imports System.Diagnostics
Imports System.Net

''' <summary>
''' CheckUpdate against the stand-in update server (stubs/UpdateServer), which the tests start on a
''' folder of their own; the program's requests reach it through the proxy setting.
''' </summary>
Public Class UpdateTests
    ''' <summary>
    ''' The port is picked once for the whole class, so the proxy set below and every server started
    ''' by Serve use the same number.
    ''' </summary>
    Shared ReadOnly Port As Integer = FreePort()

    Shared Sub New()
        ' The shared constructor points the default web proxy at the local port, so the program's
        ' web requests reach the test server whatever host they name.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & Port)
    End Sub

    Shared Function FreePort() As Integer
        ' Binding to port 0 lets the system choose a free port; the listener is stopped again so
        ' the server process can bind that port itself.
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>
    ''' Starts the stand-in on a new folder whose page names version; returns it with the installer
    ''' bytes it serves.
    ''' </summary>
    Shared Function Serve(version As String, ByRef installer() As Byte) As Process
        ' A new GUID-named folder under the temp path keeps each run's files apart from earlier
        ' ones.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "bt-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "r"))
        Directory.CreateDirectory(Path.Combine(folder, "updates"))
        ' The page's version line is the only part that changes between tests; the date and
        ' information lines stay the same.
        IO.File.WriteAllText(Path.Combine(folder, "r", "check-update-bt.html"), "<html><body><p>Версия: " & version & "</p><p>Дата: 20.01.2027 г.</p><p>Информация: Исправлена проверка ответов.</p></body></html>")
        ' GUID text makes each installer's bytes unique, so the download test can match the saved
        ' file to this run's bytes exactly.
        installer = Text.Encoding.ASCII.GetBytes("installer " & Guid.NewGuid().ToString())
        IO.File.WriteAllBytes(Path.Combine(folder, "updates", "BrainTransfer-upd.exe"), installer)
        ' The server runs under mono from the test output directory. The folder path is quoted so
        ' spaces survive, and the port is passed as the second argument.
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", "UpdateServer.exe """ & folder & """ " & Port) With {
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False})
        ' The loop polls up to 100 times, 100 ms apart, until a TCP connect succeeds. If none
        ' does, the loop just ends and the process is still returned.
        For i As Integer = 1 To 100
            Try
                Using New Sockets.TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return server
    End Function

    ''' <summary>
    ''' Runs test with the stand-in serving version, and stops the stand-in after it.
    ''' </summary>
    Shared Sub WithServer(version As String, test As Action(Of Byte()))
        Dim installer() As Byte = Nothing
        Using server As Process = Serve(version, installer)
            Try
                Run(Sub() test(installer))
            Finally
                ' The server is killed before Using disposes the process handle, so no server is
                ' left running after a failed assertion.
                If Not server.HasExited Then server.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Sub NewerVersionIsShownAndDownloaded()
        WithServer("1.0.1", Sub(installer)
                                Dim dir As String = NewDataFolder()
                                Dim c As CheckUpdate = Forms.CheckUpdate
                                c.Show()
                                Assert.Equal({"1.0.1", "20.01.2027 г.", "Установить обновление 1.0.1"}, {c.lblCurVersion.Text, c.lblDate.Text, c.cmdDownload.Text})
                                Assert.Contains("Исправлена проверка ответов", c.txtInfoUpdate.Text)
                                Assert.True(c.cmdDownload.Visible)

                                ' With the data folder deleted, the first download is expected to
                                ' fail, and the form must stay open showing the error text.
                                Directory.Delete(dir, True)
                                c.cmdDownload.PerformClick()
                                PumpUntil(Function() c.cmdDownload.Visible)
                                Assert.StartsWith("Ошибка загрузки обновления", c.txtInfoUpdate.Text)
                                Assert.True(c.Visible)

                                ' Once the folder is recreated, the second download must write
                                ' exactly the served bytes before the progress bar hides.
                                Directory.CreateDirectory(dir)
                                c.cmdDownload.PerformClick()
                                PumpUntil(Function() Not c.ProgressBar1.Visible)
                                Assert.Equal(installer, IO.File.ReadAllBytes(Path.Combine(dir, "BrainTransfer-upd.exe")))
                                Assert.Equal("Вы отменили установку, либо произошла ошибка.", c.txtInfoUpdate.Text)
                            End Sub)
    End Sub

    <Fact>
    Sub SameVersionOffersNoUpdate()
        ' With the page naming 1.0.0, the form is expected to offer no update and keep the
        ' download button hidden.
        WithServer("1.0.0", Sub(installer)
                                NewDataFolder()
                                Dim c As CheckUpdate = Forms.CheckUpdate
                                c.Show()
                                Assert.Equal("В настоящий момент обновления нет.", c.lblInfoUpdate.Text.Trim())
                                Assert.False(c.cmdDownload.Visible)
                            End Sub)
    End Sub

    <Fact>
    Sub NoServerShowsTechnicalProblems()
        ' No server is started here, yet the proxy still points at the port, so the form is
        ' expected to show an unknown version.
        Run(Sub()
                NewDataFolder()
                Dim c As CheckUpdate = Forms.CheckUpdate
                c.Show()
                Assert.Equal({"неизвестно", "Технические проблемы. Попробуйте позже."}, {c.lblCurVersion.Text, c.lblInfoUpdate.Text.Trim()})
            End Sub)
    End Sub
End Class
