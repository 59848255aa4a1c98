''' <summary>
''' Scores one page of eight free-text answers and then loads the next page of eight questions onto
''' the shared Testing form, so it must run before the on-screen answers are replaced. For each of
''' questions 33 to 40 that the question count reaches, a stored Testing field and the matching text
''' box are put into the same form: upper case, trimmed of edge punctuation, Ё folded to Е. An entry
''' in which the stored string is not found counts as one more Testing.Errors. The method then
''' updates the stage caption, refills the eight boxes and captions for questions 41 to 48, and
''' disables any group whose question text is empty.
''' </summary>
Public Class Step5
    Sub Quest33_40()
        If Testing.CountQBT >= 33 Then
            Testing.A33 = Testing.A33.ToUpper
            ' Trim strips only leading and trailing characters from this set, so punctuation
            ' inside the string stays and must match exactly, for example the hyphen in a two-part
            ' word.
            Testing.A33 = Testing.A33.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            ' ToUpper has already turned ё into Ё, so the next line does the folding; both lines
            ' make ё, Ё and Е compare equal.
            Testing.A33 = Testing.A33.Replace("ё", "е")
            Testing.A33 = Testing.A33.Replace("Ё", "Е")
            ' A33q takes the typed text to be normalized, while B33q keeps the raw text as typed,
            ' which is the form the B fields are later written back into text boxes in.
            Testing.A33q = Testing.txtA1.Text
            Testing.B33q = Testing.txtA1.Text
            Testing.A33q = Testing.A33q.ToUpper
            Testing.A33q = Testing.A33q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A33q = Testing.A33q.Replace("ё", "е")
            Testing.A33q = Testing.A33q.Replace("Ё", "Е")
            ' InStr returns the 1-based position of A33 inside the typed text, or 0 when absent,
            ' and CompareMethod.Text also ignores case. So a containing answer passes. For a
            ' stored "МОСКВА" and typed "г. Москва!", ToUpper gives "Г. МОСКВА!" and Trim drops
            ' the "!" to leave "Г. МОСКВА". That contains "МОСКВА", so no error is added.
            If Not InStr(Testing.A33q, Testing.A33, CompareMethod.Text) > 0 Then
                ' Each entry adds at most one error per call. Calling this method twice for the
                ' same page would count its misses twice.
                Testing.Errors += 1
            End If
        End If

        ' The next seven blocks repeat the same steps for questions 34 to 40, using text boxes
        ' txtA2 to txtA8 in order. Each block runs only when CountQBT is at least its question
        ' number, so a 35-question test scores 33 to 35 here and leaves the rest untouched.
        If Testing.CountQBT >= 34 Then
            Testing.A34 = Testing.A34.ToUpper
            Testing.A34 = Testing.A34.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A34 = Testing.A34.Replace("ё", "е")
            Testing.A34 = Testing.A34.Replace("Ё", "Е")
            Testing.A34q = Testing.txtA2.Text
            Testing.B34q = Testing.txtA2.Text
            Testing.A34q = Testing.A34q.ToUpper
            Testing.A34q = Testing.A34q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A34q = Testing.A34q.Replace("ё", "е")
            Testing.A34q = Testing.A34q.Replace("Ё", "Е")
            If Not InStr(Testing.A34q, Testing.A34, CompareMethod.Text) > 0 Then
                Testing.Errors += 1
            End If
        End If

        If Testing.CountQBT >= 35 Then
            Testing.A35 = Testing.A35.ToUpper
            Testing.A35 = Testing.A35.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A35 = Testing.A35.Replace("ё", "е")
            Testing.A35 = Testing.A35.Replace("Ё", "Е")
            Testing.A35q = Testing.txtA3.Text
            Testing.B35q = Testing.txtA3.Text
            Testing.A35q = Testing.A35q.ToUpper
            Testing.A35q = Testing.A35q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A35q = Testing.A35q.Replace("ё", "е")
            Testing.A35q = Testing.A35q.Replace("Ё", "Е")
            If Not InStr(Testing.A35q, Testing.A35, CompareMethod.Text) > 0 Then
                Testing.Errors += 1
            End If
        End If

        If Testing.CountQBT >= 36 Then
            Testing.A36 = Testing.A36.ToUpper
            Testing.A36 = Testing.A36.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A36 = Testing.A36.Replace("ё", "е")
            Testing.A36 = Testing.A36.Replace("Ё", "Е")
            Testing.A36q = Testing.txtA4.Text
            Testing.B36q = Testing.txtA4.Text
            Testing.A36q = Testing.A36q.ToUpper
            Testing.A36q = Testing.A36q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A36q = Testing.A36q.Replace("ё", "е")
            Testing.A36q = Testing.A36q.Replace("Ё", "Е")
            If Not InStr(Testing.A36q, Testing.A36, CompareMethod.Text) > 0 Then
                Testing.Errors += 1
            End If
        End If

        If Testing.CountQBT >= 37 Then
            Testing.A37 = Testing.A37.ToUpper
            Testing.A37 = Testing.A37.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A37 = Testing.A37.Replace("ё", "е")
            Testing.A37 = Testing.A37.Replace("Ё", "Е")
            Testing.A37q = Testing.txtA5.Text
            Testing.B37q = Testing.txtA5.Text
            Testing.A37q = Testing.A37q.ToUpper
            Testing.A37q = Testing.A37q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A37q = Testing.A37q.Replace("ё", "е")
            Testing.A37q = Testing.A37q.Replace("Ё", "Е")
            If Not InStr(Testing.A37q, Testing.A37, CompareMethod.Text) > 0 Then
                Testing.Errors += 1
            End If
        End If

        If Testing.CountQBT >= 38 Then
            Testing.A38 = Testing.A38.ToUpper
            Testing.A38 = Testing.A38.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A38 = Testing.A38.Replace("ё", "е")
            Testing.A38 = Testing.A38.Replace("Ё", "Е")
            Testing.A38q = Testing.txtA6.Text
            Testing.B38q = Testing.txtA6.Text
            Testing.A38q = Testing.A38q.ToUpper
            Testing.A38q = Testing.A38q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A38q = Testing.A38q.Replace("ё", "е")
            Testing.A38q = Testing.A38q.Replace("Ё", "Е")
            If Not InStr(Testing.A38q, Testing.A38, CompareMethod.Text) > 0 Then
                Testing.Errors += 1
            End If
        End If

        If Testing.CountQBT >= 39 Then
            Testing.A39 = Testing.A39.ToUpper
            Testing.A39 = Testing.A39.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A39 = Testing.A39.Replace("ё", "е")
            Testing.A39 = Testing.A39.Replace("Ё", "Е")
            Testing.A39q = Testing.txtA7.Text
            Testing.B39q = Testing.txtA7.Text
            Testing.A39q = Testing.A39q.ToUpper
            Testing.A39q = Testing.A39q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A39q = Testing.A39q.Replace("ё", "е")
            Testing.A39q = Testing.A39q.Replace("Ё", "Е")
            If Not InStr(Testing.A39q, Testing.A39, CompareMethod.Text) > 0 Then
                Testing.Errors += 1
            End If
        End If

        If Testing.CountQBT >= 40 Then
            Testing.A40 = Testing.A40.ToUpper
            Testing.A40 = Testing.A40.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A40 = Testing.A40.Replace("ё", "е")
            Testing.A40 = Testing.A40.Replace("Ё", "Е")
            Testing.A40q = Testing.txtA8.Text
            Testing.B40q = Testing.txtA8.Text
            Testing.A40q = Testing.A40q.ToUpper
            Testing.A40q = Testing.A40q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A40q = Testing.A40q.Replace("ё", "е")
            Testing.A40q = Testing.A40q.Replace("Ё", "Е")
            If Not InStr(Testing.A40q, Testing.A40, CompareMethod.Text) > 0 Then
                Testing.Errors += 1
            End If
        End If

        ' Each stage holds eight questions, so the total in the caption is CountQBT divided by
        ' eight, rounded up. The caption reads "stage 6 of N". For example, CountQBT = 50 falls in
        ' the range 49 to 56, giving "Этап 6 из 7". With 40 or fewer questions, or more than 112,
        ' no branch matches and the caption keeps its previous text.
        If Testing.CountQBT > 40 And Testing.CountQBT <= 48 Then
            Testing.gbSteps.Text = "Этап 6 из 6"
        ElseIf Testing.CountQBT > 48 And Testing.CountQBT <= 56 Then
            Testing.gbSteps.Text = "Этап 6 из 7"
        ElseIf Testing.CountQBT > 56 And Testing.CountQBT <= 64 Then
            Testing.gbSteps.Text = "Этап 6 из 8"
        ElseIf Testing.CountQBT > 64 And Testing.CountQBT <= 72 Then
            Testing.gbSteps.Text = "Этап 6 из 9"
        ElseIf Testing.CountQBT > 72 And Testing.CountQBT <= 80 Then
            Testing.gbSteps.Text = "Этап 6 из 10"
        ElseIf Testing.CountQBT > 80 And Testing.CountQBT <= 88 Then
            Testing.gbSteps.Text = "Этап 6 из 11"
        ElseIf Testing.CountQBT > 88 And Testing.CountQBT <= 96 Then
            Testing.gbSteps.Text = "Этап 6 из 12"
        ElseIf Testing.CountQBT > 96 And Testing.CountQBT <= 104 Then
            Testing.gbSteps.Text = "Этап 6 из 13"
        ElseIf Testing.CountQBT > 104 And Testing.CountQBT <= 112 Then
            Testing.gbSteps.Text = "Этап 6 из 14"
        End If
        ' The answers for 33 to 40 have already been copied into the A and B fields above. From
        ' here on the text boxes are overwritten, so moving any scoring below this point would
        ' read the new page instead.
        Testing.EraseTxt()
        ' The boxes are filled from B41q to B48q, the raw-text fields for the next page. These
        ' follow the same pattern as B33q to B40q captured above, so any text held there reappears
        ' when the page is shown.
        Testing.txtA1.Text = Testing.B41q
        Testing.txtA2.Text = Testing.B42q
        Testing.txtA3.Text = Testing.B43q
        Testing.txtA4.Text = Testing.B44q
        Testing.txtA5.Text = Testing.B45q
        Testing.txtA6.Text = Testing.B46q
        Testing.txtA7.Text = Testing.B47q
        Testing.txtA8.Text = Testing.B48q
        ' The group captions are fixed to "Question №41" to "№48" whatever the count is. Groups
        ' beyond CountQBT are told apart only by the empty-question checks below.
        Testing.gbQ1.Text = "Вопрос №41"
        Testing.gbQ2.Text = "Вопрос №42"
        Testing.gbQ3.Text = "Вопрос №43"
        Testing.gbQ4.Text = "Вопрос №44"
        Testing.gbQ5.Text = "Вопрос №45"
        Testing.gbQ6.Text = "Вопрос №46"
        Testing.gbQ7.Text = "Вопрос №47"
        Testing.gbQ8.Text = "Вопрос №48"
        ' A non-empty question text goes into the group's label. An empty one disables the whole
        ' group so it cannot be answered, and the label is not set. Nothing in this method
        ' re-enables a group, so a disabled state persists until other code changes it.
        If Testing.Q41 <> "" Then
            Testing.lblQ1.Text = Testing.Q41
        Else
            Testing.gbQ1.Enabled = False
        End If
        If Testing.Q42 <> "" Then
            Testing.lblQ2.Text = Testing.Q42
        Else
            Testing.gbQ2.Enabled = False
        End If
        If Testing.Q43 <> "" Then
            Testing.lblQ3.Text = Testing.Q43
        Else
            Testing.gbQ3.Enabled = False
        End If
        If Testing.Q44 <> "" Then
            Testing.lblQ4.Text = Testing.Q44
        Else
            Testing.gbQ4.Enabled = False
        End If
        If Testing.Q45 <> "" Then
            Testing.lblQ5.Text = Testing.Q45
        Else
            Testing.gbQ5.Enabled = False
        End If
        If Testing.Q46 <> "" Then
            Testing.lblQ6.Text = Testing.Q46
        Else
            Testing.gbQ6.Enabled = False
        End If
        If Testing.Q47 <> "" Then
            Testing.lblQ7.Text = Testing.Q47
        Else
            Testing.gbQ7.Enabled = False
        End If
        If Testing.Q48 <> "" Then
            Testing.lblQ8.Text = Testing.Q48
        Else
            Testing.gbQ8.Enabled = False
        End If
    End Sub
End Class
