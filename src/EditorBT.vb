Imports System.IO
''' <summary>
''' Quiz editor form. lvEditor holds the items, with the question as the row text and the answer as
''' subitem 1. Save and load move them to and from a .btb text file.
''' </summary>
Public Class EditorBT
    Public ItCount As Integer

    ''' <summary>
    ''' Counter for the suggested file name in Save and Save As. It starts at 1 and lasts only as
    ''' long as the form.
    ''' </summary>
    Dim Sfile As Integer = 1
    ''' <summary>
    ''' Appends the typed pair at the end of the list. MaxLength on the boxes caps the question at
    ''' 350 characters and the answer at 30.
    ''' </summary>
    Private Sub btnAddItemEditor_Click(sender As Object, e As EventArgs) Handles btnAddItemEditor.Click
        ' A box that still shows its hint has nothing typed in it, and nothing is added.
        If txtQuestEditor.Text = "Текст вопроса (до 350 символов)" Or txtAnswerEditor.Text = " Текст ответа (до 30 символов)" Then
            ' The status bar says what is missing, and neither box is changed, so text already
            ' typed in the other box stays. Or evaluates both comparisons, which makes no
            ' difference here because neither has side effects.
            ssInfoMessage.Text = "Введите текст вопроса и ответа."
            Return
        End If
        ' The lines of the question box are joined with spaces, as the file holds a question on
        ' one line.
        Dim lvi As New ListViewItem(String.Join(" ", txtQuestEditor.Lines), 0)
        ' SubItems(0) of a ListViewItem is the row text itself, so this Add creates SubItems(1),
        ' the index that sRecord and the loader both use for the answer. The answer is stored
        ' exactly as typed, including any leading or trailing spaces.
        lvi.SubItems.Add(txtAnswerEditor.Text)
        lvEditor.Items.AddRange(New ListViewItem() {lvi})
        ' удаление ввода и установка текста по умолчанию

        txtQuestEditor.Text = "Текст вопроса (до 350 символов)"
        ' The answer hint starts with a space. The same string is set in the designer and in
        ' toolNewTest_Click and compared in both focus handlers. All copies must match exactly, or
        ' the hint is treated as typed text.
        txtAnswerEditor.Text = " Текст ответа (до 30 символов)"

        ' Gray marks the hint state. The GotFocus handlers switch to black only when they clear
        ' the hint, so the colour and the text change together.
        txtQuestEditor.ForeColor = Color.DarkGray
        txtAnswerEditor.ForeColor = Color.DarkGray

        ' Shown only after the row is appended and both boxes are reset. The question count in the
        ' status bar catches up on the next timer tick.
        ssInfoMessage.Text = "Вопрос добавлен."
    End Sub

    ''' <summary>
    ''' Removes every selected row. With nothing selected, the list is unchanged and the message is
    ''' still shown.
    ''' </summary>
    Private Sub toolDeleteSelectedItems_Click(sender As Object, e As EventArgs) Handles toolDeleteSelectedItems.Click

        ' The toolbar is disabled for the loop and re-enabled after it, the same bracket the other
        ' toolbar handlers use.
        tsEditor.Enabled = False
        For Each currItem As ListViewItem In lvEditor.SelectedItems
            lvEditor.Items.Remove(currItem)
        Next
        ssInfoMessage.Text = "Выбранные вопросы удалены."
        tsEditor.Enabled = True
    End Sub
    Sub sRecord()
        ' Slots 0..204 make 205 lines. Slots left Nothing are written as empty lines, so the file
        ' keeps its length. An unfilled question line reads back as "", which is the end marker
        ' the loader looks for.
        Dim textTemp(204) As String
        ' The Try has no end test of its own. When the list has fewer than 100 items, the first
        ' Items(n) past the end throws, the Catch swallows it, and writing still goes ahead with
        ' the slots filled so far. Only the first 100 items are ever stored, and slot 204 is never
        ' assigned.
        Try
            ' Every slot must stay a single line of text, because the loader finds each value by
            ' its fixed line number. Text holding a line break would be written as two lines and
            ' shift every later value down by one.
            textTemp(0) = txtTheme.Text
            ' Read back into txtAuthor from lines(1) by the loader.
            textTemp(1) = txtAuthor.Text
            ' The Decimal is stored as text and parsed back by numTimeLimit.Value = lines(2). The
            ' value is in seconds, 0 to 10800, stepping by 60. 0 means no limit, and 10800 is 180
            ' minutes.
            textTemp(2) = numTimeLimit.Value
            ' Slot 3 is written empty and the loader never reads lines(3). Pairs start at slot 4,
            ' which fixes the 4 + 2k formula on both sides.
            textTemp(3) = ""

            ' Each question and answer is one line: the Add button joins the lines of the
            ' multiline question box, and the answer box is single-line.
            textTemp(4) = lvEditor.Items(0).Text
            ' SubItems(1) exists on every row made by the Add button or by itemLoad, since both
            ' add exactly one subitem. With one item in the list, the read of Items(1) below is
            ' the first that throws, and slots 6 to 203 remain Nothing.
            textTemp(5) = lvEditor.Items(0).SubItems(1).Text

            ' Item 1 goes to slots 6 and 7, that is 4 + 2 * 1 and 5 + 2 * 1. Every block below
            ' follows the same pattern, item k filling slots 4 + 2k and 5 + 2k.
            textTemp(6) = lvEditor.Items(1).Text
            textTemp(7) = lvEditor.Items(1).SubItems(1).Text

            textTemp(8) = lvEditor.Items(2).Text
            textTemp(9) = lvEditor.Items(2).SubItems(1).Text

            textTemp(10) = lvEditor.Items(3).Text
            textTemp(11) = lvEditor.Items(3).SubItems(1).Text

            textTemp(12) = lvEditor.Items(4).Text
            textTemp(13) = lvEditor.Items(4).SubItems(1).Text

            textTemp(14) = lvEditor.Items(5).Text
            textTemp(15) = lvEditor.Items(5).SubItems(1).Text

            textTemp(16) = lvEditor.Items(6).Text
            textTemp(17) = lvEditor.Items(6).SubItems(1).Text

            textTemp(18) = lvEditor.Items(7).Text
            textTemp(19) = lvEditor.Items(7).SubItems(1).Text

            textTemp(20) = lvEditor.Items(8).Text
            textTemp(21) = lvEditor.Items(8).SubItems(1).Text

            textTemp(22) = lvEditor.Items(9).Text
            textTemp(23) = lvEditor.Items(9).SubItems(1).Text

            textTemp(24) = lvEditor.Items(10).Text
            textTemp(25) = lvEditor.Items(10).SubItems(1).Text

            textTemp(26) = lvEditor.Items(11).Text
            textTemp(27) = lvEditor.Items(11).SubItems(1).Text

            textTemp(28) = lvEditor.Items(12).Text
            textTemp(29) = lvEditor.Items(12).SubItems(1).Text

            textTemp(30) = lvEditor.Items(13).Text
            textTemp(31) = lvEditor.Items(13).SubItems(1).Text

            textTemp(32) = lvEditor.Items(14).Text
            textTemp(33) = lvEditor.Items(14).SubItems(1).Text

            textTemp(34) = lvEditor.Items(15).Text
            textTemp(35) = lvEditor.Items(15).SubItems(1).Text

            textTemp(36) = lvEditor.Items(16).Text
            textTemp(37) = lvEditor.Items(16).SubItems(1).Text

            textTemp(38) = lvEditor.Items(17).Text
            textTemp(39) = lvEditor.Items(17).SubItems(1).Text

            textTemp(40) = lvEditor.Items(18).Text
            textTemp(41) = lvEditor.Items(18).SubItems(1).Text

            textTemp(42) = lvEditor.Items(19).Text
            textTemp(43) = lvEditor.Items(19).SubItems(1).Text

            textTemp(44) = lvEditor.Items(20).Text
            textTemp(45) = lvEditor.Items(20).SubItems(1).Text

            textTemp(46) = lvEditor.Items(21).Text
            textTemp(47) = lvEditor.Items(21).SubItems(1).Text

            textTemp(48) = lvEditor.Items(22).Text
            textTemp(49) = lvEditor.Items(22).SubItems(1).Text

            textTemp(50) = lvEditor.Items(23).Text
            textTemp(51) = lvEditor.Items(23).SubItems(1).Text

            ' Item 24 fills slots 52 and 53. The question is read before the answer, so the throw
            ' always happens on the question read and never leaves a slot pair half filled.
            textTemp(52) = lvEditor.Items(24).Text
            textTemp(53) = lvEditor.Items(24).SubItems(1).Text

            textTemp(54) = lvEditor.Items(25).Text
            textTemp(55) = lvEditor.Items(25).SubItems(1).Text

            textTemp(56) = lvEditor.Items(26).Text
            textTemp(57) = lvEditor.Items(26).SubItems(1).Text

            textTemp(58) = lvEditor.Items(27).Text
            textTemp(59) = lvEditor.Items(27).SubItems(1).Text

            textTemp(60) = lvEditor.Items(28).Text
            textTemp(61) = lvEditor.Items(28).SubItems(1).Text

            textTemp(62) = lvEditor.Items(29).Text
            textTemp(63) = lvEditor.Items(29).SubItems(1).Text

            textTemp(64) = lvEditor.Items(30).Text
            textTemp(65) = lvEditor.Items(30).SubItems(1).Text

            textTemp(66) = lvEditor.Items(31).Text
            textTemp(67) = lvEditor.Items(31).SubItems(1).Text

            textTemp(68) = lvEditor.Items(32).Text
            textTemp(69) = lvEditor.Items(32).SubItems(1).Text

            textTemp(70) = lvEditor.Items(33).Text
            textTemp(71) = lvEditor.Items(33).SubItems(1).Text

            textTemp(72) = lvEditor.Items(34).Text
            textTemp(73) = lvEditor.Items(34).SubItems(1).Text

            textTemp(74) = lvEditor.Items(35).Text
            textTemp(75) = lvEditor.Items(35).SubItems(1).Text

            textTemp(76) = lvEditor.Items(36).Text
            textTemp(77) = lvEditor.Items(36).SubItems(1).Text

            textTemp(78) = lvEditor.Items(37).Text
            textTemp(79) = lvEditor.Items(37).SubItems(1).Text

            textTemp(80) = lvEditor.Items(38).Text
            textTemp(81) = lvEditor.Items(38).SubItems(1).Text

            textTemp(82) = lvEditor.Items(39).Text
            textTemp(83) = lvEditor.Items(39).SubItems(1).Text

            textTemp(84) = lvEditor.Items(40).Text
            textTemp(85) = lvEditor.Items(40).SubItems(1).Text

            ' Item 41 fills slots 86 and 87.
            textTemp(86) = lvEditor.Items(41).Text
            textTemp(87) = lvEditor.Items(41).SubItems(1).Text

            textTemp(88) = lvEditor.Items(42).Text
            textTemp(89) = lvEditor.Items(42).SubItems(1).Text

            textTemp(90) = lvEditor.Items(43).Text
            textTemp(91) = lvEditor.Items(43).SubItems(1).Text

            textTemp(92) = lvEditor.Items(44).Text
            textTemp(93) = lvEditor.Items(44).SubItems(1).Text

            textTemp(94) = lvEditor.Items(45).Text
            textTemp(95) = lvEditor.Items(45).SubItems(1).Text

            textTemp(96) = lvEditor.Items(46).Text
            textTemp(97) = lvEditor.Items(46).SubItems(1).Text

            textTemp(98) = lvEditor.Items(47).Text
            textTemp(99) = lvEditor.Items(47).SubItems(1).Text

            textTemp(100) = lvEditor.Items(48).Text
            textTemp(101) = lvEditor.Items(48).SubItems(1).Text

            ' Item 49 fills slots 102 and 103, the middle of the list. The 100 writing blocks pair
            ' one to one with the 100 reading blocks in toolOpenTest_Click, with block k on both
            ' sides using slots 4 + 2k and 5 + 2k. A block added on one side only would be written
            ' and never read, or read and never written.
            textTemp(102) = lvEditor.Items(49).Text
            textTemp(103) = lvEditor.Items(49).SubItems(1).Text

            textTemp(104) = lvEditor.Items(50).Text
            textTemp(105) = lvEditor.Items(50).SubItems(1).Text

            textTemp(106) = lvEditor.Items(51).Text
            textTemp(107) = lvEditor.Items(51).SubItems(1).Text

            textTemp(108) = lvEditor.Items(52).Text
            textTemp(109) = lvEditor.Items(52).SubItems(1).Text

            textTemp(110) = lvEditor.Items(53).Text
            textTemp(111) = lvEditor.Items(53).SubItems(1).Text

            textTemp(112) = lvEditor.Items(54).Text
            textTemp(113) = lvEditor.Items(54).SubItems(1).Text

            textTemp(114) = lvEditor.Items(55).Text
            textTemp(115) = lvEditor.Items(55).SubItems(1).Text

            textTemp(116) = lvEditor.Items(56).Text
            textTemp(117) = lvEditor.Items(56).SubItems(1).Text

            textTemp(118) = lvEditor.Items(57).Text
            textTemp(119) = lvEditor.Items(57).SubItems(1).Text

            textTemp(120) = lvEditor.Items(58).Text
            textTemp(121) = lvEditor.Items(58).SubItems(1).Text

            textTemp(122) = lvEditor.Items(59).Text
            textTemp(123) = lvEditor.Items(59).SubItems(1).Text

            textTemp(124) = lvEditor.Items(60).Text
            textTemp(125) = lvEditor.Items(60).SubItems(1).Text

            textTemp(126) = lvEditor.Items(61).Text
            textTemp(127) = lvEditor.Items(61).SubItems(1).Text

            textTemp(128) = lvEditor.Items(62).Text
            textTemp(129) = lvEditor.Items(62).SubItems(1).Text

            textTemp(130) = lvEditor.Items(63).Text
            textTemp(131) = lvEditor.Items(63).SubItems(1).Text

            textTemp(132) = lvEditor.Items(64).Text
            textTemp(133) = lvEditor.Items(64).SubItems(1).Text

            textTemp(134) = lvEditor.Items(65).Text
            textTemp(135) = lvEditor.Items(65).SubItems(1).Text

            textTemp(136) = lvEditor.Items(66).Text
            textTemp(137) = lvEditor.Items(66).SubItems(1).Text

            textTemp(138) = lvEditor.Items(67).Text
            textTemp(139) = lvEditor.Items(67).SubItems(1).Text

            textTemp(140) = lvEditor.Items(68).Text
            textTemp(141) = lvEditor.Items(68).SubItems(1).Text

            textTemp(142) = lvEditor.Items(69).Text
            textTemp(143) = lvEditor.Items(69).SubItems(1).Text

            ' Item 70 fills slots 144 and 145. Nothing is trimmed or escaped on the way out, and
            ' ReadAllLines returns each line as written, so spaces around a question or answer
            ' survive a save and reload.
            textTemp(144) = lvEditor.Items(70).Text
            textTemp(145) = lvEditor.Items(70).SubItems(1).Text

            textTemp(146) = lvEditor.Items(71).Text
            textTemp(147) = lvEditor.Items(71).SubItems(1).Text

            textTemp(148) = lvEditor.Items(72).Text
            textTemp(149) = lvEditor.Items(72).SubItems(1).Text

            textTemp(150) = lvEditor.Items(73).Text
            textTemp(151) = lvEditor.Items(73).SubItems(1).Text

            textTemp(152) = lvEditor.Items(74).Text
            textTemp(153) = lvEditor.Items(74).SubItems(1).Text

            textTemp(154) = lvEditor.Items(75).Text
            textTemp(155) = lvEditor.Items(75).SubItems(1).Text

            textTemp(156) = lvEditor.Items(76).Text
            textTemp(157) = lvEditor.Items(76).SubItems(1).Text

            textTemp(158) = lvEditor.Items(77).Text
            textTemp(159) = lvEditor.Items(77).SubItems(1).Text

            textTemp(160) = lvEditor.Items(78).Text
            textTemp(161) = lvEditor.Items(78).SubItems(1).Text

            textTemp(162) = lvEditor.Items(79).Text
            textTemp(163) = lvEditor.Items(79).SubItems(1).Text

            textTemp(164) = lvEditor.Items(80).Text
            textTemp(165) = lvEditor.Items(80).SubItems(1).Text

            textTemp(166) = lvEditor.Items(81).Text
            textTemp(167) = lvEditor.Items(81).SubItems(1).Text

            textTemp(168) = lvEditor.Items(82).Text
            textTemp(169) = lvEditor.Items(82).SubItems(1).Text

            textTemp(170) = lvEditor.Items(83).Text
            textTemp(171) = lvEditor.Items(83).SubItems(1).Text

            textTemp(172) = lvEditor.Items(84).Text
            textTemp(173) = lvEditor.Items(84).SubItems(1).Text

            textTemp(174) = lvEditor.Items(85).Text
            textTemp(175) = lvEditor.Items(85).SubItems(1).Text

            textTemp(176) = lvEditor.Items(86).Text
            textTemp(177) = lvEditor.Items(86).SubItems(1).Text

            textTemp(178) = lvEditor.Items(87).Text
            textTemp(179) = lvEditor.Items(87).SubItems(1).Text

            textTemp(180) = lvEditor.Items(88).Text
            textTemp(181) = lvEditor.Items(88).SubItems(1).Text

            ' Item 89 fills slots 182 and 183.
            textTemp(182) = lvEditor.Items(89).Text
            textTemp(183) = lvEditor.Items(89).SubItems(1).Text

            textTemp(184) = lvEditor.Items(90).Text
            textTemp(185) = lvEditor.Items(90).SubItems(1).Text

            textTemp(186) = lvEditor.Items(91).Text
            textTemp(187) = lvEditor.Items(91).SubItems(1).Text

            textTemp(188) = lvEditor.Items(92).Text
            textTemp(189) = lvEditor.Items(92).SubItems(1).Text

            textTemp(190) = lvEditor.Items(93).Text
            textTemp(191) = lvEditor.Items(93).SubItems(1).Text

            textTemp(192) = lvEditor.Items(94).Text
            textTemp(193) = lvEditor.Items(94).SubItems(1).Text

            textTemp(194) = lvEditor.Items(95).Text
            textTemp(195) = lvEditor.Items(95).SubItems(1).Text

            textTemp(196) = lvEditor.Items(96).Text
            textTemp(197) = lvEditor.Items(96).SubItems(1).Text

            textTemp(198) = lvEditor.Items(97).Text
            textTemp(199) = lvEditor.Items(97).SubItems(1).Text

            textTemp(200) = lvEditor.Items(98).Text
            textTemp(201) = lvEditor.Items(98).SubItems(1).Text

            textTemp(202) = lvEditor.Items(99).Text
            ' Item 99 fills slots 202 and 203, the last pair. A list of exactly 100 items gets
            ' through the Try without any exception.
            textTemp(203) = lvEditor.Items(99).SubItems(1).Text
        Catch ex As Exception
        End Try
        ' Runs after the Try whatever happened inside it, so a partial list is still written.
        ' Encoding.UTF8 matches the reader and keeps Cyrillic text intact.
        System.IO.File.WriteAllLines(SaveFileDialog1.FileName, textTemp, System.Text.Encoding.UTF8)
        End Sub
    ''' <summary>
    ''' Save writes to the current file when one is known, and otherwise works like Save As with the
    ''' suggested name. In both branches the writing goes through sRecord, which takes its target
    ''' from SaveFileDialog1.FileName.
    ''' </summary>
    Private Sub toolSaveTest_Click(sender As Object, e As EventArgs) Handles toolSaveTest.Click
        ' Disabled for the whole save and re-enabled after the Try, so the toolbar is usable again
        ' after both a completed and a failed write.
        tsEditor.Enabled = False
        ' OpenFileDialog1.FileName doubles as the current file path. It holds the designer's
        ' "OpenFileDialog1" until a file is opened or saved, and "" after a cancelled open. In
        ' either of those cases the user is asked for a name; otherwise the current file is
        ' overwritten without a dialog. A failed write is shown in the status bar.
        Try
        ' AndAlso stops at the first false test. A path counts as current after a successful Save,
        ' Save As or Open, because those are the places that put a real path into
        ' OpenFileDialog1.FileName.
        If OpenFileDialog1.FileName <> "OpenFileDialog1" AndAlso OpenFileDialog1.FileName <> "" Then
            ' sRecord writes only to SaveFileDialog1.FileName, so the current path is copied there
            ' before the call.
            SaveFileDialog1.FileName = OpenFileDialog1.FileName
            sRecord()
        Else
            ' Same filter as Save As and Open, so every dialog in the editor lists only .btb
            ' files.
            SaveFileDialog1.Filter = "Тесты для BrainTransfer (*.btb)|*.btb"
            ' The suggested name comes from the counter: the first save offers "test 1.btb", the
            ' next "test 2.btb". Sfile grows only when the dialog returns OK.
            SaveFileDialog1.FileName = "test " + Sfile.ToString + ".btb"
            ' A cancel skips the write, the counter and the path copy, so the next Save asks again
            ' and suggests the same number.
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                sRecord()
                ' Save and Save As share this counter. After "test 1.btb" is confirmed through
                ' Save, Save As suggests "test 2.btb".
                Sfile = Sfile + 1
                ' Copied once the file is saved, so later Save clicks write to this path without
                ' asking.
                OpenFileDialog1.FileName = SaveFileDialog1.FileName
            End If
        End If
            ssInfoMessage.Text = "Тест сохранен."
        Catch ex As Exception
            ' sRecord swallows every error raised while it reads the list, so only the file write
            ' itself, for example to a read-only target or a missing folder, or the dialog can
            ' throw into this Catch. The exception message is appended to the status text as it
            ' is.
            ssInfoMessage.Text = "Тест не сохранен: " & ex.Message
        End Try
            tsEditor.Enabled = True
    End Sub

    Private Sub EditorBT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The question count is refreshed only by this timer, once per second (Interval 1000). It
        ' can trail additions, deletions and loads by up to a second.
        TimerQCount.Enabled = True
    End Sub

    ''' <summary>
    ''' Always asks for a name. The suggested-name counter, the copy into
    ''' OpenFileDialog1.FileName and a failed write work as in toolSaveTest_Click.
    ''' </summary>
    Private Sub toolSaveAs_Click(sender As Object, e As EventArgs) Handles toolSaveAs.Click
        ' Same disable and re-enable bracket as Save. The write error is caught before the
        ' re-enable, so the toolbar comes back on in every case.
        tsEditor.Enabled = False
        SaveFileDialog1.Filter = "Тесты для BrainTransfer (*.btb)|*.btb"
        ' With Sfile at 3, the dialog opens on "test 3.btb". The user may type any other name, and
        ' the counter still moves to 4 once the save is confirmed.
        SaveFileDialog1.FileName = "test " + Sfile.ToString + ".btb"
        Try
        ' A cancel writes nothing and leaves both the counter and the current path unchanged.
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            sRecord()
            Sfile = Sfile + 1
            ' Copied once the file is saved, so later Save clicks write to this path without
            ' asking.
            OpenFileDialog1.FileName = SaveFileDialog1.FileName
        End If
        Catch ex As Exception
            ' A successful Save As sets no status message, unlike Save, so the status bar keeps
            ' whatever it showed before. Only a failure writes one.
            ssInfoMessage.Text = "Тест не сохранен: " & ex.Message
        End Try
        tsEditor.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets topic, author, hints and time limit, and empties the list. The hint texts are
    ''' restored but their colour is not.
    ''' </summary>
    Private Sub toolNewTest_Click(sender As Object, e As EventArgs) Handles toolNewTest.Click
        tsEditor.Enabled = False
        txtAuthor.Text = ""
        txtTheme.Text = ""
        txtQuestEditor.Text = "Текст вопроса (до 350 символов)"
        txtAnswerEditor.Text = " Текст ответа (до 30 символов)"
        ' 0 means no time limit, as the hint label on the form states.
        numTimeLimit.Value = 0
        ' Every row is removed without asking, and nothing is saved first.
        ' OpenFileDialog1.FileName is not touched, so a Save right after New writes the new test
        ' over the last opened or saved file without a dialog. The file name, size and date in the
        ' status bar also stay as they were.
        lvEditor.Items.Clear()
        ssInfoMessage.Text = "Вы можете приступить к созданию теста."
        tsEditor.Enabled = True
    End Sub

    ''' <summary>
    ''' Placeholder handling: the box shows a gray hint. Gaining focus clears the box and turns the
    ''' text black, but only when it holds the hint or is empty. Text that happens to equal the hint
    ''' is cleared like the hint.
    ''' </summary>
    Private Sub txtQuestEditor_GotFocus(sender As Object, e As EventArgs) Handles txtQuestEditor.GotFocus
        ' Text the user typed is left alone, so returning to the box keeps a half-written
        ' question.
        If txtQuestEditor.Text = "Текст вопроса (до 350 символов)" Or txtQuestEditor.TextLength = 0 Then
            ' Once cleared, the box no longer equals the hint, so the Add check sees only what the
            ' user types from here on.
            txtQuestEditor.Text = ""
            txtQuestEditor.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box with nothing typed puts the gray hint back. The Add button adds nothing
    ''' while either box shows its hint.
    ''' </summary>
    Private Sub txtQuestEditor_LostFocus(sender As Object, e As EventArgs) Handles txtQuestEditor.LostFocus
        ' Whitespace counts as text. A box holding only spaces keeps them, stays black and passes
        ' the Add check, because only the exact hint string is rejected there.
        If txtQuestEditor.Text = "Текст вопроса (до 350 символов)" Or txtQuestEditor.TextLength = 0 Then
            txtQuestEditor.Text = "Текст вопроса (до 350 символов)"
            txtQuestEditor.ForeColor = Color.DarkGray
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder scheme as the question box, using the answer hint with its leading space.
    ''' </summary>
    Private Sub txtAnswerEditor_GotFocus(sender As Object, e As EventArgs) Handles txtAnswerEditor.GotFocus
        ' Typed answers stay in place when the box is entered again; only the exact hint or an
        ' empty box is cleared.
        If txtAnswerEditor.Text = " Текст ответа (до 30 символов)" Or txtAnswerEditor.TextLength = 0 Then
            txtAnswerEditor.Text = ""
            txtAnswerEditor.ForeColor = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Restores the answer hint in gray when the box is left empty.
    ''' </summary>
    Private Sub txtAnswerEditor_LostFocus(sender As Object, e As EventArgs) Handles txtAnswerEditor.LostFocus
        ' Same rule as the question box: empty text brings the hint back, and whitespace stays as
        ' typed.
        If txtAnswerEditor.Text = " Текст ответа (до 30 символов)" Or txtAnswerEditor.TextLength = 0 Then
            txtAnswerEditor.Text = " Текст ответа (до 30 символов)"
            txtAnswerEditor.ForeColor = Color.DarkGray
        End If
    End Sub

    Private Sub txtAnswerEditor_TextChanged(sender As Object, e As EventArgs) Handles txtAnswerEditor.TextChanged

    End Sub

    ''' <summary>
    ''' Called once for each loaded pair by toolOpenTest_Click, before that pair's texts are set.
    ''' </summary>
    Sub itemLoad()
        ' Adds an empty row with one empty subitem, so SubItems(1) exists for the caller to set
        ' the answer. Rows are always appended at the end, which is why the loader can address the
        ' new row by a fixed index.
        Dim lvi As New ListViewItem("", 0)
        ' Without this subitem, SubItems.Item(1) in the loader would be out of range, since a new
        ' ListViewItem holds only SubItems(0), its own text.
        lvi.SubItems.Add("")
        ' The new row's index equals the number of rows before the call. The loader clears the
        ' list first, so the k-th call creates Items(k), the fixed index that the loader lines
        ' after it use.
        lvEditor.Items.AddRange(New ListViewItem() {lvi})
    End Sub
    ''' <summary>
    ''' Open asks for a .btb file and shows its name, size and creation time. It then fills topic,
    ''' author, time limit and up to 100 rows from the fixed line positions that sRecord writes.
    ''' </summary>
    Private Sub toolOpenTest_Click(sender As Object, e As EventArgs) Handles toolOpenTest.Click
        ' Disabled only while the dialog is open. It is turned on again before the file is
        ' touched.
        tsEditor.Enabled = False
        OpenFileDialog1.Filter = "Тесты для BrainTransfer (*.btb)|*.btb"
        ' Cleared before the dialog so that a cancel leaves it empty and the check below can tell
        ' a cancel from a choice.
        OpenFileDialog1.FileName = ""
        ' CheckFileExists and CheckPathExists make the dialog itself refuse names that do not
        ' exist, and Multiselect off keeps FileName a single path.
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Title = "Выберите файл теста для BrainTransfer"
        ' The DialogResult is ignored. A cancel is recognised only by FileName still being empty.
        OpenFileDialog1.ShowDialog()
        ' The toolbar is turned back on before the cancel check, so the early Return leaves it
        ' enabled.
        tsEditor.Enabled = True
        ' An empty FileName here means the dialog was cancelled. Topic, author, list and status
        ' bar then all stay as they were.
        If OpenFileDialog1.FileName = String.Empty Then
            Return
        End If

        ' Cleared only after a file was chosen, so cancelling keeps the current list.
        lvEditor.Items.Clear()
        ' The status bar is filled from the chosen path and FileInfo before any line of the file
        ' is read.
        ssNameFile.Text = OpenFileDialog1.SafeFileName
        ' Size and creation time come from the file system entry, not from the file contents.
        Dim fInfo As FileInfo = New FileInfo(OpenFileDialog1.FileName)
        ' Integer division by 1024. A 1500-byte file shows "1 Kb", and anything under 1024 bytes
        ' shows "0 Kb".
        ssSizeFile.Text = (fInfo.Length \ 1024).ToString + " Kb"
        ' Shows the file's creation time, not its last write time, formatted by CStr in the
        ' current culture.
        ssDateFile.Text = CStr(fInfo.CreationTime)
        ' Set before reading, so it stays on screen when loading stops early at an end marker or
        ' at the end of a short file. Only the Catch replaces it, and only for errors other than
        ' IndexOutOfRangeException.
        ssInfoMessage.Text = "Тест загружен."
        ' Worked example: an empty file gives a zero-length array, lines(0) throws
        ' IndexOutOfRangeException and the Catch stays silent. The list is already empty, while
        ' topic, author and time limit still show the previous test.
        Try
            ' Empty lines written for unused slots come back as "" and serve as the end marker
            ' below.
            Dim lines() As String = System.IO.File.ReadAllLines(OpenFileDialog1.FileName, System.Text.Encoding.UTF8)
            txtTheme.Text = lines(0)
            ' No header check comes before these lines. Any text file picked in the dialog is read
            ' the same way, so its first two lines become topic and author before the time-limit
            ' conversion can fail.
            txtAuthor.Text = lines(1)
            ' Converted from the string. Text that is not a number, or a value outside 0..10800,
            ' throws here. The Catch then ends loading with topic and author already set, no
            ' questions in the list and the error in the status bar.
            numTimeLimit.Value = lines(2)
            ' Each step appends a blank row and then fills it. A blank question text marks the end
            ' of the list, so that row is removed and loading stops. A question stored with empty
            ' text therefore hides every pair after it. A file shorter than 205 lines ends loading
            ' through the Catch once lines(n) runs past the end. At most 100 items are read.
            itemLoad()
            lvEditor.Items.Item(0).Text = lines(4)
            lvEditor.Items.Item(0).SubItems.Item(1).Text = lines(5)
            ' Only the question is tested. A row with a question and an empty answer is kept,
            ' while an empty question ends loading even if its answer line is filled.
            If lvEditor.Items.Item(0).Text = "" Then
                ' Removing the blank row keeps the list equal to the loaded pairs. A leftover
                ' empty row would sit at the end and be written by sRecord as an empty question,
                ' which is the end marker.
                lvEditor.Items.Item(0).Remove()
                ' Return leaves the Sub from inside the Try. There is no Finally, and the toolbar
                ' was already re-enabled before the Try.
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(1).Text = lines(6)
            lvEditor.Items.Item(1).SubItems.Item(1).Text = lines(7)
            If lvEditor.Items.Item(1).Text = "" Then
                lvEditor.Items.Item(1).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(2).Text = lines(8)
            lvEditor.Items.Item(2).SubItems.Item(1).Text = lines(9)
            If lvEditor.Items.Item(2).Text = "" Then
                lvEditor.Items.Item(2).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(3).Text = lines(10)
            lvEditor.Items.Item(3).SubItems.Item(1).Text = lines(11)
            If lvEditor.Items.Item(3).Text = "" Then
                lvEditor.Items.Item(3).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(4).Text = lines(12)
            lvEditor.Items.Item(4).SubItems.Item(1).Text = lines(13)
            If lvEditor.Items.Item(4).Text = "" Then
                lvEditor.Items.Item(4).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(5).Text = lines(14)
            lvEditor.Items.Item(5).SubItems.Item(1).Text = lines(15)
            If lvEditor.Items.Item(5).Text = "" Then
                lvEditor.Items.Item(5).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(6).Text = lines(16)
            lvEditor.Items.Item(6).SubItems.Item(1).Text = lines(17)
            If lvEditor.Items.Item(6).Text = "" Then
                lvEditor.Items.Item(6).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(7).Text = lines(18)
            lvEditor.Items.Item(7).SubItems.Item(1).Text = lines(19)
            If lvEditor.Items.Item(7).Text = "" Then
                lvEditor.Items.Item(7).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(8).Text = lines(20)
            lvEditor.Items.Item(8).SubItems.Item(1).Text = lines(21)
            If lvEditor.Items.Item(8).Text = "" Then
                lvEditor.Items.Item(8).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(9).Text = lines(22)
            lvEditor.Items.Item(9).SubItems.Item(1).Text = lines(23)
            If lvEditor.Items.Item(9).Text = "" Then
                lvEditor.Items.Item(9).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(10).Text = lines(24)
            lvEditor.Items.Item(10).SubItems.Item(1).Text = lines(25)
            If lvEditor.Items.Item(10).Text = "" Then
                lvEditor.Items.Item(10).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(11).Text = lines(26)
            lvEditor.Items.Item(11).SubItems.Item(1).Text = lines(27)
            If lvEditor.Items.Item(11).Text = "" Then
                lvEditor.Items.Item(11).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(12).Text = lines(28)
            lvEditor.Items.Item(12).SubItems.Item(1).Text = lines(29)
            If lvEditor.Items.Item(12).Text = "" Then
                lvEditor.Items.Item(12).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(13).Text = lines(30)
            lvEditor.Items.Item(13).SubItems.Item(1).Text = lines(31)
            If lvEditor.Items.Item(13).Text = "" Then
                lvEditor.Items.Item(13).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(14).Text = lines(32)
            lvEditor.Items.Item(14).SubItems.Item(1).Text = lines(33)
            If lvEditor.Items.Item(14).Text = "" Then
                lvEditor.Items.Item(14).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(15).Text = lines(34)
            lvEditor.Items.Item(15).SubItems.Item(1).Text = lines(35)
            If lvEditor.Items.Item(15).Text = "" Then
                lvEditor.Items.Item(15).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(16).Text = lines(36)
            lvEditor.Items.Item(16).SubItems.Item(1).Text = lines(37)
            If lvEditor.Items.Item(16).Text = "" Then
                lvEditor.Items.Item(16).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(17).Text = lines(38)
            lvEditor.Items.Item(17).SubItems.Item(1).Text = lines(39)
            If lvEditor.Items.Item(17).Text = "" Then
                lvEditor.Items.Item(17).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(18).Text = lines(40)
            lvEditor.Items.Item(18).SubItems.Item(1).Text = lines(41)
            If lvEditor.Items.Item(18).Text = "" Then
                lvEditor.Items.Item(18).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(19).Text = lines(42)
            lvEditor.Items.Item(19).SubItems.Item(1).Text = lines(43)
            If lvEditor.Items.Item(19).Text = "" Then
                lvEditor.Items.Item(19).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(20).Text = lines(44)
            lvEditor.Items.Item(20).SubItems.Item(1).Text = lines(45)
            If lvEditor.Items.Item(20).Text = "" Then
                lvEditor.Items.Item(20).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(21).Text = lines(46)
            lvEditor.Items.Item(21).SubItems.Item(1).Text = lines(47)
            If lvEditor.Items.Item(21).Text = "" Then
                lvEditor.Items.Item(21).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(22).Text = lines(48)
            lvEditor.Items.Item(22).SubItems.Item(1).Text = lines(49)
            If lvEditor.Items.Item(22).Text = "" Then
                lvEditor.Items.Item(22).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(23).Text = lines(50)
            lvEditor.Items.Item(23).SubItems.Item(1).Text = lines(51)
            If lvEditor.Items.Item(23).Text = "" Then
                lvEditor.Items.Item(23).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(24).Text = lines(52)
            lvEditor.Items.Item(24).SubItems.Item(1).Text = lines(53)
            If lvEditor.Items.Item(24).Text = "" Then
                lvEditor.Items.Item(24).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(25).Text = lines(54)
            lvEditor.Items.Item(25).SubItems.Item(1).Text = lines(55)
            If lvEditor.Items.Item(25).Text = "" Then
                lvEditor.Items.Item(25).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(26).Text = lines(56)
            lvEditor.Items.Item(26).SubItems.Item(1).Text = lines(57)
            If lvEditor.Items.Item(26).Text = "" Then
                lvEditor.Items.Item(26).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(27).Text = lines(58)
            lvEditor.Items.Item(27).SubItems.Item(1).Text = lines(59)
            If lvEditor.Items.Item(27).Text = "" Then
                lvEditor.Items.Item(27).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(28).Text = lines(60)
            lvEditor.Items.Item(28).SubItems.Item(1).Text = lines(61)
            If lvEditor.Items.Item(28).Text = "" Then
                lvEditor.Items.Item(28).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(29).Text = lines(62)
            lvEditor.Items.Item(29).SubItems.Item(1).Text = lines(63)
            If lvEditor.Items.Item(29).Text = "" Then
                lvEditor.Items.Item(29).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(30).Text = lines(64)
            lvEditor.Items.Item(30).SubItems.Item(1).Text = lines(65)
            If lvEditor.Items.Item(30).Text = "" Then
                lvEditor.Items.Item(30).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(31).Text = lines(66)
            lvEditor.Items.Item(31).SubItems.Item(1).Text = lines(67)
            If lvEditor.Items.Item(31).Text = "" Then
                lvEditor.Items.Item(31).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(32).Text = lines(68)
            lvEditor.Items.Item(32).SubItems.Item(1).Text = lines(69)
            If lvEditor.Items.Item(32).Text = "" Then
                lvEditor.Items.Item(32).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(33).Text = lines(70)
            lvEditor.Items.Item(33).SubItems.Item(1).Text = lines(71)
            If lvEditor.Items.Item(33).Text = "" Then
                lvEditor.Items.Item(33).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(34).Text = lines(72)
            lvEditor.Items.Item(34).SubItems.Item(1).Text = lines(73)
            If lvEditor.Items.Item(34).Text = "" Then
                lvEditor.Items.Item(34).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(35).Text = lines(74)
            lvEditor.Items.Item(35).SubItems.Item(1).Text = lines(75)
            If lvEditor.Items.Item(35).Text = "" Then
                lvEditor.Items.Item(35).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(36).Text = lines(76)
            lvEditor.Items.Item(36).SubItems.Item(1).Text = lines(77)
            If lvEditor.Items.Item(36).Text = "" Then
                lvEditor.Items.Item(36).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(37).Text = lines(78)
            lvEditor.Items.Item(37).SubItems.Item(1).Text = lines(79)
            If lvEditor.Items.Item(37).Text = "" Then
                lvEditor.Items.Item(37).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(38).Text = lines(80)
            lvEditor.Items.Item(38).SubItems.Item(1).Text = lines(81)
            If lvEditor.Items.Item(38).Text = "" Then
                lvEditor.Items.Item(38).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(39).Text = lines(82)
            lvEditor.Items.Item(39).SubItems.Item(1).Text = lines(83)
            If lvEditor.Items.Item(39).Text = "" Then
                lvEditor.Items.Item(39).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(40).Text = lines(84)
            lvEditor.Items.Item(40).SubItems.Item(1).Text = lines(85)
            If lvEditor.Items.Item(40).Text = "" Then
                lvEditor.Items.Item(40).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(41).Text = lines(86)
            lvEditor.Items.Item(41).SubItems.Item(1).Text = lines(87)
            If lvEditor.Items.Item(41).Text = "" Then
                lvEditor.Items.Item(41).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(42).Text = lines(88)
            lvEditor.Items.Item(42).SubItems.Item(1).Text = lines(89)
            If lvEditor.Items.Item(42).Text = "" Then
                lvEditor.Items.Item(42).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(43).Text = lines(90)
            lvEditor.Items.Item(43).SubItems.Item(1).Text = lines(91)
            If lvEditor.Items.Item(43).Text = "" Then
                lvEditor.Items.Item(43).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(44).Text = lines(92)
            lvEditor.Items.Item(44).SubItems.Item(1).Text = lines(93)
            If lvEditor.Items.Item(44).Text = "" Then
                lvEditor.Items.Item(44).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(45).Text = lines(94)
            lvEditor.Items.Item(45).SubItems.Item(1).Text = lines(95)
            If lvEditor.Items.Item(45).Text = "" Then
                lvEditor.Items.Item(45).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(46).Text = lines(96)
            lvEditor.Items.Item(46).SubItems.Item(1).Text = lines(97)
            If lvEditor.Items.Item(46).Text = "" Then
                lvEditor.Items.Item(46).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(47).Text = lines(98)
            lvEditor.Items.Item(47).SubItems.Item(1).Text = lines(99)
            If lvEditor.Items.Item(47).Text = "" Then
                lvEditor.Items.Item(47).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(48).Text = lines(100)
            lvEditor.Items.Item(48).SubItems.Item(1).Text = lines(101)
            If lvEditor.Items.Item(48).Text = "" Then
                lvEditor.Items.Item(48).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(49).Text = lines(102)
            lvEditor.Items.Item(49).SubItems.Item(1).Text = lines(103)
            If lvEditor.Items.Item(49).Text = "" Then
                lvEditor.Items.Item(49).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(50).Text = lines(104)
            lvEditor.Items.Item(50).SubItems.Item(1).Text = lines(105)
            If lvEditor.Items.Item(50).Text = "" Then
                lvEditor.Items.Item(50).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(51).Text = lines(106)
            lvEditor.Items.Item(51).SubItems.Item(1).Text = lines(107)
            If lvEditor.Items.Item(51).Text = "" Then
                lvEditor.Items.Item(51).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(52).Text = lines(108)
            lvEditor.Items.Item(52).SubItems.Item(1).Text = lines(109)
            If lvEditor.Items.Item(52).Text = "" Then
                lvEditor.Items.Item(52).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(53).Text = lines(110)
            lvEditor.Items.Item(53).SubItems.Item(1).Text = lines(111)
            If lvEditor.Items.Item(53).Text = "" Then
                lvEditor.Items.Item(53).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(54).Text = lines(112)
            lvEditor.Items.Item(54).SubItems.Item(1).Text = lines(113)
            If lvEditor.Items.Item(54).Text = "" Then
                lvEditor.Items.Item(54).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(55).Text = lines(114)
            lvEditor.Items.Item(55).SubItems.Item(1).Text = lines(115)
            If lvEditor.Items.Item(55).Text = "" Then
                lvEditor.Items.Item(55).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(56).Text = lines(116)
            lvEditor.Items.Item(56).SubItems.Item(1).Text = lines(117)
            If lvEditor.Items.Item(56).Text = "" Then
                lvEditor.Items.Item(56).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(57).Text = lines(118)
            lvEditor.Items.Item(57).SubItems.Item(1).Text = lines(119)
            If lvEditor.Items.Item(57).Text = "" Then
                lvEditor.Items.Item(57).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(58).Text = lines(120)
            lvEditor.Items.Item(58).SubItems.Item(1).Text = lines(121)
            If lvEditor.Items.Item(58).Text = "" Then
                lvEditor.Items.Item(58).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(59).Text = lines(122)
            lvEditor.Items.Item(59).SubItems.Item(1).Text = lines(123)
            If lvEditor.Items.Item(59).Text = "" Then
                lvEditor.Items.Item(59).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(60).Text = lines(124)
            lvEditor.Items.Item(60).SubItems.Item(1).Text = lines(125)
            If lvEditor.Items.Item(60).Text = "" Then
                lvEditor.Items.Item(60).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(61).Text = lines(126)
            lvEditor.Items.Item(61).SubItems.Item(1).Text = lines(127)
            If lvEditor.Items.Item(61).Text = "" Then
                lvEditor.Items.Item(61).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(62).Text = lines(128)
            lvEditor.Items.Item(62).SubItems.Item(1).Text = lines(129)
            If lvEditor.Items.Item(62).Text = "" Then
                lvEditor.Items.Item(62).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(63).Text = lines(130)
            lvEditor.Items.Item(63).SubItems.Item(1).Text = lines(131)
            If lvEditor.Items.Item(63).Text = "" Then
                lvEditor.Items.Item(63).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(64).Text = lines(132)
            lvEditor.Items.Item(64).SubItems.Item(1).Text = lines(133)
            If lvEditor.Items.Item(64).Text = "" Then
                lvEditor.Items.Item(64).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(65).Text = lines(134)
            lvEditor.Items.Item(65).SubItems.Item(1).Text = lines(135)
            If lvEditor.Items.Item(65).Text = "" Then
                lvEditor.Items.Item(65).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(66).Text = lines(136)
            lvEditor.Items.Item(66).SubItems.Item(1).Text = lines(137)
            If lvEditor.Items.Item(66).Text = "" Then
                lvEditor.Items.Item(66).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(67).Text = lines(138)
            lvEditor.Items.Item(67).SubItems.Item(1).Text = lines(139)
            If lvEditor.Items.Item(67).Text = "" Then
                lvEditor.Items.Item(67).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(68).Text = lines(140)
            lvEditor.Items.Item(68).SubItems.Item(1).Text = lines(141)
            If lvEditor.Items.Item(68).Text = "" Then
                lvEditor.Items.Item(68).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(69).Text = lines(142)
            lvEditor.Items.Item(69).SubItems.Item(1).Text = lines(143)
            If lvEditor.Items.Item(69).Text = "" Then
                lvEditor.Items.Item(69).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(70).Text = lines(144)
            lvEditor.Items.Item(70).SubItems.Item(1).Text = lines(145)
            If lvEditor.Items.Item(70).Text = "" Then
                lvEditor.Items.Item(70).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(71).Text = lines(146)
            lvEditor.Items.Item(71).SubItems.Item(1).Text = lines(147)
            If lvEditor.Items.Item(71).Text = "" Then
                lvEditor.Items.Item(71).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(72).Text = lines(148)
            lvEditor.Items.Item(72).SubItems.Item(1).Text = lines(149)
            If lvEditor.Items.Item(72).Text = "" Then
                lvEditor.Items.Item(72).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(73).Text = lines(150)
            lvEditor.Items.Item(73).SubItems.Item(1).Text = lines(151)
            If lvEditor.Items.Item(73).Text = "" Then
                lvEditor.Items.Item(73).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(74).Text = lines(152)
            lvEditor.Items.Item(74).SubItems.Item(1).Text = lines(153)
            If lvEditor.Items.Item(74).Text = "" Then
                lvEditor.Items.Item(74).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(75).Text = lines(154)
            lvEditor.Items.Item(75).SubItems.Item(1).Text = lines(155)
            If lvEditor.Items.Item(75).Text = "" Then
                lvEditor.Items.Item(75).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(76).Text = lines(156)
            lvEditor.Items.Item(76).SubItems.Item(1).Text = lines(157)
            If lvEditor.Items.Item(76).Text = "" Then
                lvEditor.Items.Item(76).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(77).Text = lines(158)
            lvEditor.Items.Item(77).SubItems.Item(1).Text = lines(159)
            If lvEditor.Items.Item(77).Text = "" Then
                lvEditor.Items.Item(77).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(78).Text = lines(160)
            lvEditor.Items.Item(78).SubItems.Item(1).Text = lines(161)
            If lvEditor.Items.Item(78).Text = "" Then
                lvEditor.Items.Item(78).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(79).Text = lines(162)
            lvEditor.Items.Item(79).SubItems.Item(1).Text = lines(163)
            If lvEditor.Items.Item(79).Text = "" Then
                lvEditor.Items.Item(79).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(80).Text = lines(164)
            lvEditor.Items.Item(80).SubItems.Item(1).Text = lines(165)
            If lvEditor.Items.Item(80).Text = "" Then
                lvEditor.Items.Item(80).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(81).Text = lines(166)
            lvEditor.Items.Item(81).SubItems.Item(1).Text = lines(167)
            If lvEditor.Items.Item(81).Text = "" Then
                lvEditor.Items.Item(81).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(82).Text = lines(168)
            lvEditor.Items.Item(82).SubItems.Item(1).Text = lines(169)
            If lvEditor.Items.Item(82).Text = "" Then
                lvEditor.Items.Item(82).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(83).Text = lines(170)
            lvEditor.Items.Item(83).SubItems.Item(1).Text = lines(171)
            If lvEditor.Items.Item(83).Text = "" Then
                lvEditor.Items.Item(83).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(84).Text = lines(172)
            lvEditor.Items.Item(84).SubItems.Item(1).Text = lines(173)
            If lvEditor.Items.Item(84).Text = "" Then
                lvEditor.Items.Item(84).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(85).Text = lines(174)
            lvEditor.Items.Item(85).SubItems.Item(1).Text = lines(175)
            If lvEditor.Items.Item(85).Text = "" Then
                lvEditor.Items.Item(85).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(86).Text = lines(176)
            lvEditor.Items.Item(86).SubItems.Item(1).Text = lines(177)
            If lvEditor.Items.Item(86).Text = "" Then
                lvEditor.Items.Item(86).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(87).Text = lines(178)
            lvEditor.Items.Item(87).SubItems.Item(1).Text = lines(179)
            If lvEditor.Items.Item(87).Text = "" Then
                lvEditor.Items.Item(87).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(88).Text = lines(180)
            lvEditor.Items.Item(88).SubItems.Item(1).Text = lines(181)
            If lvEditor.Items.Item(88).Text = "" Then
                lvEditor.Items.Item(88).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(89).Text = lines(182)
            lvEditor.Items.Item(89).SubItems.Item(1).Text = lines(183)
            If lvEditor.Items.Item(89).Text = "" Then
                lvEditor.Items.Item(89).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(90).Text = lines(184)
            lvEditor.Items.Item(90).SubItems.Item(1).Text = lines(185)
            If lvEditor.Items.Item(90).Text = "" Then
                lvEditor.Items.Item(90).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(91).Text = lines(186)
            lvEditor.Items.Item(91).SubItems.Item(1).Text = lines(187)
            If lvEditor.Items.Item(91).Text = "" Then
                lvEditor.Items.Item(91).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(92).Text = lines(188)
            lvEditor.Items.Item(92).SubItems.Item(1).Text = lines(189)
            If lvEditor.Items.Item(92).Text = "" Then
                lvEditor.Items.Item(92).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(93).Text = lines(190)
            lvEditor.Items.Item(93).SubItems.Item(1).Text = lines(191)
            If lvEditor.Items.Item(93).Text = "" Then
                lvEditor.Items.Item(93).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(94).Text = lines(192)
            lvEditor.Items.Item(94).SubItems.Item(1).Text = lines(193)
            If lvEditor.Items.Item(94).Text = "" Then
                lvEditor.Items.Item(94).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(95).Text = lines(194)
            lvEditor.Items.Item(95).SubItems.Item(1).Text = lines(195)
            If lvEditor.Items.Item(95).Text = "" Then
                lvEditor.Items.Item(95).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(96).Text = lines(196)
            lvEditor.Items.Item(96).SubItems.Item(1).Text = lines(197)
            If lvEditor.Items.Item(96).Text = "" Then
                lvEditor.Items.Item(96).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(97).Text = lines(198)
            lvEditor.Items.Item(97).SubItems.Item(1).Text = lines(199)
            If lvEditor.Items.Item(97).Text = "" Then
                lvEditor.Items.Item(97).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(98).Text = lines(200)
            lvEditor.Items.Item(98).SubItems.Item(1).Text = lines(201)
            If lvEditor.Items.Item(98).Text = "" Then
                lvEditor.Items.Item(98).Remove()
                Return
            End If
            itemLoad()
            lvEditor.Items.Item(99).Text = lines(202)
            lvEditor.Items.Item(99).SubItems.Item(1).Text = lines(203)
            ' A blank item 99 leaves 99 rows. Otherwise control falls out of the Try with 100 rows
            ' and no further line is examined.
            If lvEditor.Items.Item(99).Text = "" Then
                lvEditor.Items.Item(99).Remove()
                Return
            End If
        Catch ex As Exception
            ' A file shorter than 205 lines ends loading here. Any other error replaces the message.
            If Not TypeOf ex Is IndexOutOfRangeException Then ssInfoMessage.Text = "Тест не загружен: " & ex.Message
        End Try


    End Sub


    ''' <summary>
    ''' Counts every row in the list, including any beyond the 100 that sRecord writes.
    ''' </summary>
    Private Sub TimerQCount_Tick(sender As Object, e As EventArgs) Handles TimerQCount.Tick
        ' The label is rebuilt from the current count on every tick, whether or not the count has
        ' changed.
        ssQuestN.Text = "Вопросов: " & lvEditor.Items.Count.ToString
   End Sub
End Class
