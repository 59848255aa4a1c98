''' <summary>
''' Grades the ninth block of eight questions (65 to 72) and then moves the shared Testing form on
''' to questions 73 to 80. All state lives on Testing: the expected answers A65–A72, the eight
''' answer boxes txtA1–txtA8, the Errors tally and the question total CountQBT. Each expected answer
''' and the text typed in its box are normalized the same way, and each miss adds one to Errors.
''' Only after all eight boxes are read does the method relabel the stage and refill the same boxes
''' for the next questions, so the grading has to run before that refill.
''' </summary>
Public Class Step9
    ''' <summary>
    ''' Each of the eight blocks below repeats the same steps for one question and is skipped when
    ''' CountQBT shows the test has fewer questions. For example, with CountQBT = 68 only questions
    ''' 65 to 68 are graded, and boxes txtA5–txtA8 are ignored.
    ''' </summary>
    Sub Quest65_72()
        If Testing.CountQBT >= 65 Then
            ' Normalization uppercases the text, strips the listed spaces and marks from both ends
            ' only (inner ones stay), then folds Ё to Е, so "  москва!" becomes "МОСКВА". The
            ' stored expected answer is overwritten with this form, and running it again gives the
            ' same result.
            Testing.A65 = Testing.A65.ToUpper
            Testing.A65 = Testing.A65.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A65 = Testing.A65.Replace("ё", "е")
            Testing.A65 = Testing.A65.Replace("Ё", "Е")
            ' A65q takes the typed text for normalizing, while B65q keeps it exactly as entered.
            Testing.A65q = Testing.txtA1.Text
            Testing.B65q = Testing.txtA1.Text
            Testing.A65q = Testing.A65q.ToUpper
            Testing.A65q = Testing.A65q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A65q = Testing.A65q.Replace("ё", "е")
            Testing.A65q = Testing.A65q.Replace("Ё", "Е")
            ' InStr returns the 1-based position of the expected answer inside the typed one, or 0
            ' when it is absent, and CompareMethod.Text ignores case. Containment, not equality,
            ' counts as correct: "ГОРОД МОСКВА" contains "МОСКВА" and passes. An empty box against
            ' a non-empty answer gives 0 and an error, while an empty expected answer gives
            ' position 1 and never adds an error.
            If InStr(Testing.A65q, Testing.A65, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 66 Then
            ' The same steps as question 65, paired with the second answer box txtA2. Each later
            ' block shifts both the question number and the box by one.
            Testing.A66 = Testing.A66.ToUpper
            Testing.A66 = Testing.A66.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A66 = Testing.A66.Replace("ё", "е")
            Testing.A66 = Testing.A66.Replace("Ё", "Е")
            Testing.A66q = Testing.txtA2.Text
            Testing.B66q = Testing.txtA2.Text
            Testing.A66q = Testing.A66q.ToUpper
            Testing.A66q = Testing.A66q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A66q = Testing.A66q.Replace("ё", "е")
            Testing.A66q = Testing.A66q.Replace("Ё", "Е")
            If InStr(Testing.A66q, Testing.A66, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 67 Then
            Testing.A67 = Testing.A67.ToUpper
            Testing.A67 = Testing.A67.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A67 = Testing.A67.Replace("ё", "е")
            Testing.A67 = Testing.A67.Replace("Ё", "Е")
            Testing.A67q = Testing.txtA3.Text
            Testing.B67q = Testing.txtA3.Text
            Testing.A67q = Testing.A67q.ToUpper
            Testing.A67q = Testing.A67q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A67q = Testing.A67q.Replace("ё", "е")
            Testing.A67q = Testing.A67q.Replace("Ё", "Е")
            If InStr(Testing.A67q, Testing.A67, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 68 Then
            Testing.A68 = Testing.A68.ToUpper
            Testing.A68 = Testing.A68.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A68 = Testing.A68.Replace("ё", "е")
            Testing.A68 = Testing.A68.Replace("Ё", "Е")
            Testing.A68q = Testing.txtA4.Text
            Testing.B68q = Testing.txtA4.Text
            Testing.A68q = Testing.A68q.ToUpper
            Testing.A68q = Testing.A68q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A68q = Testing.A68q.Replace("ё", "е")
            Testing.A68q = Testing.A68q.Replace("Ё", "Е")
            If InStr(Testing.A68q, Testing.A68, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 69 Then
            Testing.A69 = Testing.A69.ToUpper
            Testing.A69 = Testing.A69.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A69 = Testing.A69.Replace("ё", "е")
            Testing.A69 = Testing.A69.Replace("Ё", "Е")
            Testing.A69q = Testing.txtA5.Text
            Testing.B69q = Testing.txtA5.Text
            Testing.A69q = Testing.A69q.ToUpper
            Testing.A69q = Testing.A69q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A69q = Testing.A69q.Replace("ё", "е")
            Testing.A69q = Testing.A69q.Replace("Ё", "Е")
            If InStr(Testing.A69q, Testing.A69, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 70 Then
            Testing.A70 = Testing.A70.ToUpper
            Testing.A70 = Testing.A70.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A70 = Testing.A70.Replace("ё", "е")
            Testing.A70 = Testing.A70.Replace("Ё", "Е")
            Testing.A70q = Testing.txtA6.Text
            Testing.B70q = Testing.txtA6.Text
            Testing.A70q = Testing.A70q.ToUpper
            Testing.A70q = Testing.A70q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A70q = Testing.A70q.Replace("ё", "е")
            Testing.A70q = Testing.A70q.Replace("Ё", "Е")
            If InStr(Testing.A70q, Testing.A70, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 71 Then
            Testing.A71 = Testing.A71.ToUpper
            Testing.A71 = Testing.A71.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A71 = Testing.A71.Replace("ё", "е")
            Testing.A71 = Testing.A71.Replace("Ё", "Е")
            Testing.A71q = Testing.txtA7.Text
            Testing.B71q = Testing.txtA7.Text
            Testing.A71q = Testing.A71q.ToUpper
            Testing.A71q = Testing.A71q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A71q = Testing.A71q.Replace("ё", "е")
            Testing.A71q = Testing.A71q.Replace("Ё", "Е")
            If InStr(Testing.A71q, Testing.A71, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If
        ' The last graded question of this block. Its box txtA8 is the final one read before the
        ' boxes are reset below.
        If Testing.CountQBT >= 72 Then
            Testing.A72 = Testing.A72.ToUpper
            Testing.A72 = Testing.A72.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A72 = Testing.A72.Replace("ё", "е")
            Testing.A72 = Testing.A72.Replace("Ё", "Е")
            Testing.A72q = Testing.txtA8.Text
            Testing.B72q = Testing.txtA8.Text
            Testing.A72q = Testing.A72q.ToUpper
            Testing.A72q = Testing.A72q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A72q = Testing.A72q.Replace("ё", "е")
            Testing.A72q = Testing.A72q.Replace("Ё", "Е")
            If InStr(Testing.A72q, Testing.A72, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If
        ' The total stage count is CountQBT divided by 8, rounded up. The first number stays 10
        ' because questions 73–80 come next. For example, CountQBT = 90 falls in 89–96 and shows
        ' "Этап 10 из 12". A count of 72 or less, or above 112, leaves the caption unchanged.
        If Testing.CountQBT > 72 And Testing.CountQBT <= 80 Then
            Testing.gbSteps.Text = "Этап 10 из 10"
        ElseIf Testing.CountQBT > 80 And Testing.CountQBT <= 88 Then
            Testing.gbSteps.Text = "Этап 10 из 11"
        ElseIf Testing.CountQBT > 88 And Testing.CountQBT <= 96 Then
            Testing.gbSteps.Text = "Этап 10 из 12"
        ElseIf Testing.CountQBT > 96 And Testing.CountQBT <= 104 Then
            Testing.gbSteps.Text = "Этап 10 из 13"
        ElseIf Testing.CountQBT > 104 And Testing.CountQBT <= 112 Then
            Testing.gbSteps.Text = "Этап 10 из 14"
        End If
        ' This must come after every box has been graded above, because the boxes are then filled
        ' with the stored B73q–B80q texts for the questions about to be shown.
        Testing.EraseTxt()
        Testing.txtA1.Text = Testing.B73q
        Testing.txtA2.Text = Testing.B74q
        Testing.txtA3.Text = Testing.B75q
        Testing.txtA4.Text = Testing.B76q
        Testing.txtA5.Text = Testing.B77q
        Testing.txtA6.Text = Testing.B78q
        Testing.txtA7.Text = Testing.B79q
        Testing.txtA8.Text = Testing.B80q
        ' The group captions renumber the eight slots for questions 73 to 80.
        Testing.gbQ1.Text = "Вопрос №73"
        Testing.gbQ2.Text = "Вопрос №74"
        Testing.gbQ3.Text = "Вопрос №75"
        Testing.gbQ4.Text = "Вопрос №76"
        Testing.gbQ5.Text = "Вопрос №77"
        Testing.gbQ6.Text = "Вопрос №78"
        Testing.gbQ7.Text = "Вопрос №79"
        Testing.gbQ8.Text = "Вопрос №80"

        ' A question with empty text has its group disabled instead of shown, and its label keeps
        ' whatever text it had. This method never sets Enabled back to True.
        If Testing.Q73 <> "" Then
            Testing.lblQ1.Text = Testing.Q73
        Else
            Testing.gbQ1.Enabled = False
        End If
        If Testing.Q74 <> "" Then
            Testing.lblQ2.Text = Testing.Q74
        Else
            Testing.gbQ2.Enabled = False
        End If
        If Testing.Q75 <> "" Then
            Testing.lblQ3.Text = Testing.Q75
        Else
            Testing.gbQ3.Enabled = False
        End If
        If Testing.Q76 <> "" Then
            Testing.lblQ4.Text = Testing.Q76
        Else
            Testing.gbQ4.Enabled = False
        End If
        If Testing.Q77 <> "" Then
            Testing.lblQ5.Text = Testing.Q77
        Else
            Testing.gbQ5.Enabled = False
        End If
        If Testing.Q78 <> "" Then
            Testing.lblQ6.Text = Testing.Q78
        Else
            Testing.gbQ6.Enabled = False
        End If
        If Testing.Q79 <> "" Then
            Testing.lblQ7.Text = Testing.Q79
        Else
            Testing.gbQ7.Enabled = False
        End If
        If Testing.Q80 <> "" Then
            Testing.lblQ8.Text = Testing.Q80
        Else
            Testing.gbQ8.Enabled = False
        End If
    End Sub

End Class
