''' <summary>
''' Grades the typed answers to questions 73 to 80, then moves the shared Testing form on to
''' questions 81 to 88. For each question that falls within CountQBT, the expected answer and the
''' typed text are normalized the same way: upper case, listed punctuation trimmed from both ends,
''' and Ё folded to Е. An error is counted unless the typed text contains the expected answer. The
''' sub then sets the stage caption from the total question count, refills the eight answer boxes
''' with text stored for 81 to 88, and shows the new questions, disabling any slot with no question
''' text.
''' </summary>
Public Class Step10
    Public Sub Quest73_80()
        With Testing
            'This sub is made for repetitive questions setting

            If .CountQBT >= 73 Then
                ' The expected answer is overwritten in place, so A73 keeps its normalized form
                ' afterwards. Running this sub again gives the same value, because ToUpper, Trim
                ' and Replace each leave an already-normalized string unchanged.
                .A73 = .A73.ToUpper
                ' Trim strips the listed characters only at the ends, never inside. For example,
                ' "(Paris)!" becomes "PARIS", while "NEW-YORK" keeps its hyphen.
                .A73 = .A73.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c})
                ' ToUpper has already run, so it is the upper-case replacement that maps both
                ' cases of the letter to Е. An answer spelled with either letter therefore
                ' matches.
                .A73 = .A73.Replace("ё", "е") : .A73 = .A73.Replace("Ё", "Е")
                ' B73q keeps the text exactly as typed, before normalization. This is the same
                ' kind of field as B81q to B88q, which are written back into the boxes further
                ' down.
                .A73q = .txtA1.Text : Testing.B73q = .txtA1.Text
                .A73q = .A73q.ToUpper : .A73q = .A73q.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c}) : .A73q = .A73q.Replace("ё", "е") : .A73q = .A73q.Replace("Ё", "Е")
                ' InStr with CompareMethod.Text returns the 1-based position of the expected
                ' answer inside the typed text, or 0 if it is absent. Any typed text that contains
                ' the answer passes: expected "PARIS" and typed "IN PARIS" gives 4, so no error.
                ' An empty expected answer makes InStr return 1, so it always passes. Empty typed
                ' text with a non-empty answer gives 0 and one error.
                If Not (InStr(.A73q, .A73, CompareMethod.Text) > 0) Then .Errors += 1
            End If
            ' The same steps repeat for each question, with question N reading box txtA(N-72).
            ' Because each block checks CountQBT on its own, a count of 75 grades only 73, 74 and
            ' 75 and leaves the rest untouched.
            If .CountQBT >= 74 Then
                .A74 = .A74.ToUpper
                .A74 = .A74.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c})
                .A74 = .A74.Replace("ё", "е") : .A74 = .A74.Replace("Ё", "Е")
                .A74q = .txtA2.Text : Testing.B74q = .txtA2.Text
                .A74q = .A74q.ToUpper : .A74q = .A74q.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c}) : .A74q = .A74q.Replace("ё", "е") : .A74q = .A74q.Replace("Ё", "Е")
                If Not (InStr(.A74q, .A74, CompareMethod.Text) > 0) Then .Errors += 1
            End If
            If .CountQBT >= 75 Then
                .A75 = .A75.ToUpper
                .A75 = .A75.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c})
                .A75 = .A75.Replace("ё", "е") : .A75 = .A75.Replace("Ё", "Е")
                .A75q = .txtA3.Text : Testing.B75q = .txtA3.Text
                .A75q = .A75q.ToUpper : .A75q = .A75q.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c}) : .A75q = .A75q.Replace("ё", "е") : .A75q = .A75q.Replace("Ё", "Е")
                If Not (InStr(.A75q, .A75, CompareMethod.Text) > 0) Then .Errors += 1
            End If
            If .CountQBT >= 76 Then
                .A76 = .A76.ToUpper
                .A76 = .A76.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c})
                .A76 = .A76.Replace("ё", "е") : .A76 = .A76.Replace("Ё", "Е")
                .A76q = .txtA4.Text : Testing.B76q = .txtA4.Text
                .A76q = .A76q.ToUpper : .A76q = .A76q.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c}) : .A76q = .A76q.Replace("ё", "е") : .A76q = .A76q.Replace("Ё", "Е")
                If Not (InStr(.A76q, .A76, CompareMethod.Text) > 0) Then .Errors += 1
            End If
            If .CountQBT >= 77 Then
                .A77 = .A77.ToUpper
                .A77 = .A77.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c})
                .A77 = .A77.Replace("ё", "е") : .A77 = .A77.Replace("Ё", "Е")
                .A77q = .txtA5.Text : Testing.B77q = .txtA5.Text
                .A77q = .A77q.ToUpper : .A77q = .A77q.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c}) : .A77q = .A77q.Replace("ё", "е") : .A77q = .A77q.Replace("Ё", "Е")
                If Not (InStr(.A77q, .A77, CompareMethod.Text) > 0) Then .Errors += 1
            End If
            If .CountQBT >= 78 Then
                .A78 = .A78.ToUpper
                .A78 = .A78.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c})
                .A78 = .A78.Replace("ё", "е") : .A78 = .A78.Replace("Ё", "Е")
                .A78q = .txtA6.Text : Testing.B78q = .txtA6.Text
                .A78q = .A78q.ToUpper : .A78q = .A78q.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c}) : .A78q = .A78q.Replace("ё", "е") : .A78q = .A78q.Replace("Ё", "Е")
                If Not (InStr(.A78q, .A78, CompareMethod.Text) > 0) Then .Errors += 1
            End If
            If .CountQBT >= 79 Then
                .A79 = .A79.ToUpper
                .A79 = .A79.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c})
                .A79 = .A79.Replace("ё", "е") : .A79 = .A79.Replace("Ё", "Е")
                .A79q = .txtA7.Text : Testing.B79q = .txtA7.Text
                .A79q = .A79q.ToUpper : .A79q = .A79q.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c}) : .A79q = .A79q.Replace("ё", "е") : .A79q = .A79q.Replace("Ё", "Е")
                If Not (InStr(.A79q, .A79, CompareMethod.Text) > 0) Then .Errors += 1
            End If
            If .CountQBT >= 80 Then
                .A80 = .A80.ToUpper
                .A80 = .A80.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c})
                .A80 = .A80.Replace("ё", "е") : .A80 = .A80.Replace("Ё", "Е")
                .A80q = .txtA8.Text : Testing.B80q = .txtA8.Text
                .A80q = .A80q.ToUpper : .A80q = .A80q.Trim(New Char() {" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c}) : .A80q = .A80q.Replace("ё", "е") : .A80q = .A80q.Replace("Ё", "Е")
                If Not (InStr(.A80q, .A80, CompareMethod.Text) > 0) Then .Errors += 1
            End If

            'Here we are counting the number of stages and questions accordingly to let this information for user
            If .CountQBT > 80 And .CountQBT <= 88 Then .gbSteps.Text = "Этап 11 из 11"
            ' The number of stages is the total count divided by eight and rounded up. For
            ' example, a count of 90 falls in the band 89 to 96, so the caption reads stage 11 of
            ' 12. A count of 80 or less, or above 112, matches no band, and the caption keeps its
            ' previous text.
            If .CountQBT > 88 And .CountQBT <= 96 Then .gbSteps.Text = "Этап 11 из 12"
            If .CountQBT > 96 And .CountQBT <= 104 Then .gbSteps.Text = "Этап 11 из 13"
            If .CountQBT > 104 And .CountQBT <= 112 Then .gbSteps.Text = "Этап 11 из 14"


            ' This runs before the boxes are refilled, so the stored text assigned next is what
            ' the boxes end up holding.
            .EraseTxt()
            ' Each box gets back whatever was saved for question 81 to 88. This lets earlier input
            ' for these questions reappear instead of starting blank.
            .txtA1.Text = Testing.B81q
            .txtA2.Text = Testing.B82q
            .txtA3.Text = Testing.B83q
            .txtA4.Text = Testing.B84q
            .txtA5.Text = Testing.B85q
            .txtA6.Text = Testing.B86q
            .txtA7.Text = Testing.B87q
            .txtA8.Text = Testing.B88q


            'We ask 80.. quesitons
            .gbQ1.Text = "Вопрос №81"
            .gbQ2.Text = "Вопрос №82"
            .gbQ3.Text = "Вопрос №83"
            .gbQ4.Text = "Вопрос №84"
            .gbQ5.Text = "Вопрос №85"
            .gbQ6.Text = "Вопрос №86"
            .gbQ7.Text = "Вопрос №87"
            .gbQ8.Text = "Вопрос №88"
            ' A question with empty text leaves its label unchanged and disables its group box
            ' instead. This sub never sets Enabled back to True, so a slot disabled here stays
            ' disabled as far as this code is concerned.
            If Not (.Q81 = "") Then .lblQ1.Text = .Q81 Else .gbQ1.Enabled = False
            If Not (.Q82 = "") Then .lblQ2.Text = .Q82 Else .gbQ2.Enabled = False
            If Not (.Q83 = "") Then .lblQ3.Text = .Q83 Else .gbQ3.Enabled = False
            If Not (.Q84 = "") Then .lblQ4.Text = .Q84 Else .gbQ4.Enabled = False
            If Not (.Q85 = "") Then .lblQ5.Text = .Q85 Else .gbQ5.Enabled = False
            If Not (.Q86 = "") Then .lblQ6.Text = .Q86 Else .gbQ6.Enabled = False
            If Not (.Q87 = "") Then .lblQ7.Text = .Q87 Else .gbQ7.Enabled = False
            If Not (.Q88 = "") Then .lblQ8.Text = .Q88 Else .gbQ8.Enabled = False


        End With
    End Sub


End Class
