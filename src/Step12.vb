''' <summary>
''' Grades the answers to questions 89 through 96, then sets up the next page of the form for
''' questions 97 to 100. All of its state lives on Testing. For each graded question, the expected
''' answer and the text from one of the eight answer boxes are normalized the same way. If the
''' expected answer does not appear somewhere inside the user's text, Testing.Errors goes up by one.
''' After grading, the method sets the stage caption, answer boxes, group box captions and question
''' labels for the next page, reusing the same txtA1 to txtA8 controls, so grading has to finish
''' before the boxes are refilled.
''' </summary>
Public Class Step12

    Sub Quest89_96()
        ' Questions numbered above CountQBT are skipped entirely, so a shorter test neither reads
        ' their boxes nor adds errors for them. Errors is only incremented here and is never reset
        ' by this method.
        If Testing.CountQBT >= 89 Then
            Testing.A89 = Testing.A89.ToUpper
            ' Trim strips the listed characters from the two ends only, so punctuation inside the
            ' answer stays. A89 is overwritten with its normalized form, and running this again
            ' leaves it unchanged.
            Testing.A89 = Testing.A89.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A89 = Testing.A89.Replace("ё", "е")
            ' Folding Ё to Е lets an answer typed with either letter match the expected one.
            Testing.A89 = Testing.A89.Replace("Ё", "Е")

            ' Box txtA1 holds question 89, and txtA2 through txtA8 hold questions 90 to 96 in
            ' order. B89q keeps the text exactly as typed, while A89q is normalized the same way
            ' as the expected answer.
            Testing.A89q = Testing.txtA1.Text
            Testing.B89q = Testing.txtA1.Text
            Testing.A89q = Testing.A89q.ToUpper
            Testing.A89q = Testing.A89q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A89q = Testing.A89q.Replace("ё", "е")
            Testing.A89q = Testing.A89q.Replace("Ё", "Е")

            ' InStr with CompareMethod.Text does a case-insensitive substring search and returns 0
            ' when the expected answer is not found, so extra words around a correct answer still
            ' pass. Example: expected "москва" becomes "МОСКВА", and typed "  г. Москва!" becomes
            ' "Г. МОСКВА" after upper-casing and trimming. That text contains "МОСКВА" at position
            ' 4, so no error is counted. The match is also one-way: a user answer shorter than the
            ' expected one fails.
            If InStr(Testing.A89q, Testing.A89, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Questions 90 to 96 repeat the same four steps, each paired with the next answer box.
        If Testing.CountQBT >= 90 Then
            Testing.A90 = Testing.A90.ToUpper
            Testing.A90 = Testing.A90.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A90 = Testing.A90.Replace("ё", "е")
            Testing.A90 = Testing.A90.Replace("Ё", "Е")

            Testing.A90q = Testing.txtA2.Text
            Testing.B90q = Testing.txtA2.Text
            Testing.A90q = Testing.A90q.ToUpper
            Testing.A90q = Testing.A90q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A90q = Testing.A90q.Replace("ё", "е")
            Testing.A90q = Testing.A90q.Replace("Ё", "Е")

            If InStr(Testing.A90q, Testing.A90, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 91 Then
            Testing.A91 = Testing.A91.ToUpper
            Testing.A91 = Testing.A91.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A91 = Testing.A91.Replace("ё", "е")
            Testing.A91 = Testing.A91.Replace("Ё", "Е")

            Testing.A91q = Testing.txtA3.Text
            Testing.B91q = Testing.txtA3.Text
            Testing.A91q = Testing.A91q.ToUpper
            Testing.A91q = Testing.A91q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A91q = Testing.A91q.Replace("ё", "е")
            Testing.A91q = Testing.A91q.Replace("Ё", "Е")

            If InStr(Testing.A91q, Testing.A91, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 92 Then
            Testing.A92 = Testing.A92.ToUpper
            Testing.A92 = Testing.A92.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A92 = Testing.A92.Replace("ё", "е")
            Testing.A92 = Testing.A92.Replace("Ё", "Е")

            Testing.A92q = Testing.txtA4.Text
            Testing.B92q = Testing.txtA4.Text
            Testing.A92q = Testing.A92q.ToUpper
            Testing.A92q = Testing.A92q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A92q = Testing.A92q.Replace("ё", "е")
            Testing.A92q = Testing.A92q.Replace("Ё", "Е")

            If InStr(Testing.A92q, Testing.A92, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 93 Then
            Testing.A93 = Testing.A93.ToUpper
            Testing.A93 = Testing.A93.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A93 = Testing.A93.Replace("ё", "е")
            Testing.A93 = Testing.A93.Replace("Ё", "Е")

            Testing.A93q = Testing.txtA5.Text
            Testing.B93q = Testing.txtA5.Text
            Testing.A93q = Testing.A93q.ToUpper
            Testing.A93q = Testing.A93q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A93q = Testing.A93q.Replace("ё", "е")
            Testing.A93q = Testing.A93q.Replace("Ё", "Е")

            If InStr(Testing.A93q, Testing.A93, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 94 Then
            Testing.A94 = Testing.A94.ToUpper
            Testing.A94 = Testing.A94.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A94 = Testing.A94.Replace("ё", "е")
            Testing.A94 = Testing.A94.Replace("Ё", "Е")

            Testing.A94q = Testing.txtA6.Text
            Testing.B94q = Testing.txtA6.Text
            Testing.A94q = Testing.A94q.ToUpper
            Testing.A94q = Testing.A94q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A94q = Testing.A94q.Replace("ё", "е")
            Testing.A94q = Testing.A94q.Replace("Ё", "Е")

            If InStr(Testing.A94q, Testing.A94, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 95 Then
            Testing.A95 = Testing.A95.ToUpper
            Testing.A95 = Testing.A95.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A95 = Testing.A95.Replace("ё", "е")
            Testing.A95 = Testing.A95.Replace("Ё", "Е")

            Testing.A95q = Testing.txtA7.Text
            Testing.B95q = Testing.txtA7.Text
            Testing.A95q = Testing.A95q.ToUpper
            Testing.A95q = Testing.A95q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A95q = Testing.A95q.Replace("ё", "е")
            Testing.A95q = Testing.A95q.Replace("Ё", "Е")

            If InStr(Testing.A95q, Testing.A95, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 96 Then
            Testing.A96 = Testing.A96.ToUpper
            Testing.A96 = Testing.A96.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A96 = Testing.A96.Replace("ё", "е")
            Testing.A96 = Testing.A96.Replace("Ё", "Е")

            Testing.A96q = Testing.txtA8.Text
            Testing.B96q = Testing.txtA8.Text
            Testing.A96q = Testing.A96q.ToUpper
            Testing.A96q = Testing.A96q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
            Testing.A96q = Testing.A96q.Replace("ё", "е")
            Testing.A96q = Testing.A96q.Replace("Ё", "Е")

            If InStr(Testing.A96q, Testing.A96, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' The caption reads "Stage 13 of 13" when there are 97 to 104 questions and "Stage 13 of
        ' 14" for 105 to 112. For any other count the caption is left as it was.
        If Testing.CountQBT > 96 And Testing.CountQBT <= 104 Then
            Testing.gbSteps.Text = "Этап 13 из 13"
        ElseIf Testing.CountQBT > 104 And Testing.CountQBT <= 112 Then
            Testing.gbSteps.Text = "Этап 13 из 14"
        End If

        ' The boxes are refilled only after EraseTxt, so they end up holding the stored text for
        ' questions 97 to 100 whatever that call does to them.
        Testing.EraseTxt()

        ' B97q to B100q are the as-typed copies for the next four questions, put back into the
        ' first four boxes in order.
        Testing.txtA1.Text = Testing.B97q
        Testing.txtA2.Text = Testing.B98q
        Testing.txtA3.Text = Testing.B99q
        Testing.txtA4.Text = Testing.B100q

        ' Only four questions go on this page. Boxes 5 to 8 get "-" as their caption, and their
        ' question labels are not touched here.
        Testing.gbQ1.Text = "Вопрос №97"
        Testing.gbQ2.Text = "Вопрос №98"
        Testing.gbQ3.Text = "Вопрос №99"
        Testing.gbQ4.Text = "Вопрос №100"
        Testing.gbQ5.Text = "-"
        Testing.gbQ6.Text = "-"
        Testing.gbQ7.Text = "-"
        Testing.gbQ8.Text = "-"

        ' Empty question text is treated as an absent question: its group box is disabled instead
        ' of getting a label. The same rule is applied to each of the four slots below, so a test
        ' whose text ends before question 100 shows the unused boxes disabled.
        If Testing.Q97 <> "" Then
            Testing.lblQ1.Text = Testing.Q97
        Else
            Testing.gbQ1.Enabled = False
        End If

        If Testing.Q98 <> "" Then
            Testing.lblQ2.Text = Testing.Q98
        Else
            Testing.gbQ2.Enabled = False
        End If

        If Testing.Q99 <> "" Then
            Testing.lblQ3.Text = Testing.Q99
        Else
            Testing.gbQ3.Enabled = False
        End If

        If Testing.Q100 <> "" Then
            Testing.lblQ4.Text = Testing.Q100
        Else
            Testing.gbQ4.Enabled = False
        End If
    End Sub

End Class
