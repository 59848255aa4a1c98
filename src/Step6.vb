' Grades the answers to questions 41 to 48, then loads questions 49 to 56 into the same eight
' answer boxes of the Testing form. For each question number up to Testing.CountQBT, the stored
' answer and the text in the matching txtA box get the same normalization. Testing.Errors grows by
' one when the normalized typed text does not contain the stored answer. The stage caption is then
' set from CountQBT, the boxes are refilled from B49q to B56q, and each panel gets its number and
' question text. All shared state lives on Testing, and grading has to happen before the boxes are
' refilled.
Imports System.Windows.Forms.DialogResult

Public Class Step6
    ''' <summary>
    ''' The eight blocks below all follow one pattern. Block n reads box txtA(n-40) and scores
    ''' question n only when CountQBT is at least n, so with CountQBT = 45 questions 46 to 48 are
    ''' neither read nor scored.
    ''' </summary>
    Sub Quest41_48()
        If Testing.CountQBT >= 41 Then
            ' Normalization upper-cases the text, then strips the listed punctuation and symbols
            ' from both ends only, so inner characters stay: "A-B" keeps its hyphen. Last it maps
            ' Ё to Е. ToUpper has already turned ё into Ё, so the Ё replacement is what makes the
            ' two spellings equal. A41 is overwritten in place, and running these steps again
            ' gives the same text.
            Testing.A41 = Testing.A41.ToUpper
            Testing.A41 = Testing.A41.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A41 = Testing.A41.Replace("ё", "е")
            Testing.A41 = Testing.A41.Replace("Ё", "Е")

            ' A41q and B41q both start from the typed text. Only A41q is normalized below, so B41q
            ' keeps the answer exactly as entered.
            Testing.A41q = Testing.txtA1.Text
            Testing.B41q = Testing.txtA1.Text

            Testing.A41q = Testing.A41q.ToUpper
            Testing.A41q = Testing.A41q.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A41q = Testing.A41q.Replace("ё", "е")
            Testing.A41q = Testing.A41q.Replace("Ё", "Е")
            ' InStr returns the 1-based position of A41 inside A41q, or 0 when it is absent, and
            ' CompareMethod.Text ignores case. A match anywhere in the typed text therefore
            ' counts. For example, stored "МОСКВА" against typed "г. Москва!" becomes "Г. МОСКВА",
            ' because only the trailing "!" is trimmed. InStr then gives 4, so no error is added.
            ' An empty typed answer against a non-empty stored one yields 0 and adds an error.
            If InStr(Testing.A41q, Testing.A41, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If
        ' Same steps as question 41, here for question 42 and the second answer box. The blocks
        ' that follow repeat them for 43 to 48 with txtA3 to txtA8.
        If Testing.CountQBT >= 42 Then
            Testing.A42 = Testing.A42.ToUpper
            Testing.A42 = Testing.A42.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A42 = Testing.A42.Replace("ё", "е")
            Testing.A42 = Testing.A42.Replace("Ё", "Е")

            Testing.A42q = Testing.txtA2.Text
            Testing.B42q = Testing.txtA2.Text

            Testing.A42q = Testing.A42q.ToUpper
            Testing.A42q = Testing.A42q.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A42q = Testing.A42q.Replace("ё", "е")
            Testing.A42q = Testing.A42q.Replace("Ё", "Е")
            If InStr(Testing.A42q, Testing.A42, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If
        If Testing.CountQBT >= 43 Then
            Testing.A43 = Testing.A43.ToUpper
            Testing.A43 = Testing.A43.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A43 = Testing.A43.Replace("ё", "е")
            Testing.A43 = Testing.A43.Replace("Ё", "Е")

            Testing.A43q = Testing.txtA3.Text
            Testing.B43q = Testing.txtA3.Text

            Testing.A43q = Testing.A43q.ToUpper
            Testing.A43q = Testing.A43q.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A43q = Testing.A43q.Replace("ё", "е")
            Testing.A43q = Testing.A43q.Replace("Ё", "Е")
            If InStr(Testing.A43q, Testing.A43, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If
        If Testing.CountQBT >= 44 Then
            Testing.A44 = Testing.A44.ToUpper
            Testing.A44 = Testing.A44.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A44 = Testing.A44.Replace("ё", "е")
            Testing.A44 = Testing.A44.Replace("Ё", "Е")

            Testing.A44q = Testing.txtA4.Text
            Testing.B44q = Testing.txtA4.Text

            Testing.A44q = Testing.A44q.ToUpper
            Testing.A44q = Testing.A44q.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A44q = Testing.A44q.Replace("ё", "е")
            Testing.A44q = Testing.A44q.Replace("Ё", "Е")
            If InStr(Testing.A44q, Testing.A44, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If
        If Testing.CountQBT >= 45 Then
            Testing.A45 = Testing.A45.ToUpper
            Testing.A45 = Testing.A45.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A45 = Testing.A45.Replace("ё", "е")
            Testing.A45 = Testing.A45.Replace("Ё", "Е")

            Testing.A45q = Testing.txtA5.Text
            Testing.B45q = Testing.txtA5.Text

            Testing.A45q = Testing.A45q.ToUpper
            Testing.A45q = Testing.A45q.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A45q = Testing.A45q.Replace("ё", "е")
            Testing.A45q = Testing.A45q.Replace("Ё", "Е")
            If InStr(Testing.A45q, Testing.A45, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If
        If Testing.CountQBT >= 46 Then
            Testing.A46 = Testing.A46.ToUpper
            Testing.A46 = Testing.A46.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A46 = Testing.A46.Replace("ё", "е")
            Testing.A46 = Testing.A46.Replace("Ё", "Е")

            Testing.A46q = Testing.txtA6.Text
            Testing.B46q = Testing.txtA6.Text

            Testing.A46q = Testing.A46q.ToUpper
            Testing.A46q = Testing.A46q.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A46q = Testing.A46q.Replace("ё", "е")
            Testing.A46q = Testing.A46q.Replace("Ё", "Е")
            If InStr(Testing.A46q, Testing.A46, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If
        If Testing.CountQBT >= 47 Then
            Testing.A47 = Testing.A47.ToUpper
            Testing.A47 = Testing.A47.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A47 = Testing.A47.Replace("ё", "е")
            Testing.A47 = Testing.A47.Replace("Ё", "Е")

            Testing.A47q = Testing.txtA7.Text
            Testing.B47q = Testing.txtA7.Text

            Testing.A47q = Testing.A47q.ToUpper
            Testing.A47q = Testing.A47q.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A47q = Testing.A47q.Replace("ё", "е")
            Testing.A47q = Testing.A47q.Replace("Ё", "Е")
            If InStr(Testing.A47q, Testing.A47, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If
        If Testing.CountQBT >= 48 Then
            Testing.A48 = Testing.A48.ToUpper
            Testing.A48 = Testing.A48.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A48 = Testing.A48.Replace("ё", "е")
            Testing.A48 = Testing.A48.Replace("Ё", "Е")

            Testing.A48q = Testing.txtA8.Text
            Testing.B48q = Testing.txtA8.Text

            Testing.A48q = Testing.A48q.ToUpper
            Testing.A48q = Testing.A48q.Trim(" ", ".", ",", "-", "!", "?", "%"c, "№"c, "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\"c, "<", ">", "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A48q = Testing.A48q.Replace("ё", "е")
            Testing.A48q = Testing.A48q.Replace("Ё", "Е")
            If InStr(Testing.A48q, Testing.A48, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If

        End If


        ' Each stage holds eight questions, so the total shown is CountQBT divided by 8, rounded
        ' up. For example, CountQBT = 60 falls in 57 to 64 and gives "Этап 7 из 8" (stage 7 of 8).
        ' With 49 to 56 questions this is the last stage. For CountQBT of 48 or less, or above
        ' 112, no branch matches and the caption keeps its previous text.
        If Testing.CountQBT > 48 And Testing.CountQBT <= 56 Then
            Testing.gbSteps.Text = "Этап 7 из 7"
        ElseIf Testing.CountQBT > 56 And Testing.CountQBT <= 64 Then
            Testing.gbSteps.Text = "Этап 7 из 8"
        ElseIf Testing.CountQBT > 64 And Testing.CountQBT <= 72 Then
            Testing.gbSteps.Text = "Этап 7 из 9"
        ElseIf Testing.CountQBT > 72 And Testing.CountQBT <= 80 Then
            Testing.gbSteps.Text = "Этап 7 из 10"
        ElseIf Testing.CountQBT > 80 And Testing.CountQBT <= 88 Then
            Testing.gbSteps.Text = "Этап 7 из 11"
        ElseIf Testing.CountQBT > 88 And Testing.CountQBT <= 96 Then
            Testing.gbSteps.Text = "Этап 7 из 12"
        ElseIf Testing.CountQBT > 96 And Testing.CountQBT <= 104 Then
            Testing.gbSteps.Text = "Этап 7 из 13"
        ElseIf Testing.CountQBT > 104 And Testing.CountQBT <= 112 Then
            Testing.gbSteps.Text = "Этап 7 из 14"
        End If

        ' The answers to 41 to 48 must be read above before this point, because here the boxes are
        ' refilled with B49q to B56q, the raw texts held for questions 49 to 56.
        Testing.EraseTxt()
        Testing.txtA1.Text = Testing.B49q
        Testing.txtA2.Text = Testing.B50q
        Testing.txtA3.Text = Testing.B51q
        Testing.txtA4.Text = Testing.B52q
        Testing.txtA5.Text = Testing.B53q
        Testing.txtA6.Text = Testing.B54q
        Testing.txtA7.Text = Testing.B55q
        Testing.txtA8.Text = Testing.B56q

        ' The panel titles give the question numbers shown on this page; "Вопрос №49" means
        ' "Question No. 49".
        Testing.gbQ1.Text = "Вопрос №49"
        Testing.gbQ2.Text = "Вопрос №50"
        Testing.gbQ3.Text = "Вопрос №51"
        Testing.gbQ4.Text = "Вопрос №52"
        Testing.gbQ5.Text = "Вопрос №53"
        Testing.gbQ6.Text = "Вопрос №54"
        Testing.gbQ7.Text = "Вопрос №55"
        Testing.gbQ8.Text = "Вопрос №56"

        ' A panel whose question text is empty is disabled instead of filled. When fewer than 56
        ' questions exist, the trailing panels on this page therefore can't be answered.
        If Testing.Q49 <> "" Then Testing.lblQ1.Text = Testing.Q49 Else Testing.gbQ1.Enabled = False
        If Testing.Q50 <> "" Then Testing.lblQ2.Text = Testing.Q50 Else Testing.gbQ2.Enabled = False
        If Testing.Q51 <> "" Then Testing.lblQ3.Text = Testing.Q51 Else Testing.gbQ3.Enabled = False
        If Testing.Q52 <> "" Then Testing.lblQ4.Text = Testing.Q52 Else Testing.gbQ4.Enabled = False
        If Testing.Q53 <> "" Then Testing.lblQ5.Text = Testing.Q53 Else Testing.gbQ5.Enabled = False
        If Testing.Q54 <> "" Then Testing.lblQ6.Text = Testing.Q54 Else Testing.gbQ6.Enabled = False
        If Testing.Q55 <> "" Then Testing.lblQ7.Text = Testing.Q55 Else Testing.gbQ7.Enabled = False
        If Testing.Q56 <> "" Then Testing.lblQ8.Text = Testing.Q56 Else Testing.gbQ8.Enabled = False


    End Sub

End Class
