''' <summary>
''' Grades the eight typed answers for questions 49–56 on the shared Testing form, then loads the
''' next page of questions (57–64) into the same controls. For each question number within the total
''' count, both the stored expected answer and the text in the matching box are upper-cased, trimmed
''' of edge punctuation and folded from Ё to Е. A missing match adds one to the shared error count.
''' The raw typed text is kept in a separate field so the page can be shown again. After grading,
''' the stage caption is set from the total count, the boxes are cleared and refilled with saved
''' answers for 57–64, and each question slot either shows its text or is disabled. Grading must run
''' before the boxes are cleared, because it reads them.
''' </summary>
Public Class Step7

    Sub Quest49_56()

        ' Each block is guarded by the total question count, so a test with 51 questions grades
        ' only 49–51 and leaves the fields for 52–56 untouched. Blocks run in ascending order and
        ' are independent, so one block's result never affects another.
        If Testing.CountQBT >= 49 Then
            Testing.A49 = Testing.A49.ToUpper
            ' Trim removes these characters only from the two ends, so "Москва!" becomes "МОСКВА"
            ' while "МОСК-ВА" keeps its inner hyphen. Because the result is written back into A49,
            ' the stored answer stays normalized, and running the normalization again gives the
            ' same value.
            Testing.A49 = Testing.A49.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A49 = Testing.A49.Replace("ё", "е")
            ' ToUpper has already turned any ё into Ё, so this replacement does the actual
            ' folding. The result is that an answer typed with Ё or Е compares equal to one stored
            ' with either letter.
            Testing.A49 = Testing.A49.Replace("Ё", "Е")
            Testing.A49q = Testing.txtA1.Text
            ' B49q keeps the untouched box text, while A49q receives the normalized copy used for
            ' grading. The untouched copy is what gets written back into the box when this page is
            ' shown again.
            Testing.B49q = Testing.txtA1.Text
            Testing.A49q = Testing.A49q.ToUpper
            Testing.A49q = Testing.A49q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A49q = Testing.A49q.Replace("ё", "е")
            Testing.A49q = Testing.A49q.Replace("Ё", "Е")
            ' InStr returns the 1-based position of the expected answer inside the typed text, or
            ' 0 when it is absent. Containment counts as correct, so for an expected "ПАРИЖ",
            ' typing "город Париж" gives a position of 7 and no error. If the normalized expected
            ' answer is empty, InStr returns 1, so any input passes.
            If InStr(Testing.A49q, Testing.A49, CompareMethod.Text) <= 0 Then
                ' Errors is shared across the steps and only ever increases here. Calling this
                ' method twice for the same page therefore counts each wrong answer twice.
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Questions 50–56 repeat the block above, each paired with its own box from txtA2 to txtA8
        ' in order.
        If Testing.CountQBT >= 50 Then
            Testing.A50 = Testing.A50.ToUpper
            Testing.A50 = Testing.A50.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A50 = Testing.A50.Replace("ё", "е")
            Testing.A50 = Testing.A50.Replace("Ё", "Е")
            Testing.A50q = Testing.txtA2.Text
            Testing.B50q = Testing.txtA2.Text
            Testing.A50q = Testing.A50q.ToUpper
            Testing.A50q = Testing.A50q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A50q = Testing.A50q.Replace("ё", "е")
            Testing.A50q = Testing.A50q.Replace("Ё", "Е")
            If InStr(Testing.A50q, Testing.A50, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 51 Then
            Testing.A51 = Testing.A51.ToUpper
            Testing.A51 = Testing.A51.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A51 = Testing.A51.Replace("ё", "е")
            Testing.A51 = Testing.A51.Replace("Ё", "Е")
            Testing.A51q = Testing.txtA3.Text
            Testing.B51q = Testing.txtA3.Text
            Testing.A51q = Testing.A51q.ToUpper
            Testing.A51q = Testing.A51q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A51q = Testing.A51q.Replace("ё", "е")
            Testing.A51q = Testing.A51q.Replace("Ё", "Е")
            If InStr(Testing.A51q, Testing.A51, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 52 Then
            Testing.A52 = Testing.A52.ToUpper
            Testing.A52 = Testing.A52.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A52 = Testing.A52.Replace("ё", "е")
            Testing.A52 = Testing.A52.Replace("Ё", "Е")
            Testing.A52q = Testing.txtA4.Text
            Testing.B52q = Testing.txtA4.Text
            Testing.A52q = Testing.A52q.ToUpper
            Testing.A52q = Testing.A52q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A52q = Testing.A52q.Replace("ё", "е")
            Testing.A52q = Testing.A52q.Replace("Ё", "Е")
            If InStr(Testing.A52q, Testing.A52, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 53 Then
            Testing.A53 = Testing.A53.ToUpper
            Testing.A53 = Testing.A53.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A53 = Testing.A53.Replace("ё", "е")
            Testing.A53 = Testing.A53.Replace("Ё", "Е")
            Testing.A53q = Testing.txtA5.Text
            Testing.B53q = Testing.txtA5.Text
            Testing.A53q = Testing.A53q.ToUpper
            Testing.A53q = Testing.A53q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A53q = Testing.A53q.Replace("ё", "е")
            Testing.A53q = Testing.A53q.Replace("Ё", "Е")
            If InStr(Testing.A53q, Testing.A53, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 54 Then
            Testing.A54 = Testing.A54.ToUpper
            Testing.A54 = Testing.A54.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A54 = Testing.A54.Replace("ё", "е")
            Testing.A54 = Testing.A54.Replace("Ё", "Е")
            Testing.A54q = Testing.txtA6.Text
            Testing.B54q = Testing.txtA6.Text
            Testing.A54q = Testing.A54q.ToUpper
            Testing.A54q = Testing.A54q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A54q = Testing.A54q.Replace("ё", "е")
            Testing.A54q = Testing.A54q.Replace("Ё", "Е")
            If InStr(Testing.A54q, Testing.A54, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 55 Then
            Testing.A55 = Testing.A55.ToUpper
            Testing.A55 = Testing.A55.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A55 = Testing.A55.Replace("ё", "е")
            Testing.A55 = Testing.A55.Replace("Ё", "Е")
            Testing.A55q = Testing.txtA7.Text
            Testing.B55q = Testing.txtA7.Text
            Testing.A55q = Testing.A55q.ToUpper
            Testing.A55q = Testing.A55q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A55q = Testing.A55q.Replace("ё", "е")
            Testing.A55q = Testing.A55q.Replace("Ё", "Е")
            If InStr(Testing.A55q, Testing.A55, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 56 Then
            Testing.A56 = Testing.A56.ToUpper
            Testing.A56 = Testing.A56.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A56 = Testing.A56.Replace("ё", "е")
            Testing.A56 = Testing.A56.Replace("Ё", "Е")
            Testing.A56q = Testing.txtA8.Text
            Testing.B56q = Testing.txtA8.Text
            Testing.A56q = Testing.A56q.ToUpper
            Testing.A56q = Testing.A56q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A56q = Testing.A56q.Replace("ё", "е")
            Testing.A56q = Testing.A56q.Replace("Ё", "Е")
            If InStr(Testing.A56q, Testing.A56, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Every 8 questions beyond 56 add one stage to the total shown. For example, CountQBT = 70
        ' satisfies > 64 and <= 72 and gives "Этап 8 из 9". A count of 56 or less, or above 112,
        ' leaves the caption as it was.
        If Testing.CountQBT > 56 And Testing.CountQBT <= 64 Then
            Testing.gbSteps.Text = "Этап 8 из 8"
        ElseIf Testing.CountQBT > 64 And Testing.CountQBT <= 72 Then
            Testing.gbSteps.Text = "Этап 8 из 9"
        ElseIf Testing.CountQBT > 72 And Testing.CountQBT <= 80 Then
            Testing.gbSteps.Text = "Этап 8 из 10"
        ElseIf Testing.CountQBT > 80 And Testing.CountQBT <= 88 Then
            Testing.gbSteps.Text = "Этап 8 из 11"
        ElseIf Testing.CountQBT > 88 And Testing.CountQBT <= 96 Then
            Testing.gbSteps.Text = "Этап 8 из 12"
        ElseIf Testing.CountQBT > 96 And Testing.CountQBT <= 104 Then
            Testing.gbSteps.Text = "Этап 8 из 13"
        ElseIf Testing.CountQBT > 104 And Testing.CountQBT <= 112 Then
            Testing.gbSteps.Text = "Этап 8 из 14"
        End If

        ' EraseTxt must come after grading, since grading reads txtA1–txtA8. The boxes are then
        ' refilled from B57q–B64q, so answers saved earlier for this page reappear when the user
        ' returns to it.
        Testing.EraseTxt()
        Testing.txtA1.Text = Testing.B57q
        Testing.txtA2.Text = Testing.B58q
        Testing.txtA3.Text = Testing.B59q
        Testing.txtA4.Text = Testing.B60q
        Testing.txtA5.Text = Testing.B61q
        Testing.txtA6.Text = Testing.B62q
        Testing.txtA7.Text = Testing.B63q
        Testing.txtA8.Text = Testing.B64q
        ' The same eight group boxes are reused for every page, so only their captions change to
        ' show the new question numbers.
        Testing.gbQ1.Text = "Вопрос №57"
        Testing.gbQ2.Text = "Вопрос №58"
        Testing.gbQ3.Text = "Вопрос №59"
        Testing.gbQ4.Text = "Вопрос №60"
        Testing.gbQ5.Text = "Вопрос №61"
        Testing.gbQ6.Text = "Вопрос №62"
        Testing.gbQ7.Text = "Вопрос №63"
        Testing.gbQ8.Text = "Вопрос №64"

        ' An empty question text marks a slot past the end of the test. That slot's group box is
        ' disabled instead of receiving a label, so the user cannot type into it.
        If Testing.Q57 <> "" Then
            Testing.lblQ1.Text = Testing.Q57
        Else
            Testing.gbQ1.Enabled = False
        End If
        If Testing.Q58 <> "" Then
            Testing.lblQ2.Text = Testing.Q58
        Else
            Testing.gbQ2.Enabled = False
        End If
        If Testing.Q59 <> "" Then
            Testing.lblQ3.Text = Testing.Q59
        Else
            Testing.gbQ3.Enabled = False
        End If
        If Testing.Q60 <> "" Then
            Testing.lblQ4.Text = Testing.Q60
        Else
            Testing.gbQ4.Enabled = False
        End If
        If Testing.Q61 <> "" Then
            Testing.lblQ5.Text = Testing.Q61
        Else
            Testing.gbQ5.Enabled = False
        End If
        If Testing.Q62 <> "" Then
            Testing.lblQ6.Text = Testing.Q62
        Else
            Testing.gbQ6.Enabled = False
        End If
        If Testing.Q63 <> "" Then
            Testing.lblQ7.Text = Testing.Q63
        Else
            Testing.gbQ7.Enabled = False
        End If
        ' Question 64 is the last slot on this page. The next page is loaded by the following step
        ' in the same way.
        If Testing.Q64 <> "" Then
            Testing.lblQ8.Text = Testing.Q64
        Else
            Testing.gbQ8.Enabled = False
        End If

    End Sub

End Class
