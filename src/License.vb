''' <summary>
''' A form that, on load, reads the whole license text file from the program's folder into a text
''' box, shows a warning instead if reading fails, and closes when OK is pressed.
''' </summary>
Public Class License
    Dim filename As String
    Private Sub License_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The file lies in the program's folder, whatever the working directory.
        filename = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "license.txt")
        Try
            Dim MyFileStream As New System.IO.StreamReader(filename)
            txtLicense.Text = MyFileStream.ReadToEnd()
            MyFileStream.Close()
        Catch errorVariable As System.IO.FileNotFoundException
            ' A missing file shows the system message plus a hint that reinstalling may help, and
            ' the form still opens.
            MessageBox.Show(errorVariable.Message & vbNewLine & "Файл лицензионного соглашения не найден. Повторная установка программы может решить эту проблему.", "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Catch errorVariable As Exception
            ' Any other failure, such as denied access, shows only the exception's own message.
            MessageBox.Show(errorVariable.Message, "Ошибка", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
