Imports System.Net
Imports System.IO

Public Class CheckUpdate
    Public sPathBT As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\BrainTransfer", "")

    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to this client's progress and completion
    ''' events; the same instance serves every download this form starts.
    ''' </summary>
    Private WithEvents wc As New WebClient
    Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
        ' Hiding the button stops a second click while this client is busy, since a WebClient runs
        ' only one asynchronous operation at a time.
        cmdDownload.Visible = False
        ProgressBar1.Visible = True
        ' The call returns at once; the file arrives in the background, and progress is reported
        ' only through the wc_ event handlers below.
        wc.DownloadFileAsync(New Uri("http://updates.example/updates/BrainTransfer-upd.exe"), sPathBT + "\BrainTransfer-upd.exe")
        ' Timer2 polls ProgressBar1 and launches the downloaded file once the bar reads 100.
        Timer2.Enabled = True
        txtInfoUpdate.Text = "Сейчас программа пытается загрузить обновление и запустить его установку. Пожалуйста, подождите..."
    End Sub

    Private Sub CheckUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The installed version is a fixed string, and every later check compares it to the server
        ' text by exact equality, so both must use the same five-character form.
        lblThisVersion.Text = "1.0.0"

        Dim request_version As New WebClient
        Dim response_version As Stream
        Try
            ' OpenRead is synchronous, so the form's Load waits here until the server answers or
            ' the request fails.
            response_version = request_version.OpenRead("http://updates.example/r/check-update-bt.html")
        Catch ex As Exception
            txtInfoUpdate.Text = String.Format("Извините, но программа не может проверить наличие обновлений из-за технической неполадки со связью между вашим устройством и сервером обновлений. Пожалуйста, проверьте свое подключение к Интернету или попробуйте позже. Если доступ к Интернету есть, то ошибка на стороне сервера. При желании можете сообщить о проблеме по адресу support@updates.example, указав текст технической информации об ошибке." & vbNewLine & vbNewLine & "Техническая информация об ошибке:" & vbNewLine & "{0}", ex.Message)
            txtInfoUpdate.SelectionStart = 0
            lblCurVersion.Text = "неизвестно"
            lblInfoUpdate.Text = "Технические проблемы. Попробуйте позже. "
            lblDate.Text = ""
            Exit Sub
        End Try
        Dim obr_version As New StreamReader(response_version)
        Dim contents_version As String
        contents_version = obr_version.ReadToEnd
        ' For a page containing "Версия: 1.2.3", IndexOf finds the marker, +8 skips its six
        ' letters plus two separator characters, and Remove(5) keeps "1.2.3"; the page must hold
        ' the marker with at least five characters after it.
        Dim poz_version = contents_version.IndexOf("Версия")
        contents_version = contents_version.Substring(poz_version + 8)
        contents_version = contents_version.Remove(5)
        response_version.Close()
        lblCurVersion.Text = contents_version

        ' Any difference counts as an update, since the strings are compared for equality, not
        ' ordered.
        If lblCurVersion.Text = lblThisVersion.Text Then
            txtInfoUpdate.Text = "Установленная версия программы является самой свежей."
            txtInfoUpdate.SelectionStart = 0
        Else
            Dim request_info As New WebClient
            Dim response_info As Stream
            Try
                ' The same page is read again, this time for the text after the second marker.
                response_info = request_info.OpenRead("http://updates.example/r/check-update-bt.html")
            Catch ex As Exception
                txtInfoUpdate.Text = String.Format("Извините, но программа не может проверить наличие обновлений из-за технической неполадки со связью между вашим устройством и сервером обновлений. Пожалуйста, проверьте свое подключение к Интернету или попробуйте позже. Если доступ к Интернету есть, то ошибка на стороне сервера. При желании можете сообщить о проблеме по адресу support@updates.example, указав текст технической информации об ошибке." & vbNewLine & "{0}", ex.Message)
                txtInfoUpdate.SelectionStart = 0
                Exit Sub
            End Try
            Dim obr_info As New StreamReader(response_info)
            Dim contents_info As String
            contents_info = obr_info.ReadToEnd
            Dim poz_info = contents_info.IndexOf("Информация")
            ' "Информация" has ten letters, so +12 skips it plus two separator characters;
            ' everything from there to the end of the page is kept, markup included.
            contents_info = contents_info.Substring(poz_info + 12)
            response_info.Close()
            txtInfoUpdate.Text = contents_info
            txtInfoUpdate.SelectionStart = 0 'возврат в начало

            ' Every period becomes a new line starting with "- ", so "Fixed a bug. Added a menu."
            ' turns into "Fixed a bug", "- Added a menu", "- "; periods inside numbers are split
            ' the same way.
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, ".", vbNewLine & "- ")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "<", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, ">", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "/", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "--", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</html>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</p>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</body>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "/html>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "/p>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "/body>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "html>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "p>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "body>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "tml>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</p", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "ody>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "ml>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "dy>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "l>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "y>", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</html", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</body", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "html", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "body", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</htm", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</bod", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</ht", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</bo", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</h", "")
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "</b", "")
            ' Removes every Latin lowercase p, both in leftover tag names and in ordinary words;
            ' the Cyrillic letter р is a different character and stays.
            txtInfoUpdate.Text = Replace(txtInfoUpdate.Text, "p", "")
        End If


        If lblCurVersion.Text = lblThisVersion.Text Then
            cmdDownload.Visible = False
        Else
            cmdDownload.Text = "Установить обновление " & lblCurVersion.Text
            cmdDownload.Visible = True
        End If


        If lblThisVersion.Text = lblCurVersion.Text Then
            lblInfoUpdate.Text = "В настоящий момент обновления нет. "
            lblDate.Text = ""
        Else

            Dim request_date As New WebClient
            Dim response_date As Stream
            Try
                ' A third request for the same page, this time for the date text.
                response_date = request_date.OpenRead("http://updates.example/r/check-update-bt.html")
            Catch ex As Exception
                lblDate.Text = String.Format("Ошибка подключения" & vbNewLine & "{0}", ex.Message)
                Exit Sub
            End Try
            Dim obr_date As New StreamReader(response_date)
            Dim contents_date As String
            contents_date = obr_date.ReadToEnd
            Dim poz_date = contents_date.IndexOf("Дата")
            ' "Дата" has four letters, so +6 skips it plus two separators, and Remove(13) keeps
            ' the next thirteen characters.
            contents_date = contents_date.Substring(poz_date + 6)
            contents_date = contents_date.Remove(13)
            response_date.Close()
            lblDate.Text = contents_date

        End If
        txtInfoUpdate.SelectionStart = 0 'возврат в начало

    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub wc_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles wc.DownloadFileCompleted
        ' A failed download starts nothing: the dialog shows the error and offers the button again.
        If e.Error IsNot Nothing Then
            Timer2.Enabled = False
            ProgressBar1.Visible = False
            cmdDownload.Visible = True
            txtInfoUpdate.Text = String.Format("Ошибка загрузки обновления" & vbNewLine & "{0}", e.Error.Message)
            Return
        End If
        ' Setting 100 only on success is the signal Timer2_Tick waits for; progress events stop
        ' just below it.
        ProgressBar1.Value = 100
    End Sub
    Private Sub wc_DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs) Handles wc.DownloadProgressChanged
        ' 100 is left to DownloadFileCompleted, as Timer2 starts the file once it sees 100.
        If e.ProgressPercentage < 100 Then ProgressBar1.Value = e.ProgressPercentage
    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Ticks before completion do nothing, so the timer just keeps polling until the completion
        ' handler sets the bar to 100.
        If ProgressBar1.Value = 100 Then
            Timer2.Enabled = False
            ' Resetting the bar means the launch condition is no longer true if the form is used
            ' again.
            ProgressBar1.Value = 0
            ProgressBar1.Visible = False
            Try
                ' Process.Start throws when the file cannot be started, including when the user
                ' declines an elevation prompt.
                Process.Start(sPathBT + "\BrainTransfer-upd.exe")
            Catch ex As Exception
                txtInfoUpdate.Text = ("Вы отменили установку, либо произошла ошибка.")
                ' The dialog stays open, so the message can be read.
                Exit Sub
            End Try
            ' On a successful launch the form closes and the whole application exits, leaving only
            ' the started installer running.
            Me.Close()
            Application.Exit()
        End If
    End Sub

End Class
