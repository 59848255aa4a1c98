''' <summary>
''' Grades the page holding questions 81–88 on the shared Testing form, then loads questions 89–96
''' into the same eight answer boxes and group boxes. For each question up to Testing.CountQBT, it
''' normalizes both the stored key (A81…A88) and the text typed into txtA1…txtA8. When the
''' normalized key does not occur in the normalized input, it adds one to Testing.Errors. All state
''' lives on Testing, and the typed answers must be read before the boxes are overwritten with the
''' saved B89q–B96q texts.
''' </summary>
Public Class Step11
    Sub Quest81_88()
        'Вопросы 81-88
        If Testing.CountQBT >= 81 Then
            ' The key is normalized in place on Testing, so A81 keeps the upper-cased, trimmed
            ' form after this call rather than the original wording.
            Testing.A81 = Testing.A81.ToUpper
            ' Trim only strips these characters from the two ends. Interior punctuation stays, so
            ' "Москва." becomes "МОСКВА" but "МОСК-ВА" keeps its hyphen.
            Testing.A81 = Testing.A81.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            ' ё and е are folded together so either spelling in the key or the input compares
            ' equal.
            Testing.A81 = Testing.A81.Replace("ё", "е")
            Testing.A81 = Testing.A81.Replace("Ё", "Е")

            ' A81q receives the copy that gets normalized and compared. B81q keeps the raw typed
            ' text so it can be put back into the box later.
            Testing.A81q = Testing.txtA1.Text
            Testing.B81q = Testing.txtA1.Text
            Testing.A81q = Testing.A81q.ToUpper
            ' The input goes through exactly the same steps as the key, which lets the two strings
            ' be compared directly.
            Testing.A81q = Testing.A81q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A81q = Testing.A81q.Replace("ё", "е")
            Testing.A81q = Testing.A81q.Replace("Ё", "Е")
            ' InStr returns the 1-based position of the key inside the input, or 0 when the key is
            ' absent. A match anywhere therefore counts as correct: key "МОСКВА" against input
            ' "ГОРОД МОСКВА" gives 7, so no error is added. CompareMethod.Text also makes the
            ' search case-insensitive.
            If InStr(Testing.A81q, Testing.A81, CompareMethod.Text) <= 0 Then
                ' Errors accumulates across all pages. Each unmatched question adds exactly one,
                ' and nothing here ever subtracts.
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        ' Questions 82–88 repeat the block above, each pairing key A8n with box txtAn−80 and the
        ' raw copy B8nq.
        If Testing.CountQBT >= 82 Then
            Testing.A82 = Testing.A82.ToUpper
            Testing.A82 = Testing.A82.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A82 = Testing.A82.Replace("ё", "е")
            Testing.A82 = Testing.A82.Replace("Ё", "Е")

            Testing.A82q = Testing.txtA2.Text
            Testing.B82q = Testing.txtA2.Text
            Testing.A82q = Testing.A82q.ToUpper
            Testing.A82q = Testing.A82q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A82q = Testing.A82q.Replace("ё", "е")
            Testing.A82q = Testing.A82q.Replace("Ё", "Е")
            If InStr(Testing.A82q, Testing.A82, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 83 Then
            Testing.A83 = Testing.A83.ToUpper
            Testing.A83 = Testing.A83.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A83 = Testing.A83.Replace("ё", "е")
            Testing.A83 = Testing.A83.Replace("Ё", "Е")

            Testing.A83q = Testing.txtA3.Text
            Testing.B83q = Testing.txtA3.Text
            Testing.A83q = Testing.A83q.ToUpper
            Testing.A83q = Testing.A83q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A83q = Testing.A83q.Replace("ё", "е")
            Testing.A83q = Testing.A83q.Replace("Ё", "Е")
            If InStr(Testing.A83q, Testing.A83, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 84 Then
            Testing.A84 = Testing.A84.ToUpper
            Testing.A84 = Testing.A84.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A84 = Testing.A84.Replace("ё", "е")
            Testing.A84 = Testing.A84.Replace("Ё", "Е")

            Testing.A84q = Testing.txtA4.Text
            Testing.B84q = Testing.txtA4.Text
            Testing.A84q = Testing.A84q.ToUpper
            Testing.A84q = Testing.A84q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A84q = Testing.A84q.Replace("ё", "е")
            Testing.A84q = Testing.A84q.Replace("Ё", "Е")
            If InStr(Testing.A84q, Testing.A84, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 85 Then
            Testing.A85 = Testing.A85.ToUpper
            Testing.A85 = Testing.A85.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A85 = Testing.A85.Replace("ё", "е")
            Testing.A85 = Testing.A85.Replace("Ё", "Е")

            Testing.A85q = Testing.txtA5.Text
            Testing.B85q = Testing.txtA5.Text
            Testing.A85q = Testing.A85q.ToUpper
            Testing.A85q = Testing.A85q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A85q = Testing.A85q.Replace("ё", "е")
            Testing.A85q = Testing.A85q.Replace("Ё", "Е")
            If InStr(Testing.A85q, Testing.A85, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 86 Then
            Testing.A86 = Testing.A86.ToUpper
            Testing.A86 = Testing.A86.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A86 = Testing.A86.Replace("ё", "е")
            Testing.A86 = Testing.A86.Replace("Ё", "Е")

            Testing.A86q = Testing.txtA6.Text
            Testing.B86q = Testing.txtA6.Text
            Testing.A86q = Testing.A86q.ToUpper
            Testing.A86q = Testing.A86q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A86q = Testing.A86q.Replace("ё", "е")
            Testing.A86q = Testing.A86q.Replace("Ё", "Е")
            If InStr(Testing.A86q, Testing.A86, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 87 Then
            Testing.A87 = Testing.A87.ToUpper
            Testing.A87 = Testing.A87.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A87 = Testing.A87.Replace("ё", "е")
            Testing.A87 = Testing.A87.Replace("Ё", "Е")

            Testing.A87q = Testing.txtA7.Text
            Testing.B87q = Testing.txtA7.Text
            Testing.A87q = Testing.A87q.ToUpper
            Testing.A87q = Testing.A87q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A87q = Testing.A87q.Replace("ё", "е")
            Testing.A87q = Testing.A87q.Replace("Ё", "Е")
            If InStr(Testing.A87q, Testing.A87, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If

        If Testing.CountQBT >= 88 Then
            Testing.A88 = Testing.A88.ToUpper
            Testing.A88 = Testing.A88.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A88 = Testing.A88.Replace("ё", "е")
            Testing.A88 = Testing.A88.Replace("Ё", "Е")

            Testing.A88q = Testing.txtA8.Text
            Testing.B88q = Testing.txtA8.Text
            Testing.A88q = Testing.A88q.ToUpper
            Testing.A88q = Testing.A88q.Trim(" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$")
            Testing.A88q = Testing.A88q.Replace("ё", "е")
            Testing.A88q = Testing.A88q.Replace("Ё", "Е")
            If InStr(Testing.A88q, Testing.A88, CompareMethod.Text) <= 0 Then
                Testing.Errors = Testing.Errors + 1
            End If
        End If
        ' The stage total is the question count divided by eight, rounded up: CountQBT = 100 falls
        ' in 97–104, which shows "stage 12 of 13". With 88 or fewer questions, or more than 112,
        ' none of these ranges match and the label keeps its previous text.
        If Testing.CountQBT > 88 And Testing.CountQBT <= 96 Then
            Testing.gbSteps.Text = "Этап 12 из 12"
        ElseIf Testing.CountQBT > 96 And Testing.CountQBT <= 104 Then
            Testing.gbSteps.Text = "Этап 12 из 13"
        ElseIf Testing.CountQBT > 104 And Testing.CountQBT <= 112 Then
            Testing.gbSteps.Text = "Этап 12 из 14"
        End If
        ' The eight boxes are refilled only after every typed answer above has been copied into
        ' the A8nq and B8nq fields. Moving this block earlier would grade the next page's saved
        ' text instead.
        Testing.EraseTxt()


        ' B89q–B96q hold whatever was typed on the next page before. Putting them back restores
        ' earlier answers when the user returns to this page.
        Testing.txtA1.Text = Testing.B89q
        Testing.txtA2.Text = Testing.B90q
        Testing.txtA3.Text = Testing.B91q
        Testing.txtA4.Text = Testing.B92q
        Testing.txtA5.Text = Testing.B93q
        Testing.txtA6.Text = Testing.B94q
        Testing.txtA7.Text = Testing.B95q
        Testing.txtA8.Text = Testing.B96q

        ' Group box captions follow the global question numbers, so box 1 now means question 89.
        Testing.gbQ1.Text = "Вопрос №89"
        Testing.gbQ2.Text = "Вопрос №90"
        Testing.gbQ3.Text = "Вопрос №91"
        Testing.gbQ4.Text = "Вопрос №92"
        Testing.gbQ5.Text = "Вопрос №93"
        Testing.gbQ6.Text = "Вопрос №94"
        Testing.gbQ7.Text = "Вопрос №95"
        Testing.gbQ8.Text = "Вопрос №96"

        ' An empty question text marks a question slot past the end of the test. That group box is
        ' disabled, and its label keeps whatever text it had.
        If Not Testing.Q89 = "" Then
            Testing.lblQ1.Text = Testing.Q89
        Else
            ' This method only ever disables group boxes. It never sets Enabled back to True, so
            ' any re-enabling must happen outside it.
            Testing.gbQ1.Enabled = False
        End If
        If Not Testing.Q90 = "" Then
            Testing.lblQ2.Text = Testing.Q90
        Else
            Testing.gbQ2.Enabled = False
        End If
        If Not Testing.Q91 = "" Then
            Testing.lblQ3.Text = Testing.Q91
        Else
            Testing.gbQ3.Enabled = False
        End If
        If Not Testing.Q92 = "" Then
            Testing.lblQ4.Text = Testing.Q92
        Else
            Testing.gbQ4.Enabled = False
        End If
        If Not Testing.Q93 = "" Then
            Testing.lblQ5.Text = Testing.Q93
        Else
            Testing.gbQ5.Enabled = False
        End If
        If Not Testing.Q94 = "" Then
            Testing.lblQ6.Text = Testing.Q94
        Else
            Testing.gbQ6.Enabled = False
        End If
        If Not Testing.Q95 = "" Then
            Testing.lblQ7.Text = Testing.Q95
        Else
            Testing.gbQ7.Enabled = False
        End If
        If Not Testing.Q96 = "" Then
            Testing.lblQ8.Text = Testing.Q96
        Else
            ' The last slot follows the same rule, so a test of 92 questions leaves group boxes
            ' 5–8 disabled on this page.
            Testing.gbQ8.Enabled = False
        End If

    End Sub
End Class
