' Options dialog that saves five settings to a text file under the user's application data folder,
' one value per line. It reloads them into the controls when the dialog opens. On OK it also sets
' the welcome label on StartBT to either the custom text or a fixed greeting.
Imports System.IO

Public Class Options
    ''' <summary>
    ''' Combining with an empty string yields the application data folder path itself.
    ''' </summary>
    Dim sPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "")
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Five slots (indices 0 to 4); checkbox states and the trackbar value are stored as their
        ' string forms, such as "True".
        Dim file_add(4) As String
        Try
            file_add(0) = cbWelcome.Checked
            file_add(1) = txtWelcome.Text
            file_add(2) = cbErrors.Checked
            file_add(3) = cbDontBack.Checked
            file_add(4) = tbFontSize.Value
        Catch ex As Exception

        End Try

        ' The BrainTransfer subfolder must already exist, or WriteAllLines throws.
        File.WriteAllLines(sPath + "/BrainTransfer/options.txt", file_add, System.Text.Encoding.UTF8)

        If cbWelcome.Checked = True Then
            StartBT.lblWelcome.Text = txtWelcome.Text
        Else
            StartBT.lblWelcome.Text = "Добро пожаловать в BrainTransfer 1.0.0"
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim read_add() As String
        Try
            ' Values are read by line position, so this order must match the save order. A missing
            ' file, short file or unparsable value stops loading silently, and later controls keep
            ' their defaults.
            read_add = File.ReadAllLines(sPath + "/BrainTransfer/options.txt", System.Text.Encoding.UTF8)
            cbWelcome.Checked = read_add(0)
            txtWelcome.Text = read_add(1)
            cbErrors.Checked = read_add(2)
            cbDontBack.Checked = read_add(3)
            tbFontSize.Value = read_add(4)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The welcome text box is editable only while the custom welcome is checked.
    ''' </summary>
    Private Sub cbWelcome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbWelcome.CheckedChanged
        If cbWelcome.Checked = True Then
            txtWelcome.Enabled = True
        Else
            txtWelcome.Enabled = False
        End If
    End Sub
End Class
