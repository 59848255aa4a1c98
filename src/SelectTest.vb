' Lets the user pick a test file, derives its question count from the file's line count, records
' who is taking the test, and then runs the Testing window. On load, the form reads a saved
' options file and, if that option is on, fills in the name box. btnSelectTest_Click sets SelTest
' and CountQA. OK_Button_Click will not go on until the dialog holds a chosen file; it then clears
' four groups of fields on Testing through EraseParam, resets and starts Testing's timer, and
' shows that window modally. SelTest, UserBT and CountQA are public, so code holding this form can
' read the chosen path, the user name and the question count.
Imports System.IO
Imports System.Environment

Public Class SelectTest
    ''' <summary>
    ''' Path.Combine with an empty second part returns the first part unchanged, so this is just the
    ''' user's application-data folder; SelectTest_Load appends the options file's relative path to
    ''' it.
    ''' </summary>
    Dim sPath As String = Path.Combine(GetFolderPath(SpecialFolder.ApplicationData), "")
    ''' <summary>
    ''' Full path of the chosen test file, set by btnSelectTest_Click only after the file has been
    ''' read and split.
    ''' </summary>
    Public SelTest As String
    ''' <summary>
    ''' Name of the person taking the test, copied from txtWhoIs when OK is pressed, with a fixed
    ''' placeholder name when that box is empty.
    ''' </summary>
    Public UserBT As String
    ''' <summary>
    ''' Question count derived from the chosen file's line count; btnSelectTest_Click shows how it
    ''' is computed and when it goes negative.
    ''' </summary>
    Public CountQA As Integer
    ''' <summary>
    ''' And does not short-circuit, so both tests on the dialog's FileName are always evaluated. The
    ''' second test rejects "OpenFileDialog1", the FileName a designer-created dialog starts with,
    ''' so OK is refused if no file was ever picked. After a cancelled pick, btnSelectTest_Click has
    ''' left FileName empty, so the first test fails too.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        If OpenFileDialog1.FileName <> "" And OpenFileDialog1.FileName <> "OpenFileDialog1" Then
            If txtWhoIs.Text <> "" Then
                UserBT = txtWhoIs.Text
            Else
                UserBT = "неизвестный"
            End If
            ' EraseParam runs before the timer starts and the window opens, so Testing starts with
            ' its Q, A, Aq and Bq fields 1 to 100 cleared instead of holding values from an
            ' earlier run.
            EraseParam()
            ' The clock is reset and started before the testing window opens. ShowDialog is
            ' modal, so the lines after it run only once the testing window has closed.
            Testing.TimeElap = Nothing
            Testing.TimerElapsed.Enabled = True
            Testing.ShowDialog()
            ' Because ShowDialog blocks, these lines run only after the test window has closed, so
            ' the OK result reaches the code that opened this form once the test is over.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Hide()
        Else
            ' With no file chosen, nothing on Testing is touched and this form stays open, so the
            ' user can pick a file and press OK again.
            MsgBox("Не выбран файл теста. Для начала тестирования вы должны выбрать тест.", MsgBoxStyle.Exclamation, "Файл не выбран")
        End If
    End Sub
    ''' <summary>
    ''' Ends the form with a Cancel result without calling EraseParam or opening Testing; SelTest
    ''' and CountQA keep whatever an earlier pick set.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Assigns Nothing to four groups of 100 fields on Testing: Q, A, Aq and Bq, each numbered 1 to
    ''' 100. Nothing gives each field its type's default, for example Nothing for a string or 0 for
    ''' a number. Only indices 1 to 100 are covered, so any field added to Testing beyond that
    ''' range, or any new group, has to be listed here to be reset between runs. The method is
    ''' public and can also be called from outside this form.
    ''' </summary>
    Public Sub EraseParam()
        Testing.Q1 = Nothing
        Testing.Q2 = Nothing
        Testing.Q3 = Nothing
        Testing.Q4 = Nothing
        Testing.Q5 = Nothing
        Testing.Q6 = Nothing
        Testing.Q7 = Nothing
        Testing.Q8 = Nothing
        Testing.Q9 = Nothing
        Testing.Q10 = Nothing
        Testing.Q11 = Nothing
        Testing.Q12 = Nothing
        Testing.Q13 = Nothing
        Testing.Q14 = Nothing
        Testing.Q15 = Nothing
        Testing.Q16 = Nothing
        Testing.Q17 = Nothing
        Testing.Q18 = Nothing
        Testing.Q19 = Nothing
        Testing.Q20 = Nothing
        Testing.Q21 = Nothing
        Testing.Q22 = Nothing
        Testing.Q23 = Nothing
        Testing.Q24 = Nothing
        Testing.Q25 = Nothing
        Testing.Q26 = Nothing
        Testing.Q27 = Nothing
        Testing.Q28 = Nothing
        Testing.Q29 = Nothing
        Testing.Q30 = Nothing
        Testing.Q31 = Nothing
        Testing.Q32 = Nothing
        Testing.Q33 = Nothing
        Testing.Q34 = Nothing
        Testing.Q35 = Nothing
        Testing.Q36 = Nothing
        Testing.Q37 = Nothing
        Testing.Q38 = Nothing
        Testing.Q39 = Nothing
        Testing.Q40 = Nothing
        Testing.Q41 = Nothing
        Testing.Q42 = Nothing
        Testing.Q43 = Nothing
        Testing.Q44 = Nothing
        Testing.Q45 = Nothing
        Testing.Q46 = Nothing
        Testing.Q47 = Nothing
        Testing.Q48 = Nothing
        Testing.Q49 = Nothing
        Testing.Q50 = Nothing
        Testing.Q51 = Nothing
        Testing.Q52 = Nothing
        Testing.Q53 = Nothing
        Testing.Q54 = Nothing
        Testing.Q55 = Nothing
        Testing.Q56 = Nothing
        Testing.Q57 = Nothing
        Testing.Q58 = Nothing
        Testing.Q59 = Nothing
        Testing.Q60 = Nothing
        Testing.Q61 = Nothing
        Testing.Q62 = Nothing
        Testing.Q63 = Nothing
        Testing.Q64 = Nothing
        Testing.Q65 = Nothing
        Testing.Q66 = Nothing
        Testing.Q67 = Nothing
        Testing.Q68 = Nothing
        Testing.Q69 = Nothing
        Testing.Q70 = Nothing
        Testing.Q71 = Nothing
        Testing.Q72 = Nothing
        Testing.Q73 = Nothing
        Testing.Q74 = Nothing
        Testing.Q75 = Nothing
        Testing.Q76 = Nothing
        Testing.Q77 = Nothing
        Testing.Q78 = Nothing
        Testing.Q79 = Nothing
        Testing.Q80 = Nothing
        Testing.Q81 = Nothing
        Testing.Q82 = Nothing
        Testing.Q83 = Nothing
        Testing.Q84 = Nothing
        Testing.Q85 = Nothing
        Testing.Q86 = Nothing
        Testing.Q87 = Nothing
        Testing.Q88 = Nothing
        Testing.Q89 = Nothing
        Testing.Q90 = Nothing
        Testing.Q91 = Nothing
        Testing.Q92 = Nothing
        Testing.Q93 = Nothing
        Testing.Q94 = Nothing
        Testing.Q95 = Nothing
        Testing.Q96 = Nothing
        Testing.Q97 = Nothing
        Testing.Q98 = Nothing
        Testing.Q99 = Nothing
        Testing.Q100 = Nothing
        Testing.A1 = Nothing
        Testing.A2 = Nothing
        Testing.A3 = Nothing
        Testing.A4 = Nothing
        Testing.A5 = Nothing
        Testing.A6 = Nothing
        Testing.A7 = Nothing
        Testing.A8 = Nothing
        Testing.A9 = Nothing
        Testing.A10 = Nothing
        Testing.A11 = Nothing
        Testing.A12 = Nothing
        Testing.A13 = Nothing
        Testing.A14 = Nothing
        Testing.A15 = Nothing
        Testing.A16 = Nothing
        Testing.A17 = Nothing
        Testing.A18 = Nothing
        Testing.A19 = Nothing
        Testing.A20 = Nothing
        Testing.A21 = Nothing
        Testing.A22 = Nothing
        Testing.A23 = Nothing
        Testing.A24 = Nothing
        Testing.A25 = Nothing
        Testing.A26 = Nothing
        Testing.A27 = Nothing
        Testing.A28 = Nothing
        Testing.A29 = Nothing
        Testing.A30 = Nothing
        Testing.A31 = Nothing
        Testing.A32 = Nothing
        Testing.A33 = Nothing
        Testing.A34 = Nothing
        Testing.A35 = Nothing
        Testing.A36 = Nothing
        Testing.A37 = Nothing
        Testing.A38 = Nothing
        Testing.A39 = Nothing
        Testing.A40 = Nothing
        Testing.A41 = Nothing
        Testing.A42 = Nothing
        Testing.A43 = Nothing
        Testing.A44 = Nothing
        Testing.A45 = Nothing
        Testing.A46 = Nothing
        Testing.A47 = Nothing
        Testing.A48 = Nothing
        Testing.A49 = Nothing
        Testing.A50 = Nothing
        Testing.A51 = Nothing
        Testing.A52 = Nothing
        Testing.A53 = Nothing
        Testing.A54 = Nothing
        Testing.A55 = Nothing
        Testing.A56 = Nothing
        Testing.A57 = Nothing
        Testing.A58 = Nothing
        Testing.A59 = Nothing
        Testing.A60 = Nothing
        Testing.A61 = Nothing
        Testing.A62 = Nothing
        Testing.A63 = Nothing
        Testing.A64 = Nothing
        Testing.A65 = Nothing
        Testing.A66 = Nothing
        Testing.A67 = Nothing
        Testing.A68 = Nothing
        Testing.A69 = Nothing
        Testing.A70 = Nothing
        Testing.A71 = Nothing
        Testing.A72 = Nothing
        Testing.A73 = Nothing
        Testing.A74 = Nothing
        Testing.A75 = Nothing
        Testing.A76 = Nothing
        Testing.A77 = Nothing
        Testing.A78 = Nothing
        Testing.A79 = Nothing
        Testing.A80 = Nothing
        Testing.A81 = Nothing
        Testing.A82 = Nothing
        Testing.A83 = Nothing
        Testing.A84 = Nothing
        Testing.A85 = Nothing
        Testing.A86 = Nothing
        Testing.A87 = Nothing
        Testing.A88 = Nothing
        Testing.A89 = Nothing
        Testing.A90 = Nothing
        Testing.A91 = Nothing
        Testing.A92 = Nothing
        Testing.A93 = Nothing
        Testing.A94 = Nothing
        Testing.A95 = Nothing
        Testing.A96 = Nothing
        Testing.A97 = Nothing
        Testing.A98 = Nothing
        Testing.A99 = Nothing
        Testing.A100 = Nothing
        Testing.A1q = Nothing
        Testing.A2q = Nothing
        Testing.A3q = Nothing
        Testing.A4q = Nothing
        Testing.A5q = Nothing
        Testing.A6q = Nothing
        Testing.A7q = Nothing
        Testing.A8q = Nothing
        Testing.A9q = Nothing
        Testing.A10q = Nothing
        Testing.A11q = Nothing
        Testing.A12q = Nothing
        Testing.A13q = Nothing
        Testing.A14q = Nothing
        Testing.A15q = Nothing
        Testing.A16q = Nothing
        Testing.A17q = Nothing
        Testing.A18q = Nothing
        Testing.A19q = Nothing
        Testing.A20q = Nothing
        Testing.A21q = Nothing
        Testing.A22q = Nothing
        Testing.A23q = Nothing
        Testing.A24q = Nothing
        Testing.A25q = Nothing
        Testing.A26q = Nothing
        Testing.A27q = Nothing
        Testing.A28q = Nothing
        Testing.A29q = Nothing
        Testing.A30q = Nothing
        Testing.A31q = Nothing
        Testing.A32q = Nothing
        Testing.A33q = Nothing
        Testing.A34q = Nothing
        Testing.A35q = Nothing
        Testing.A36q = Nothing
        Testing.A37q = Nothing
        Testing.A38q = Nothing
        Testing.A39q = Nothing
        Testing.A40q = Nothing
        Testing.A41q = Nothing
        Testing.A42q = Nothing
        Testing.A43q = Nothing
        Testing.A44q = Nothing
        Testing.A45q = Nothing
        Testing.A46q = Nothing
        Testing.A47q = Nothing
        Testing.A48q = Nothing
        Testing.A49q = Nothing
        Testing.A50q = Nothing
        Testing.A51q = Nothing
        Testing.A52q = Nothing
        Testing.A53q = Nothing
        Testing.A54q = Nothing
        Testing.A55q = Nothing
        Testing.A56q = Nothing
        Testing.A57q = Nothing
        Testing.A58q = Nothing
        Testing.A59q = Nothing
        Testing.A60q = Nothing
        Testing.A61q = Nothing
        Testing.A62q = Nothing
        Testing.A63q = Nothing
        Testing.A64q = Nothing
        Testing.A65q = Nothing
        Testing.A66q = Nothing
        Testing.A67q = Nothing
        Testing.A68q = Nothing
        Testing.A69q = Nothing
        Testing.A70q = Nothing
        Testing.A71q = Nothing
        Testing.A72q = Nothing
        Testing.A73q = Nothing
        Testing.A74q = Nothing
        Testing.A75q = Nothing
        Testing.A76q = Nothing
        Testing.A77q = Nothing
        Testing.A78q = Nothing
        Testing.A79q = Nothing
        Testing.A80q = Nothing
        Testing.A81q = Nothing
        Testing.A82q = Nothing
        Testing.A83q = Nothing
        Testing.A84q = Nothing
        Testing.A85q = Nothing
        Testing.A86q = Nothing
        Testing.A87q = Nothing
        Testing.A88q = Nothing
        Testing.A89q = Nothing
        Testing.A90q = Nothing
        Testing.A91q = Nothing
        Testing.A92q = Nothing
        Testing.A93q = Nothing
        Testing.A94q = Nothing
        Testing.A95q = Nothing
        Testing.A96q = Nothing
        Testing.A97q = Nothing
        Testing.A98q = Nothing
        Testing.A99q = Nothing
        Testing.A100q = Nothing
        Testing.B1q = Nothing
        Testing.B2q = Nothing
        Testing.B3q = Nothing
        Testing.B4q = Nothing
        Testing.B5q = Nothing
        Testing.B6q = Nothing
        Testing.B7q = Nothing
        Testing.B8q = Nothing
        Testing.B9q = Nothing
        Testing.B10q = Nothing
        Testing.B11q = Nothing
        Testing.B12q = Nothing
        Testing.B13q = Nothing
        Testing.B14q = Nothing
        Testing.B15q = Nothing
        Testing.B16q = Nothing
        Testing.B17q = Nothing
        Testing.B18q = Nothing
        Testing.B19q = Nothing
        Testing.B20q = Nothing
        Testing.B21q = Nothing
        Testing.B22q = Nothing
        Testing.B23q = Nothing
        Testing.B24q = Nothing
        Testing.B25q = Nothing
        Testing.B26q = Nothing
        Testing.B27q = Nothing
        Testing.B28q = Nothing
        Testing.B29q = Nothing
        Testing.B30q = Nothing
        Testing.B31q = Nothing
        Testing.B32q = Nothing
        Testing.B33q = Nothing
        Testing.B34q = Nothing
        Testing.B35q = Nothing
        Testing.B36q = Nothing
        Testing.B37q = Nothing
        Testing.B38q = Nothing
        Testing.B39q = Nothing
        Testing.B40q = Nothing
        Testing.B41q = Nothing
        Testing.B42q = Nothing
        Testing.B43q = Nothing
        Testing.B44q = Nothing
        Testing.B45q = Nothing
        Testing.B46q = Nothing
        Testing.B47q = Nothing
        Testing.B48q = Nothing
        Testing.B49q = Nothing
        Testing.B50q = Nothing
        Testing.B51q = Nothing
        Testing.B52q = Nothing
        Testing.B53q = Nothing
        Testing.B54q = Nothing
        Testing.B55q = Nothing
        Testing.B56q = Nothing
        Testing.B57q = Nothing
        Testing.B58q = Nothing
        Testing.B59q = Nothing
        Testing.B60q = Nothing
        Testing.B61q = Nothing
        Testing.B62q = Nothing
        Testing.B63q = Nothing
        Testing.B64q = Nothing
        Testing.B65q = Nothing
        Testing.B66q = Nothing
        Testing.B67q = Nothing
        Testing.B68q = Nothing
        Testing.B69q = Nothing
        Testing.B70q = Nothing
        Testing.B71q = Nothing
        Testing.B72q = Nothing
        Testing.B73q = Nothing
        Testing.B74q = Nothing
        Testing.B75q = Nothing
        Testing.B76q = Nothing
        Testing.B77q = Nothing
        Testing.B78q = Nothing
        Testing.B79q = Nothing
        Testing.B80q = Nothing
        Testing.B81q = Nothing
        Testing.B82q = Nothing
        Testing.B83q = Nothing
        Testing.B84q = Nothing
        Testing.B85q = Nothing
        Testing.B86q = Nothing
        Testing.B87q = Nothing
        Testing.B88q = Nothing
        Testing.B89q = Nothing
        Testing.B90q = Nothing
        Testing.B91q = Nothing
        Testing.B92q = Nothing
        Testing.B93q = Nothing
        Testing.B94q = Nothing
        Testing.B95q = Nothing
        Testing.B96q = Nothing
        Testing.B97q = Nothing
        Testing.B98q = Nothing
        Testing.B99q = Nothing
        Testing.B100q = Nothing
    End Sub

    ''' <summary>
    ''' The dialog is set up again on every click. FileName is cleared before the dialog opens, and
    ''' the return value of ShowDialog is not checked; a cancel is instead detected below by
    ''' FileName still being empty. CheckFileExists and CheckPathExists make the dialog itself
    ''' refuse a name that does not exist.
    ''' </summary>
    Private Sub btnSelectTest_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectTest.Click
        Me.OpenFileDialog1.Filter = "Тесты для BrainTransfer (*.btb)|*.btb|Все файлы (*.*)|*.*"
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.CheckFileExists = True
        Me.OpenFileDialog1.CheckPathExists = True
        Me.OpenFileDialog1.Multiselect = False
        Me.OpenFileDialog1.Title = "Выберите файл теста для BrainTransfer"
        Me.OpenFileDialog1.ShowDialog()
        ' DoEvents lets pending window messages, such as the repaint of the area the dialog
        ' covered, be handled before the file is read.
        Application.DoEvents()

        ' After a cancel, the handler returns before the label, SelTest or CountQA change. The
        ' dialog's FileName is now empty, though, so OK_Button_Click refuses to start until
        ' another file is picked.
        If Me.OpenFileDialog1.FileName = String.Empty Then Return

        ' SafeFileName is the file name without its folder and is only displayed; the full path is
        ' what goes into SelTest.
        lblSelTest2.Text = OpenFileDialog1.SafeFileName
        ' The whole file is read at once as UTF-8 and then split into lines. vbCrLf comes first
        ' among the separators, so "a" CR LF "b" splits into two lines rather than three, and
        ' StringSplitOptions.None keeps empty lines inside the file, so they count. An empty file
        ' splits into a single empty line, which gives (1 - 4) \ 2 = -1, because \ truncates
        ' toward zero.
        Dim sOriginal As String = IO.File.ReadAllText(OpenFileDialog1.FileName, System.Text.Encoding.UTF8)
        ' The lines are counted in the text as read, with trailing CR and LF characters dropped so
        ' blank lines at the end do not count as extra lines below. The file itself is left as it
        ' is.
        Dim colLines As String() = sOriginal.TrimEnd(ControlChars.Lf, ControlChars.Cr).Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
        ' SelTest is set only after the file has been read, so a read failure leaves the previous
        ' path in place.
        SelTest = OpenFileDialog1.FileName
        ' Four lines are excluded and every two remaining lines count as one question, so 24 lines
        ' give (24 - 4) \ 2 = 10. Integer division drops a last question line that has no answer
        ' line: 25 lines give 10, and 27 give 11. A file with fewer than four lines gives a
        ' negative count.
        CountQA = (colLines.Length - 4) \ 2
        ' The count is shown exactly as computed, so a negative value from a short file appears in
        ' the label as is.
        lblCountQuest.Text = CountQA.ToString
    End Sub
    ''' <summary>
    ''' Whether the name box is prefilled on load; taken from the first line of the options file by
    ''' SelectTest_Load.
    ''' </summary>
    Public cbWelcome As Boolean
    ''' <summary>
    ''' Text placed in the name box when cbWelcome is True; taken from the second line of the
    ''' options file.
    ''' </summary>
    Public txtWelcome As String
    Private Sub SelectTest_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load 'Загрузка настроек
        ' Reads BrainTransfer\options.txt under the application-data folder as UTF-8. CBool
        ' accepts text such as True or False, and any exception is caught and ignored so that
        ' loading continues. A failure before either assignment, such as a missing file, leaves
        ' both fields at their earlier values, which on the first load are False and Nothing.
        Try
            Dim colOPTION = System.IO.File.ReadAllLines(sPath + "/BrainTransfer/options.txt", System.Text.Encoding.UTF8)
            cbWelcome = CBool(colOPTION(0))
            txtWelcome = colOPTION(1)
        Catch exI As Exception
        End Try
        ' With the option off, the box is cleared, and OK_Button_Click then falls back to its
        ' placeholder name unless the user types one.
        If cbWelcome = True Then
            txtWhoIs.Text = txtWelcome.ToString
        Else
            txtWhoIs.Text = ""
        End If
    End Sub
End Class
