' Grades the typed replies to questions 97 to 100 by normalising each stored answer and the reply
' in the matching text box, then counting a mistake in Testing.Errors when the reply does not
' contain the answer. Each question is checked only if Testing.CountQBT reaches its number. The
' method then updates the step caption and clears the answer boxes and question captions, so it
' must run after the replies are read.
Option Explicit On
Public Class Step13
    Sub Quest97_104()
        ' A test with fewer than 97 questions skips this block, and Testing.A97 and the text box
        ' are left untouched.
        If Testing.CountQBT >= 97 Then
            Testing.A97 = Testing.A97.ToUpper()
            ' Trim strips these characters only at the ends, so inner punctuation stays. For
            ' example, "  г. москва!" becomes "Г. МОСКВА".
            Testing.A97 = Testing.A97.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            ' This runs after ToUpper, so the upper-case replacement on the next line is the one
            ' that maps Ё to Е, letting either spelling match.
            Testing.A97 = Testing.A97.Replace("ё", "е")
            Testing.A97 = Testing.A97.Replace("Ё", "Е")
            Testing.A97q = Testing.txtA1.Text
            ' B97q keeps the reply exactly as typed, while A97q is overwritten by the normalised
            ' copy used for grading.
            Testing.B97q = Testing.txtA1.Text
            Testing.A97q = Testing.A97q.ToUpper()
            Testing.A97q = Testing.A97q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A97q = Testing.A97q.Replace("ё", "е")
            Testing.A97q = Testing.A97q.Replace("Ё", "Е")
            ' This is a containment test, not an equality test. For example, a reply of "Г.
            ' МОСКВА" holds "МОСКВА" at position 4, so no error is counted. A blank reply makes
            ' InStr return 0, which counts as an error.
            If InStr(Testing.A97q, Testing.A97, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If

        ' Questions 98 to 100 repeat the same steps with txtA2, txtA3 and txtA4.
        If Testing.CountQBT >= 98 Then
            Testing.A98 = Testing.A98.ToUpper()
            Testing.A98 = Testing.A98.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A98 = Testing.A98.Replace("ё", "е")
            Testing.A98 = Testing.A98.Replace("Ё", "Е")
            Testing.A98q = Testing.txtA2.Text
            Testing.B98q = Testing.txtA2.Text
            Testing.A98q = Testing.A98q.ToUpper()
            Testing.A98q = Testing.A98q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A98q = Testing.A98q.Replace("ё", "е")
            Testing.A98q = Testing.A98q.Replace("Ё", "Е")
            If InStr(Testing.A98q, Testing.A98, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If

        If Testing.CountQBT >= 99 Then
            Testing.A99 = Testing.A99.ToUpper()
            Testing.A99 = Testing.A99.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A99 = Testing.A99.Replace("ё", "е")
            Testing.A99 = Testing.A99.Replace("Ё", "Е")
            Testing.A99q = Testing.txtA3.Text
            Testing.B99q = Testing.txtA3.Text
            Testing.A99q = Testing.A99q.ToUpper()
            Testing.A99q = Testing.A99q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A99q = Testing.A99q.Replace("ё", "е")
            Testing.A99q = Testing.A99q.Replace("Ё", "Е")
            If InStr(Testing.A99q, Testing.A99, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If

        If Testing.CountQBT >= 100 Then
            Testing.A100 = Testing.A100.ToUpper()
            Testing.A100 = Testing.A100.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A100 = Testing.A100.Replace("ё", "е")
            Testing.A100 = Testing.A100.Replace("Ё", "Е")
            Testing.A100q = Testing.txtA4.Text
            Testing.B100q = Testing.txtA4.Text
            Testing.A100q = Testing.A100q.ToUpper()
            Testing.A100q = Testing.A100q.Trim(" "c, "."c, ","c, "-"c, "!"c, "?"c, "%"c, "№"c, "("c, ")"c, ":"c, ";"c, "^"c, "&"c, "*"c, "_"c, "+"c, "="c, "/"c, "\"c, "<"c, ">"c, "["c, "]"c, "{"c, "}"c, "$"c)
            Testing.A100q = Testing.A100q.Replace("ё", "е")
            Testing.A100q = Testing.A100q.Replace("Ё", "Е")
            If InStr(Testing.A100q, Testing.A100, CompareMethod.Text) <= 0 Then
                Testing.Errors += 1
            End If
        End If

        ' The caption changes only when the test runs past question 104 and has at most 112
        ' questions.
        If (Testing.CountQBT > 104) And (Testing.CountQBT <= 112) Then
            Testing.gbSteps.Text = "Этап 14 из 14"
        End If

        ' Clearing happens whether or not any question was graded, so the next step starts with
        ' blank boxes and "-" captions.
        Testing.EraseTxt()
        Testing.gbQ1.Text = "-"
        Testing.gbQ2.Text = "-"
        Testing.gbQ3.Text = "-"
        Testing.gbQ4.Text = "-"
        Testing.gbQ5.Text = "-"
        Testing.gbQ6.Text = "-"
        Testing.gbQ7.Text = "-"
        Testing.gbQ8.Text = "-"
    End Sub

End Class
