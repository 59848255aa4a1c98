''' <summary>
''' Grades the first page of up to eight typed answers, then reuses the same eight text boxes and
''' group boxes on the shared Testing form for questions 9 to 16. For each question that exists
''' (CountQBT at least its number), the stored key and the typed text are normalized the same way,
''' and a miss adds one to Testing.Errors. Then the stage caption is chosen from CountQBT, and the
''' page is refilled from B9q–B16q and Q9–Q16. Every value lives on Testing, so those fields must be
''' set before Quest1_8 runs.
''' </summary>
Public Class Step1

    ''' <summary>
    ''' Each call adds to Errors, so calling it twice for the same page counts every wrong answer
    ''' twice. The key normalization writes back into A1–A8, but repeating it leaves them unchanged.
    ''' </summary>
    Sub Quest1_8()

        'Crop spaces
        If Testing.CountQBT >= 1 Then
            'Quest 1:
            Testing.A1 = Testing.A1.ToUpper
            ' Trim strips only leading and trailing characters from this set, so inner punctuation
            ' stays: "-Нью-Йорк!" becomes "НЬЮ-ЙОРК".
            Testing.A1 = Testing.A1.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            ' Folding Ё into Е on both sides lets a key and an answer that differ only in that
            ' letter match.
            Testing.A1 = Testing.A1.Replace("ё", "е")
            Testing.A1 = Testing.A1.Replace("Ё", "Е")

            ' A1q is the working copy that gets normalized, while B1q keeps the text exactly as
            ' typed.
            Testing.A1q = Testing.txtA1.Text
            Testing.B1q = Testing.txtA1.Text
            Testing.A1q = Testing.A1q.ToUpper
            ' The typed answer gets the same upper-casing, trimming and Ё folding as the key, so
            ' the two compare on equal terms.
            Testing.A1q = Testing.A1q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A1q = Testing.A1q.Replace("ё", "е")
            Testing.A1q = Testing.A1q.Replace("Ё", "Е")

            ' The answer passes if it contains the key anywhere. For example, with key "МОСКВА"
            ' and the typed text "г. Москва!", normalization gives "Г. МОСКВА", InStr returns 4,
            ' and no error is added. An empty key always passes, because InStr returns 1 for an
            ' empty search string. An empty answer with a non-empty key gives 0 and counts as an
            ' error.
            If InStr(Testing.A1q, Testing.A1, CompareMethod.Text) <= 0 Then
                ' Only misses are counted here. Correct answers change nothing.
                Testing.Errors += 1
                End If

        End If

        'Quest 2:
        If Testing.CountQBT >= 2 Then
            ' Questions 2 to 8 repeat the steps of question 1 with their own numbered fields and
            ' text boxes, each guarded by CountQBT.
            Testing.A2 = Testing.A2.ToUpper
            Testing.A2 = Testing.A2.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A2 = Testing.A2.Replace("ё", "е")
            Testing.A2 = Testing.A2.Replace("Ё", "Е")

            Testing.A2q = Testing.txtA2.Text
            Testing.B2q = Testing.txtA2.Text
            Testing.A2q = Testing.A2q.ToUpper
            Testing.A2q = Testing.A2q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A2q = Testing.A2q.Replace("ё", "е")
            Testing.A2q = Testing.A2q.Replace("Ё", "Е")
            If InStr(Testing.A2q, Testing.A2, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If

        'Quest 3:
        If Testing.CountQBT >= 3 Then
            Testing.A3 = Testing.A3.ToUpper
            Testing.A3 = Testing.A3.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A3 = Testing.A3.Replace("ё", "е")
            Testing.A3 = Testing.A3.Replace("Ё", "Е")

            Testing.A3q = Testing.txtA3.Text
            Testing.B3q = Testing.txtA3.Text
            Testing.A3q = Testing.A3q.ToUpper
            Testing.A3q = Testing.A3q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A3q = Testing.A3q.Replace("ё", "е")
            Testing.A3q = Testing.A3q.Replace("Ё", "Е")
            If InStr(Testing.A3q, Testing.A3, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If

        'Quest 4:
        If Testing.CountQBT >= 4 Then
            Testing.A4 = Testing.A4.ToUpper
            Testing.A4 = Testing.A4.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A4 = Testing.A4.Replace("ё", "е")
            Testing.A4 = Testing.A4.Replace("Ё", "Е")

            Testing.A4q = Testing.txtA4.Text
            Testing.B4q = Testing.txtA4.Text
            Testing.A4q = Testing.A4q.ToUpper
            Testing.A4q = Testing.A4q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A4q = Testing.A4q.Replace("ё", "е")
            Testing.A4q = Testing.A4q.Replace("Ё", "Е")
            If InStr(Testing.A4q, Testing.A4, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If

        'Quest 5:
        If Testing.CountQBT >= 5 Then
            Testing.A5 = Testing.A5.ToUpper
            Testing.A5 = Testing.A5.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A5 = Testing.A5.Replace("ё", "е")
            Testing.A5 = Testing.A5.Replace("Ё", "Е")

            Testing.A5q = Testing.txtA5.Text
            Testing.B5q = Testing.txtA5.Text
            Testing.A5q = Testing.A5q.ToUpper
            Testing.A5q = Testing.A5q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A5q = Testing.A5q.Replace("ё", "е")
            Testing.A5q = Testing.A5q.Replace("Ё", "Е")
            If InStr(Testing.A5q, Testing.A5, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If

        'Quest 6:
        If Testing.CountQBT >= 6 Then
            Testing.A6 = Testing.A6.ToUpper
            Testing.A6 = Testing.A6.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A6 = Testing.A6.Replace("ё", "е")
            Testing.A6 = Testing.A6.Replace("Ё", "Е")

            Testing.A6q = Testing.txtA6.Text
            Testing.B6q = Testing.txtA6.Text
            Testing.A6q = Testing.A6q.ToUpper
            Testing.A6q = Testing.A6q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A6q = Testing.A6q.Replace("ё", "е")
            Testing.A6q = Testing.A6q.Replace("Ё", "Е")
            If InStr(Testing.A6q, Testing.A6, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If

        'Quest 7:
        If Testing.CountQBT >= 7 Then
            Testing.A7 = Testing.A7.ToUpper
            Testing.A7 = Testing.A7.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A7 = Testing.A7.Replace("ё", "е")
            Testing.A7 = Testing.A7.Replace("Ё", "Е")

            Testing.A7q = Testing.txtA7.Text
            Testing.B7q = Testing.txtA7.Text
            Testing.A7q = Testing.A7q.ToUpper
            Testing.A7q = Testing.A7q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A7q = Testing.A7q.Replace("ё", "е")
            Testing.A7q = Testing.A7q.Replace("Ё", "Е")
            If InStr(Testing.A7q, Testing.A7, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If

        'Quest 8:
        If Testing.CountQBT >= 8 Then
            Testing.A8 = Testing.A8.ToUpper
            Testing.A8 = Testing.A8.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A8 = Testing.A8.Replace("ё", "е")
            Testing.A8 = Testing.A8.Replace("Ё", "Е")

            Testing.A8q = Testing.txtA8.Text
            Testing.B8q = Testing.txtA8.Text
            Testing.A8q = Testing.A8q.ToUpper
            Testing.A8q = Testing.A8q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A8q = Testing.A8q.Replace("ё", "е")
            Testing.A8q = Testing.A8q.Replace("Ё", "Е")
            If InStr(Testing.A8q, Testing.A8, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If

        ' Each band of eight questions is one page, so the total number of stages is CountQBT
        ' divided by 8 and rounded up. For example, CountQBT = 20 falls in 17–24 and gives "Этап 2
        ' из 3".
        If Testing.CountQBT > 0 And Testing.CountQBT <= 8 Then

            ' With eight questions or fewer there is no second stage, so the caption reads "Тест
            ' завершен" while the page is still refilled below.
            Testing.gbSteps.Text = "Тест завершен"

        ElseIf Testing.CountQBT > 8 And Testing.CountQBT <= 16 Then

            Testing.gbSteps.Text = "Этап 2 из 2"

        ElseIf Testing.CountQBT > 16 And Testing.CountQBT <= 24 Then

            Testing.gbSteps.Text = "Этап 2 из 3"

        ElseIf Testing.CountQBT > 24 And Testing.CountQBT <= 32 Then

            Testing.gbSteps.Text = "Этап 2 из 4"

        ElseIf Testing.CountQBT > 32 And Testing.CountQBT <= 40 Then

            Testing.gbSteps.Text = "Этап 2 из 5"

        ElseIf Testing.CountQBT > 40 And Testing.CountQBT <= 48 Then

            Testing.gbSteps.Text = "Этап 2 из 6"

        ElseIf Testing.CountQBT > 48 And Testing.CountQBT <= 56 Then

            Testing.gbSteps.Text = "Этап 2 из 7"

        ElseIf Testing.CountQBT > 56 And Testing.CountQBT <= 64 Then

            Testing.gbSteps.Text = "Этап 2 из 8"

        ElseIf Testing.CountQBT > 64 And Testing.CountQBT <= 72 Then

            Testing.gbSteps.Text = "Этап 2 из 9"

        ElseIf Testing.CountQBT > 72 And Testing.CountQBT <= 80 Then

            Testing.gbSteps.Text = "Этап 2 из 10"

        ElseIf Testing.CountQBT > 80 And Testing.CountQBT <= 88 Then

            Testing.gbSteps.Text = "Этап 2 из 11"

        ElseIf Testing.CountQBT > 88 And Testing.CountQBT <= 96 Then

            Testing.gbSteps.Text = "Этап 2 из 12"

        ElseIf Testing.CountQBT > 96 And Testing.CountQBT <= 104 Then

            Testing.gbSteps.Text = "Этап 2 из 13"

        ElseIf Testing.CountQBT > 104 And Testing.CountQBT <= 112 Then

            ' If CountQBT is 0 or above 112, no branch matches and the caption keeps its old text.
            Testing.gbSteps.Text = "Этап 2 из 14"

        End If

        ' The refill below runs after EraseTxt, so the B9q–B16q values overwrite whatever EraseTxt
        ' leaves in the text boxes.
        Testing.EraseTxt()

        ' Each box is loaded with the saved raw text for its slot on the second page: box 1 holds
        ' question 9, through box 8 holding question 16.
        Testing.txtA1.Text = Testing.B9q
        Testing.txtA2.Text = Testing.B10q
        Testing.txtA3.Text = Testing.B11q
        Testing.txtA4.Text = Testing.B12q
        Testing.txtA5.Text = Testing.B13q
        Testing.txtA6.Text = Testing.B14q
        Testing.txtA7.Text = Testing.B15q
        Testing.txtA8.Text = Testing.B16q

        ' The same eight group boxes are renamed so they show question numbers 9 to 16.
        Testing.gbQ1.Text = "Вопрос №9"
        Testing.gbQ2.Text = "Вопрос №10"
        Testing.gbQ3.Text = "Вопрос №11"
        Testing.gbQ4.Text = "Вопрос №12"
        Testing.gbQ5.Text = "Вопрос №13"
        Testing.gbQ6.Text = "Вопрос №14"
        Testing.gbQ7.Text = "Вопрос №15"
        Testing.gbQ8.Text = "Вопрос №16"

        ' An empty question text disables its group box. Its label is left unchanged in that case.
        If Testing.Q9 <> "" Then
            Testing.lblQ1.Text = Testing.Q9
        Else
            ' Nothing in this method sets Enabled back to True, so a group box disabled here stays
            ' disabled.
            Testing.gbQ1.Enabled = False
        End If

        If Testing.Q10 <> "" Then
            Testing.lblQ2.Text = Testing.Q10
        Else
            Testing.gbQ2.Enabled = False
        End If

        If Testing.Q11 <> "" Then
            Testing.lblQ3.Text = Testing.Q11
        Else
            Testing.gbQ3.Enabled = False
        End If

        If Testing.Q12 <> "" Then
            Testing.lblQ4.Text = Testing.Q12
        Else
            Testing.gbQ4.Enabled = False
        End If

        If Testing.Q13 <> "" Then
            Testing.lblQ5.Text = Testing.Q13
        Else
            Testing.gbQ5.Enabled = False
        End If

        If Testing.Q14 <> "" Then
            Testing.lblQ6.Text = Testing.Q14
        Else
            Testing.gbQ6.Enabled = False
        End If

        If Testing.Q15 <> "" Then
            Testing.lblQ7.Text = Testing.Q15
        Else
            Testing.gbQ7.Enabled = False
        End If

        If Testing.Q16 <> "" Then
            Testing.lblQ8.Text = Testing.Q16
        Else
            ' The last slot follows the same rule: an empty Q16 disables gbQ8, so no answer can be
            ' typed for it.
            Testing.gbQ8.Enabled = False
        End If

    End Sub

End Class
