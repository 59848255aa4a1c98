''' <summary>
''' Grades the typed answers for questions 25 to 32, then reuses the same eight answer boxes on the
''' Testing form for questions 33 to 40. For each graded question, the stored expected answer and
''' the typed text are normalized the same way: upper-cased, punctuation trimmed from both ends, and
''' ё folded to е. A miss adds one to Testing.Errors. The raw typed text is saved into the
''' B25q..B32q fields before the boxes are cleared. The boxes are then refilled from B33q..B40q. All
''' state is held in members of Testing, so this must run while the boxes still hold the answers to
''' 25–32.
''' </summary>
Public Class Step4
    ''' <summary>
    ''' Box txtA1 maps to question 25, txtA2 to 26, and so on through txtA8 to 32. Errors is only
    ''' increased here, never reset.
    ''' </summary>
    Public Sub Quest25_32()

        ' CountQBT gates each block, so only questions that exist are graded. For example,
        ' CountQBT = 28 grades 25 to 28 and skips 29 to 32 without touching Errors.
        If Testing.CountQBT >= 25 Then
            ' The expected answer is normalized in place, so A25 stays changed afterwards.
            ' Repeating the steps gives the same result because none of them undoes another.
            ' ToUpper already turns ё into Ё, so the Ё replacement is the one that takes effect.
            Testing.A25 = Testing.A25.ToUpper
            ' Trim strips these characters only from the ends, never from inside. For example, "
            ' МОСКВА!!" becomes "МОСКВА", but "НЬЮ-ЙОРК" keeps its inner hyphen.
            Testing.A25 = Testing.A25.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A25 = Testing.A25.Replace("ё", "е")
            Testing.A25 = Testing.A25.Replace("Ё", "Е")

            ' A25q is the copy that gets normalized for comparison. B25q keeps the text exactly as
            ' typed, captured before the box is cleared further down.
            Testing.A25q = Testing.txtA1.Text
            Testing.B25q = Testing.txtA1.Text
            Testing.A25q = Testing.A25q.ToUpper
            ' This applies the same character set as the expected answer, so leading or trailing
            ' punctuation on either side cannot cause a miss.
            Testing.A25q = Testing.A25q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A25q = Testing.A25q.Replace("ё", "е")
            Testing.A25q = Testing.A25q.Replace("Ё", "Е")

            ' InStr returns the 1-based position of A25 inside A25q, or 0 when it is absent, so
            ' the test is containment rather than equality. For example, a typed "ОТВЕТ МОСКВА"
            ' against "МОСКВА" gives 7 and counts as correct. CompareMethod.Text also makes the
            ' match case-insensitive.
            If InStr(Testing.A25q, Testing.A25, CompareMethod.Text) <= 0 Then
                ' Each question adds at most one error, whatever the answer looks like.
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' This block repeats the pattern for question 26 using txtA2. Each later block changes
        ' only the question number and the box.
        If Testing.CountQBT >= 26 Then
            Testing.A26 = Testing.A26.ToUpper
            Testing.A26 = Testing.A26.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A26 = Testing.A26.Replace("ё", "е")
            Testing.A26 = Testing.A26.Replace("Ё", "Е")

            Testing.A26q = Testing.txtA2.Text
            Testing.B26q = Testing.txtA2.Text
            Testing.A26q = Testing.A26q.ToUpper
            Testing.A26q = Testing.A26q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A26q = Testing.A26q.Replace("ё", "е")
            Testing.A26q = Testing.A26q.Replace("Ё", "Е")

            If InStr(Testing.A26q, Testing.A26, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Question 27 uses txtA3 and its own A27, A27q and B27q fields.
        If Testing.CountQBT >= 27 Then
            Testing.A27 = Testing.A27.ToUpper
            Testing.A27 = Testing.A27.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A27 = Testing.A27.Replace("ё", "е")
            Testing.A27 = Testing.A27.Replace("Ё", "Е")

            Testing.A27q = Testing.txtA3.Text
            Testing.B27q = Testing.txtA3.Text
            Testing.A27q = Testing.A27q.ToUpper
            Testing.A27q = Testing.A27q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A27q = Testing.A27q.Replace("ё", "е")
            Testing.A27q = Testing.A27q.Replace("Ё", "Е")

            If InStr(Testing.A27q, Testing.A27, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Question 28 uses txtA4.
        If Testing.CountQBT >= 28 Then
            Testing.A28 = Testing.A28.ToUpper
            Testing.A28 = Testing.A28.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A28 = Testing.A28.Replace("ё", "е")
            Testing.A28 = Testing.A28.Replace("Ё", "Е")

            Testing.A28q = Testing.txtA4.Text
            Testing.B28q = Testing.txtA4.Text
            Testing.A28q = Testing.A28q.ToUpper
            Testing.A28q = Testing.A28q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A28q = Testing.A28q.Replace("ё", "е")
            Testing.A28q = Testing.A28q.Replace("Ё", "Е")

            If InStr(Testing.A28q, Testing.A28, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Question 29 uses txtA5.
        If Testing.CountQBT >= 29 Then
            Testing.A29 = Testing.A29.ToUpper
            Testing.A29 = Testing.A29.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A29 = Testing.A29.Replace("ё", "е")
            Testing.A29 = Testing.A29.Replace("Ё", "Е")

            Testing.A29q = Testing.txtA5.Text
            Testing.B29q = Testing.txtA5.Text
            Testing.A29q = Testing.A29q.ToUpper
            Testing.A29q = Testing.A29q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A29q = Testing.A29q.Replace("ё", "е")
            Testing.A29q = Testing.A29q.Replace("Ё", "Е")

            If InStr(Testing.A29q, Testing.A29, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Question 30 uses txtA6.
        If Testing.CountQBT >= 30 Then
            Testing.A30 = Testing.A30.ToUpper
            Testing.A30 = Testing.A30.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A30 = Testing.A30.Replace("ё", "е")
            Testing.A30 = Testing.A30.Replace("Ё", "Е")

            Testing.A30q = Testing.txtA6.Text
            Testing.B30q = Testing.txtA6.Text
            Testing.A30q = Testing.A30q.ToUpper
            Testing.A30q = Testing.A30q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A30q = Testing.A30q.Replace("ё", "е")
            Testing.A30q = Testing.A30q.Replace("Ё", "Е")

            If InStr(Testing.A30q, Testing.A30, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Question 31 uses txtA7.
        If Testing.CountQBT >= 31 Then
            Testing.A31 = Testing.A31.ToUpper
            Testing.A31 = Testing.A31.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A31 = Testing.A31.Replace("ё", "е")
            Testing.A31 = Testing.A31.Replace("Ё", "Е")

            Testing.A31q = Testing.txtA7.Text
            Testing.B31q = Testing.txtA7.Text
            Testing.A31q = Testing.A31q.ToUpper
            Testing.A31q = Testing.A31q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A31q = Testing.A31q.Replace("ё", "е")
            Testing.A31q = Testing.A31q.Replace("Ё", "Е")

            If InStr(Testing.A31q, Testing.A31, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Question 32 uses txtA8, the last box, so every box has been read once CountQBT is at
        ' least 32.
        If Testing.CountQBT >= 32 Then
            Testing.A32 = Testing.A32.ToUpper
            Testing.A32 = Testing.A32.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A32 = Testing.A32.Replace("ё", "е")
            Testing.A32 = Testing.A32.Replace("Ё", "Е")

            Testing.A32q = Testing.txtA8.Text
            Testing.B32q = Testing.txtA8.Text
            Testing.A32q = Testing.A32q.ToUpper
            Testing.A32q = Testing.A32q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A32q = Testing.A32q.Replace("ё", "е")
            Testing.A32q = Testing.A32q.Replace("Ё", "Е")

            If InStr(Testing.A32q, Testing.A32, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Each stage holds eight questions, so the total shown is CountQBT divided by eight,
        ' rounded up. For example, CountQBT = 50 falls in the range above 48 up to 56 and shows
        ' "Этап 5 из 7". A count of 32 or less, or above 112, matches no branch and leaves the
        ' label unchanged.
        If Testing.CountQBT > 32 And Testing.CountQBT <= 40 Then
            Testing.gbSteps.Text = "Этап 5 из 5"

        ElseIf Testing.CountQBT > 40 And Testing.CountQBT <= 48 Then
            Testing.gbSteps.Text = "Этап 5 из 6"

        ElseIf Testing.CountQBT > 48 And Testing.CountQBT <= 56 Then
            Testing.gbSteps.Text = "Этап 5 из 7"

        ElseIf Testing.CountQBT > 56 And Testing.CountQBT <= 64 Then
            Testing.gbSteps.Text = "Этап 5 из 8"

        ElseIf Testing.CountQBT > 64 And Testing.CountQBT <= 72 Then
            Testing.gbSteps.Text = "Этап 5 из 9"

        ElseIf Testing.CountQBT > 72 And Testing.CountQBT <= 80 Then
            Testing.gbSteps.Text = "Этап 5 из 10"

        ElseIf Testing.CountQBT > 80 And Testing.CountQBT <= 88 Then
            Testing.gbSteps.Text = "Этап 5 из 11"

        ElseIf Testing.CountQBT > 88 And Testing.CountQBT <= 96 Then
            Testing.gbSteps.Text = "Этап 5 из 12"

        ElseIf Testing.CountQBT > 96 And Testing.CountQBT <= 104 Then
            Testing.gbSteps.Text = "Этап 5 из 13"

        ElseIf Testing.CountQBT > 104 And Testing.CountQBT <= 112 Then
            Testing.gbSteps.Text = "Этап 5 из 14"

        End If

        ' This runs only after every box has been copied into the A..q and B..q fields above, so
        ' the grading no longer needs the box contents.
        Testing.EraseTxt()

        ' Box n now belongs to question 32 plus n. Whatever is held in B33q..B40q is shown as that
        ' question's answer text.
        Testing.txtA1.Text = Testing.B33q
        Testing.txtA2.Text = Testing.B34q
        Testing.txtA3.Text = Testing.B35q
        Testing.txtA4.Text = Testing.B36q
        Testing.txtA5.Text = Testing.B37q
        Testing.txtA6.Text = Testing.B38q
        Testing.txtA7.Text = Testing.B39q
        Testing.txtA8.Text = Testing.B40q

        ' The group headers are renumbered to match the questions now loaded into the boxes.
        Testing.gbQ1.Text = "Вопрос №33"
        Testing.gbQ2.Text = "Вопрос №34"
        Testing.gbQ3.Text = "Вопрос №35"
        Testing.gbQ4.Text = "Вопрос №36"
        Testing.gbQ5.Text = "Вопрос №37"
        Testing.gbQ6.Text = "Вопрос №38"
        Testing.gbQ7.Text = "Вопрос №39"
        Testing.gbQ8.Text = "Вопрос №40"

        ' A non-empty question text is shown in its label. An empty one disables the whole group,
        ' so that slot cannot be answered, and the label keeps whatever text it already had.
        If Testing.Q33 <> "" Then
            Testing.lblQ1.Text = Testing.Q33
        Else
            Testing.gbQ1.Enabled = False
        End If
        ' The same rule applies to question 34 in the second group.
        If Testing.Q34 <> "" Then
            Testing.lblQ2.Text = Testing.Q34
        Else
            Testing.gbQ2.Enabled = False
        End If
        ' Question 35 goes to the third group.
        If Testing.Q35 <> "" Then
            Testing.lblQ3.Text = Testing.Q35
        Else
            Testing.gbQ3.Enabled = False
        End If
        ' Question 36 goes to the fourth group.
        If Testing.Q36 <> "" Then
            Testing.lblQ4.Text = Testing.Q36
        Else
            Testing.gbQ4.Enabled = False
        End If
        ' Question 37 goes to the fifth group.
        If Testing.Q37 <> "" Then
            Testing.lblQ5.Text = Testing.Q37
        Else
            Testing.gbQ5.Enabled = False
        End If
        ' Question 38 goes to the sixth group.
        If Testing.Q38 <> "" Then
            Testing.lblQ6.Text = Testing.Q38
        Else
            Testing.gbQ6.Enabled = False
        End If
        ' Question 39 goes to the seventh group.
        If Testing.Q39 <> "" Then
            Testing.lblQ7.Text = Testing.Q39
        Else
            Testing.gbQ7.Enabled = False
        End If
        ' Question 40 goes to the eighth and last group, whose box was filled from B40q above.
        If Testing.Q40 <> "" Then
            Testing.lblQ8.Text = Testing.Q40
        Else
            Testing.gbQ8.Enabled = False
        End If

    End Sub
End Class
