''' <summary>
''' Grades the answers to questions 57 to 64, then moves the shared Testing form on to questions 65
''' to 72. For each question number that CountQBT reaches, the expected answer and the text typed in
''' the matching box txtA1 to txtA8 are normalised the same way, and Errors grows by one when the
''' typed text does not contain the expected answer. Grading must run before EraseTxt, because it
''' reads the boxes that EraseTxt then refills. After that the stage caption is set and the boxes
''' are loaded with the saved B65q to B72q text. The group headings and question labels are set
''' next, and any group whose question text is empty is disabled.
''' </summary>
Public Class Step8
    Sub Quest57_64()
        ' Each block runs only when the test has at least this many questions, so slots past
        ' CountQBT are neither normalised nor graded.
        If Testing.CountQBT >= 57 Then
            ' The expected answer is overwritten with its normalised form: upper case, the listed
            ' space and punctuation characters trimmed from both ends only, and ё replaced by е.
            ' Each step gives the same result if repeated, so normalising an already normalised
            ' value changes nothing.
            Testing.A57 = Testing.A57.ToUpper
            Testing.A57 = Testing.A57.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A57 = Testing.A57.Replace("ё", "е")
            Testing.A57 = Testing.A57.Replace("Ё", "Е")
            Testing.A57q = Testing.txtA1.Text
            ' B57q keeps the raw typed text and is not normalised. Only A57q goes through the same
            ' steps as the expected answer.
            Testing.B57q = Testing.txtA1.Text
            Testing.A57q = Testing.A57q.ToUpper
            Testing.A57q = Testing.A57q.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A57q = Testing.A57q.Replace("ё", "е")
            Testing.A57q = Testing.A57q.Replace("Ё", "Е")
            ' InStr returns the 1-based position of the expected answer inside the typed text, or
            ' 0 when it is absent, so extra words around a correct answer still pass. For example,
            ' expected "Москва" and typed "город Москва." become "ГОРОД МОСКВА" and "МОСКВА", and
            ' InStr finds the match at position 7. An empty expected answer makes InStr return 1,
            ' so that question can never add an error.
            If InStr(Testing.A57q, Testing.A57, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If
        If Testing.CountQBT >= 58 Then
            Testing.A58 = Testing.A58.ToUpper
            Testing.A58 = Testing.A58.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A58 = Testing.A58.Replace("ё", "е")
            Testing.A58 = Testing.A58.Replace("Ё", "Е")
            Testing.A58q = Testing.txtA2.Text
            Testing.B58q = Testing.txtA2.Text
            Testing.A58q = Testing.A58q.ToUpper
            Testing.A58q = Testing.A58q.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A58q = Testing.A58q.Replace("ё", "е")
            Testing.A58q = Testing.A58q.Replace("Ё", "Е")
            If InStr(Testing.A58q, Testing.A58, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If
        If Testing.CountQBT >= 59 Then
            Testing.A59 = Testing.A59.ToUpper
            Testing.A59 = Testing.A59.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A59 = Testing.A59.Replace("ё", "е")
            Testing.A59 = Testing.A59.Replace("Ё", "Е")
            Testing.A59q = Testing.txtA3.Text
            Testing.B59q = Testing.txtA3.Text
            Testing.A59q = Testing.A59q.ToUpper
            Testing.A59q = Testing.A59q.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A59q = Testing.A59q.Replace("ё", "е")
            Testing.A59q = Testing.A59q.Replace("Ё", "Е")
            If InStr(Testing.A59q, Testing.A59, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If
        If Testing.CountQBT >= 60 Then
            Testing.A60 = Testing.A60.ToUpper
            Testing.A60 = Testing.A60.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A60 = Testing.A60.Replace("ё", "е")
            Testing.A60 = Testing.A60.Replace("Ё", "Е")
            Testing.A60q = Testing.txtA4.Text
            Testing.B60q = Testing.txtA4.Text
            Testing.A60q = Testing.A60q.ToUpper
            Testing.A60q = Testing.A60q.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A60q = Testing.A60q.Replace("ё", "е")
            Testing.A60q = Testing.A60q.Replace("Ё", "Е")
            If InStr(Testing.A60q, Testing.A60, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If
        If Testing.CountQBT >= 61 Then
            Testing.A61 = Testing.A61.ToUpper
            Testing.A61 = Testing.A61.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A61 = Testing.A61.Replace("ё", "е")
            Testing.A61 = Testing.A61.Replace("Ё", "Е")
            Testing.A61q = Testing.txtA5.Text
            Testing.B61q = Testing.txtA5.Text
            Testing.A61q = Testing.A61q.ToUpper
            Testing.A61q = Testing.A61q.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A61q = Testing.A61q.Replace("ё", "е")
            Testing.A61q = Testing.A61q.Replace("Ё", "Е")
            If InStr(Testing.A61q, Testing.A61, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If
        If Testing.CountQBT >= 62 Then
            Testing.A62 = Testing.A62.ToUpper
            Testing.A62 = Testing.A62.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A62 = Testing.A62.Replace("ё", "е")
            Testing.A62 = Testing.A62.Replace("Ё", "Е")
            Testing.A62q = Testing.txtA6.Text
            Testing.B62q = Testing.txtA6.Text
            Testing.A62q = Testing.A62q.ToUpper
            Testing.A62q = Testing.A62q.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A62q = Testing.A62q.Replace("ё", "е")
            Testing.A62q = Testing.A62q.Replace("Ё", "Е")
            If InStr(Testing.A62q, Testing.A62, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If
        If Testing.CountQBT >= 63 Then
            Testing.A63 = Testing.A63.ToUpper
            Testing.A63 = Testing.A63.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A63 = Testing.A63.Replace("ё", "е")
            Testing.A63 = Testing.A63.Replace("Ё", "Е")
            Testing.A63q = Testing.txtA7.Text
            Testing.B63q = Testing.txtA7.Text
            Testing.A63q = Testing.A63q.ToUpper
            Testing.A63q = Testing.A63q.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A63q = Testing.A63q.Replace("ё", "е")
            Testing.A63q = Testing.A63q.Replace("Ё", "Е")
            If InStr(Testing.A63q, Testing.A63, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If
        If Testing.CountQBT >= 64 Then
            Testing.A64 = Testing.A64.ToUpper
            Testing.A64 = Testing.A64.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A64 = Testing.A64.Replace("ё", "е")
            Testing.A64 = Testing.A64.Replace("Ё", "Е")
            Testing.A64q = Testing.txtA8.Text
            Testing.B64q = Testing.txtA8.Text
            Testing.A64q = Testing.A64q.ToUpper
            Testing.A64q = Testing.A64q.Trim(" .,-!?%№():;^&*_+=/\<>[]{}$")
            Testing.A64q = Testing.A64q.Replace("ё", "е")
            Testing.A64q = Testing.A64q.Replace("Ё", "Е")
            If InStr(Testing.A64q, Testing.A64, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Sets the stage caption ("Stage 9 of N") from the question count, where every extra block
        ' of eight questions adds one stage. For example, CountQBT = 75 falls in 73 to 80 and
        ' shows "Этап 9 из 10". A count of 64 or less, or above 112, matches no branch and leaves
        ' the caption as it was.
        If Testing.CountQBT > 64 And Testing.CountQBT <= 72 Then
            Testing.gbSteps.Text = "Этап 9 из 9"
        ElseIf Testing.CountQBT > 72 And Testing.CountQBT <= 80 Then
            Testing.gbSteps.Text = "Этап 9 из 10"
        ElseIf Testing.CountQBT > 80 And Testing.CountQBT <= 88 Then
            Testing.gbSteps.Text = "Этап 9 из 11"
        ElseIf Testing.CountQBT > 88 And Testing.CountQBT <= 96 Then
            Testing.gbSteps.Text = "Этап 9 из 12"
        ElseIf Testing.CountQBT > 96 And Testing.CountQBT <= 104 Then
            Testing.gbSteps.Text = "Этап 9 из 13"
        ElseIf Testing.CountQBT > 104 And Testing.CountQBT <= 112 Then
            Testing.gbSteps.Text = "Этап 9 из 14"
        End If

        ' Runs only after all eight boxes have been read for grading above, because the boxes are
        ' refilled just below.
        Testing.EraseTxt()

        ' Puts back the raw text stored for questions 65 to 72, the same kind of copy that this
        ' method stores in B57q to B64q for the questions it has just graded.
        Testing.txtA1.Text = Testing.B65q
        Testing.txtA2.Text = Testing.B66q
        Testing.txtA3.Text = Testing.B67q
        Testing.txtA4.Text = Testing.B68q
        Testing.txtA5.Text = Testing.B69q
        Testing.txtA6.Text = Testing.B70q
        Testing.txtA7.Text = Testing.B71q
        Testing.txtA8.Text = Testing.B72q

        ' The group headings are renumbered for the next eight questions, 65 to 72. The boxes and
        ' labels themselves are reused from the earlier questions.
        Testing.gbQ1.Text = "Вопрос №65"
        Testing.gbQ2.Text = "Вопрос №66"
        Testing.gbQ3.Text = "Вопрос №67"
        Testing.gbQ4.Text = "Вопрос №68"
        Testing.gbQ5.Text = "Вопрос №69"
        Testing.gbQ6.Text = "Вопрос №70"
        Testing.gbQ7.Text = "Вопрос №71"
        Testing.gbQ8.Text = "Вопрос №72"


        ' A non-empty question text is shown in its label. An empty one disables the whole group
        ' and leaves that label unchanged. Nothing here sets Enabled back to True, so a group
        ' disabled in this step stays disabled unless other code re-enables it.
        If Testing.Q65 <> "" Then
            Testing.lblQ1.Text = Testing.Q65
        Else
            Testing.gbQ1.Enabled = False
        End If
        If Testing.Q66 <> "" Then
            Testing.lblQ2.Text = Testing.Q66
        Else
            Testing.gbQ2.Enabled = False
        End If
        If Testing.Q67 <> "" Then
            Testing.lblQ3.Text = Testing.Q67
        Else
            Testing.gbQ3.Enabled = False
        End If
        If Testing.Q68 <> "" Then
            Testing.lblQ4.Text = Testing.Q68
        Else
            Testing.gbQ4.Enabled = False
        End If
        If Testing.Q69 <> "" Then
            Testing.lblQ5.Text = Testing.Q69
        Else
            Testing.gbQ5.Enabled = False
        End If
        If Testing.Q70 <> "" Then
            Testing.lblQ6.Text = Testing.Q70
        Else
            Testing.gbQ6.Enabled = False
        End If
        If Testing.Q71 <> "" Then
            Testing.lblQ7.Text = Testing.Q71
        Else
            Testing.gbQ7.Enabled = False
        End If
        If Testing.Q72 <> "" Then
            Testing.lblQ8.Text = Testing.Q72
        Else
            Testing.gbQ8.Enabled = False
        End If

    End Sub
End Class
