''' <summary>
''' Grades the answers typed for questions 17 to 24 of a test whose state is shared through Testing,
''' then loads questions 25 to 32 into the same eight answer boxes and group boxes. For each
''' question, the expected answer and the typed text go through the same normalization, and
''' Testing.Errors grows when the expected text is not found inside the typed text. The stage
''' caption is then picked from the total question count, and the boxes are refilled from B25q
''' through B32q. Questions with empty text get their group disabled. The method needs Testing's A,
''' Q and B fields filled beforehand and must run while txtA1 to txtA8 still hold the answers for 17
''' to 24.
''' </summary>
Public Class Step3
    ''' <summary>
    ''' Grading has to come before EraseTxt and the refill at the end, because all eight grading
    ''' blocks read txtA1 to txtA8 and those boxes are overwritten afterwards.
    ''' </summary>
    Sub Quest17_24()

        ' Each block checks the total question count, so a shorter test grades only what exists.
        ' For example, CountQBT = 20 grades 17 to 20 and skips 21 to 24, so unused boxes add no
        ' errors.
        If Testing.CountQBT >= 17 Then
            ' The expected answer is normalized in place in three steps: it is upper-cased, the
            ' listed characters are trimmed from both ends only (inner punctuation and spaces
            ' stay), and ё becomes е. For example, " Москва!" becomes "МОСКВА". Running the same
            ' steps again on the result changes nothing.
            Testing.A17 = Testing.A17.ToUpper
            Testing.A17 = Testing.A17.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A17 = Testing.A17.Replace("ё", "е")
            Testing.A17 = Testing.A17.Replace("Ё", "Е")

            ' A17q is the working copy that gets normalized exactly like A17. B17q keeps the text
            ' as typed, with no changes.
            Testing.A17q = Testing.txtA1.Text
            Testing.B17q = Testing.txtA1.Text
            Testing.A17q = Testing.A17q.ToUpper
            Testing.A17q = Testing.A17q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A17q = Testing.A17q.Replace("ё", "е")
            Testing.A17q = Testing.A17q.Replace("Ё", "Е")
            ' InStr returns the 1-based position of A17 inside A17q, or 0 if it is absent, and
            ' CompareMethod.Text makes the match case-insensitive. Containment is enough, so
            ' expected "МОСКВА" and typed "город москва." (normalized to "ГОРОД МОСКВА") give
            ' position 7 and no error. The empty Then branch means only a miss has an effect.
            If InStr(Testing.A17q, Testing.A17, CompareMethod.Text) > 0 Then
            Else
                ' Errors is only ever increased here and is never reset, so it adds up misses
                ' across calls.
                Testing.Errors += 1
            End If

        End If
        ' Blocks 18 to 24 repeat the same steps, with box txtA(n) graded against question 16+n. If
        ' one field or box is changed, the A, Aq, Bq and txtA names in that block must stay
        ' matched.
        If Testing.CountQBT >= 18 Then
            Testing.A18 = Testing.A18.ToUpper
            Testing.A18 = Testing.A18.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A18 = Testing.A18.Replace("ё", "е")
            Testing.A18 = Testing.A18.Replace("Ё", "Е")

            Testing.A18q = Testing.txtA2.Text
            Testing.B18q = Testing.txtA2.Text
            Testing.A18q = Testing.A18q.ToUpper
            Testing.A18q = Testing.A18q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A18q = Testing.A18q.Replace("ё", "е")
            Testing.A18q = Testing.A18q.Replace("Ё", "Е")
            If InStr(Testing.A18q, Testing.A18, CompareMethod.Text) > 0 Then
            Else
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 19 Then
            Testing.A19 = Testing.A19.ToUpper
            Testing.A19 = Testing.A19.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A19 = Testing.A19.Replace("ё", "е")
            Testing.A19 = Testing.A19.Replace("Ё", "Е")

            Testing.A19q = Testing.txtA3.Text
            Testing.B19q = Testing.txtA3.Text
            Testing.A19q = Testing.A19q.ToUpper
            Testing.A19q = Testing.A19q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A19q = Testing.A19q.Replace("ё", "е")
            Testing.A19q = Testing.A19q.Replace("Ё", "Е")
            If InStr(Testing.A19q, Testing.A19, CompareMethod.Text) > 0 Then
            Else
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 20 Then
            Testing.A20 = Testing.A20.ToUpper
            Testing.A20 = Testing.A20.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A20 = Testing.A20.Replace("ё", "е")
            Testing.A20 = Testing.A20.Replace("Ё", "Е")

            Testing.A20q = Testing.txtA4.Text
            Testing.B20q = Testing.txtA4.Text
            Testing.A20q = Testing.A20q.ToUpper
            Testing.A20q = Testing.A20q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A20q = Testing.A20q.Replace("ё", "е")
            Testing.A20q = Testing.A20q.Replace("Ё", "Е")
            If InStr(Testing.A20q, Testing.A20, CompareMethod.Text) > 0 Then
            Else
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 21 Then
            Testing.A21 = Testing.A21.ToUpper
            Testing.A21 = Testing.A21.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A21 = Testing.A21.Replace("ё", "е")
            Testing.A21 = Testing.A21.Replace("Ё", "Е")

            Testing.A21q = Testing.txtA5.Text
            Testing.B21q = Testing.txtA5.Text
            Testing.A21q = Testing.A21q.ToUpper
            Testing.A21q = Testing.A21q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A21q = Testing.A21q.Replace("ё", "е")
            Testing.A21q = Testing.A21q.Replace("Ё", "Е")
            If InStr(Testing.A21q, Testing.A21, CompareMethod.Text) > 0 Then
            Else
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 22 Then
            Testing.A22 = Testing.A22.ToUpper
            Testing.A22 = Testing.A22.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A22 = Testing.A22.Replace("ё", "е")
            Testing.A22 = Testing.A22.Replace("Ё", "Е")

            Testing.A22q = Testing.txtA6.Text
            Testing.B22q = Testing.txtA6.Text
            Testing.A22q = Testing.A22q.ToUpper
            Testing.A22q = Testing.A22q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A22q = Testing.A22q.Replace("ё", "е")
            Testing.A22q = Testing.A22q.Replace("Ё", "Е")
            If InStr(Testing.A22q, Testing.A22, CompareMethod.Text) > 0 Then
            Else
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 23 Then
            Testing.A23 = Testing.A23.ToUpper
            Testing.A23 = Testing.A23.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A23 = Testing.A23.Replace("ё", "е")
            Testing.A23 = Testing.A23.Replace("Ё", "Е")

            Testing.A23q = Testing.txtA7.Text
            Testing.B23q = Testing.txtA7.Text
            Testing.A23q = Testing.A23q.ToUpper
            Testing.A23q = Testing.A23q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A23q = Testing.A23q.Replace("ё", "е")
            Testing.A23q = Testing.A23q.Replace("Ё", "Е")
            If InStr(Testing.A23q, Testing.A23, CompareMethod.Text) > 0 Then
            Else
                Testing.Errors += 1
            End If
        End If
        If Testing.CountQBT >= 24 Then
            Testing.A24 = Testing.A24.ToUpper
            Testing.A24 = Testing.A24.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A24 = Testing.A24.Replace("ё", "е")
            Testing.A24 = Testing.A24.Replace("Ё", "Е")

            Testing.A24q = Testing.txtA8.Text
            Testing.B24q = Testing.txtA8.Text
            Testing.A24q = Testing.A24q.ToUpper
            Testing.A24q = Testing.A24q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A24q = Testing.A24q.Replace("ё", "е")
            Testing.A24q = Testing.A24q.Replace("Ё", "Е")
            If InStr(Testing.A24q, Testing.A24, CompareMethod.Text) > 0 Then
            Else
                Testing.Errors += 1
            End If
        End If
        ' The caption reads stage 4 out of the total number of stages, with eight questions per
        ' stage, so the total is CountQBT divided by 8 and rounded up. For example, CountQBT = 50
        ' falls in 48 < 50 ≤ 56 and gives "Этап 4 из 7". A count of 24 or less, or above 112,
        ' matches no branch and leaves the caption as it was.
        If Testing.CountQBT > 24 And Testing.CountQBT <= 32 Then
            Testing.gbSteps.Text = "Этап 4 из 4"
        ElseIf Testing.CountQBT > 32 And Testing.CountQBT <= 40 Then
            Testing.gbSteps.Text = "Этап 4 из 5"
        ElseIf Testing.CountQBT > 40 And Testing.CountQBT <= 48 Then
            Testing.gbSteps.Text = "Этап 4 из 6"
        ElseIf Testing.CountQBT > 48 And Testing.CountQBT <= 56 Then
            Testing.gbSteps.Text = "Этап 4 из 7"
        ElseIf Testing.CountQBT > 56 And Testing.CountQBT <= 64 Then
            Testing.gbSteps.Text = "Этап 4 из 8"
        ElseIf Testing.CountQBT > 64 And Testing.CountQBT <= 72 Then
            Testing.gbSteps.Text = "Этап 4 из 9"
        ElseIf Testing.CountQBT > 72 And Testing.CountQBT <= 80 Then
            Testing.gbSteps.Text = "Этап 4 из 10"
        ElseIf Testing.CountQBT > 80 And Testing.CountQBT <= 88 Then
            Testing.gbSteps.Text = "Этап 4 из 11"
        ElseIf Testing.CountQBT > 88 And Testing.CountQBT <= 96 Then
            Testing.gbSteps.Text = "Этап 4 из 12"
        ElseIf Testing.CountQBT > 96 And Testing.CountQBT <= 104 Then
            Testing.gbSteps.Text = "Этап 4 из 13"
        ElseIf Testing.CountQBT > 104 And Testing.CountQBT <= 112 Then
            Testing.gbSteps.Text = "Этап 4 из 14"
        End If

        ' EraseTxt is called only after every read of the answer boxes has finished. The
        ' assignments below then overwrite txtA1 to txtA8 with the next stage's text.
        Testing.EraseTxt()

        ' Box n is filled from field B(24+n)q, so txtA1 shows B25q and txtA8 shows B32q. These
        ' fields are the B-side copies that a grading block stores for its question, so they show
        ' whatever was put into them earlier for questions 25 to 32.
        Testing.txtA1.Text = Testing.B25q
        Testing.txtA2.Text = Testing.B26q
        Testing.txtA3.Text = Testing.B27q
        Testing.txtA4.Text = Testing.B28q
        Testing.txtA5.Text = Testing.B29q
        Testing.txtA6.Text = Testing.B30q
        Testing.txtA7.Text = Testing.B31q
        Testing.txtA8.Text = Testing.B32q
        ' The group captions are renumbered the same way, with gbQ(n) showing question 24+n. They
        ' must stay in step with the box and label mapping used here and in the next stage's
        ' grading.
        Testing.gbQ1.Text = "Вопрос №25"
        Testing.gbQ2.Text = "Вопрос №26"
        Testing.gbQ3.Text = "Вопрос №27"
        Testing.gbQ4.Text = "Вопрос №28"
        Testing.gbQ5.Text = "Вопрос №29"
        Testing.gbQ6.Text = "Вопрос №30"
        Testing.gbQ7.Text = "Вопрос №31"
        Testing.gbQ8.Text = "Вопрос №32"

        ' Empty question text marks a slot past the end of the test. Its group is disabled and its
        ' label is left unchanged, and the CountQBT checks in the next stage's grading stop that
        ' slot from adding errors. A non-empty question only gets its label updated, and Enabled
        ' is not set back to True here.
        If Testing.Q25 = "" Then
            Testing.gbQ1.Enabled = False
        Else : Testing.lblQ1.Text = Testing.Q25
        End If
        ' Questions 26 to 32 follow the same rule, with gbQ(n) and lblQ(n) tied to question 24+n.
        If Testing.Q26 = "" Then
            Testing.gbQ2.Enabled = False
        Else : Testing.lblQ2.Text = Testing.Q26
        End If
        If Testing.Q27 = "" Then
            Testing.gbQ3.Enabled = False
        Else : Testing.lblQ3.Text = Testing.Q27
        End If
        If Testing.Q28 = "" Then
            Testing.gbQ4.Enabled = False
        Else : Testing.lblQ4.Text = Testing.Q28
        End If
        If Testing.Q29 = "" Then
            Testing.gbQ5.Enabled = False
        Else : Testing.lblQ5.Text = Testing.Q29
        End If
        If Testing.Q30 = "" Then
            Testing.gbQ6.Enabled = False
        Else : Testing.lblQ6.Text = Testing.Q30
        End If
        If Testing.Q31 = "" Then
            Testing.gbQ7.Enabled = False
        Else : Testing.lblQ7.Text = Testing.Q31
        End If
        If Testing.Q32 = "" Then
            Testing.gbQ8.Enabled = False
        Else : Testing.lblQ8.Text = Testing.Q32
        End If
    End Sub
End Class
