''' <summary>
''' Grades the second page of eight answers on the Testing form and moves it on to the third page.
''' For each of questions 9 through 16 that exists, meaning CountQBT is at least that number, the
''' stored expected answer and the text typed into the matching box txtA1–txtA8 are both normalized
''' the same way. Normalizing uppercases the text, strips spaces and punctuation from both ends, and
''' folds Ё to Е. A typed answer that does not contain the expected one adds one to Errors. The
''' method then sets the stage caption from CountQBT, calls EraseTxt, refills the same eight boxes
''' from B17q–B24q, and loads the captions and question texts for questions 17–24. The typed answers
''' have to be read before EraseTxt and the refill, because the next page reuses the same eight
''' boxes.
''' </summary>
Public Class Step2
    Public Sub Quest9_16()

        With Testing
            ' CountQBT decides which blocks run: with CountQBT = 12, questions 9–12 are graded and
            ' 13–16 are skipped, so unused boxes never add errors.
            If .CountQBT >= 9 Then
                ' The expected answer is normalized in place, so after this call A9 holds its
                ' uppercased, trimmed form rather than the original.
                .A9 = .A9.ToUpper
                ' Trim only removes these characters at the ends, so interior punctuation stays:
                ' "(ответ)." becomes "ОТВЕТ", but "А-Б" keeps its hyphen.
                .A9 = .A9.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A9 = .A9.Replace("ё", "е")
                .A9 = .A9.Replace("Ё", "Е")
                .A9q = .txtA1.Text
                ' B9q keeps the typed text exactly as entered, while A9q is normalized for
                ' grading; the B fields for 17–24 are what get written back into the boxes below.
                .B9q = .txtA1.Text
                .A9q = .A9q.ToUpper
                .A9q = .A9q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A9q = .A9q.Replace("ё", "е")
                .A9q = .A9q.Replace("Ё", "Е")
                ' InStr returns the 1-based position of A9 inside A9q, or 0 when it is absent, so
                ' this tests containment rather than equality. With expected "Москва" and typed
                ' "город Москва!", the normalized "ГОРОД МОСКВА" contains "МОСКВА" and no error is
                ' added. CompareMethod.Text also makes the match case-insensitive.
                If InStr(.A9q, .A9, CompareMethod.Text) <= 0 Then .Errors += 1
            End If
            ' Same steps as question 9, now pairing question 10 with the second box txtA2; each
            ' later block shifts both by one, ending with question 16 and txtA8.
            If .CountQBT >= 10 Then
                .A10 = .A10.ToUpper
                .A10 = .A10.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A10 = .A10.Replace("ё", "е")
                .A10 = .A10.Replace("Ё", "Е")
                .A10q = .txtA2.Text
                .B10q = .txtA2.Text
                .A10q = .A10q.ToUpper
                .A10q = .A10q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A10q = .A10q.Replace("ё", "е")
                .A10q = .A10q.Replace("Ё", "Е")
                If InStr(.A10q, .A10, CompareMethod.Text) <= 0 Then .Errors += 1
            End If
            If .CountQBT >= 11 Then
                .A11 = .A11.ToUpper
                .A11 = .A11.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A11 = .A11.Replace("ё", "е")
                .A11 = .A11.Replace("Ё", "Е")
                .A11q = .txtA3.Text
                .B11q = .txtA3.Text
                .A11q = .A11q.ToUpper
                .A11q = .A11q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A11q = .A11q.Replace("ё", "е")
                .A11q = .A11q.Replace("Ё", "Е")
                If InStr(.A11q, .A11, CompareMethod.Text) <= 0 Then .Errors += 1
            End If
            If .CountQBT >= 12 Then
                .A12 = .A12.ToUpper
                .A12 = .A12.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A12 = .A12.Replace("ё", "е")
                .A12 = .A12.Replace("Ё", "Е")
                .A12q = .txtA4.Text
                .B12q = .txtA4.Text
                .A12q = .A12q.ToUpper
                .A12q = .A12q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A12q = .A12q.Replace("ё", "е")
                .A12q = .A12q.Replace("Ё", "Е")
                If InStr(.A12q, .A12, CompareMethod.Text) <= 0 Then .Errors += 1
            End If
            If .CountQBT >= 13 Then
                .A13 = .A13.ToUpper
                .A13 = .A13.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A13 = .A13.Replace("ё", "е")
                .A13 = .A13.Replace("Ё", "Е")
                .A13q = .txtA5.Text
                .B13q = .txtA5.Text
                .A13q = .A13q.ToUpper
                .A13q = .A13q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A13q = .A13q.Replace("ё", "е")
                .A13q = .A13q.Replace("Ё", "Е")
                If InStr(.A13q, .A13, CompareMethod.Text) <= 0 Then .Errors += 1
            End If
            If .CountQBT >= 14 Then
                .A14 = .A14.ToUpper
                .A14 = .A14.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A14 = .A14.Replace("ё", "е")
                .A14 = .A14.Replace("Ё", "Е")
                .A14q = .txtA6.Text
                .B14q = .txtA6.Text
                .A14q = .A14q.ToUpper
                .A14q = .A14q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A14q = .A14q.Replace("ё", "е")
                .A14q = .A14q.Replace("Ё", "Е")
                If InStr(.A14q, .A14, CompareMethod.Text) <= 0 Then .Errors += 1
            End If
            If .CountQBT >= 15 Then
                .A15 = .A15.ToUpper
                .A15 = .A15.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A15 = .A15.Replace("ё", "е")
                .A15 = .A15.Replace("Ё", "Е")
                .A15q = .txtA7.Text
                .B15q = .txtA7.Text
                .A15q = .A15q.ToUpper
                .A15q = .A15q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A15q = .A15q.Replace("ё", "е")
                .A15q = .A15q.Replace("Ё", "Е")
                If InStr(.A15q, .A15, CompareMethod.Text) <= 0 Then .Errors += 1
            End If
            If .CountQBT >= 16 Then
                .A16 = .A16.ToUpper
                .A16 = .A16.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A16 = .A16.Replace("ё", "е")
                .A16 = .A16.Replace("Ё", "Е")
                .A16q = .txtA8.Text
                .B16q = .txtA8.Text
                .A16q = .A16q.ToUpper
                .A16q = .A16q.Trim(New Char() {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"})
                .A16q = .A16q.Replace("ё", "е")
                .A16q = .A16q.Replace("Ё", "Е")
                If InStr(.A16q, .A16, CompareMethod.Text) <= 0 Then .Errors += 1
            End If
            ' The second number in the caption is CountQBT divided by 8 and rounded up, one stage
            ' per eight questions: CountQBT = 30 falls in 25–32 and gives "Этап 3 из 4". A value
            ' of 16 or less, or above 112, matches no branch, so the caption keeps its previous
            ' text.
            If .CountQBT > 16 And .CountQBT <= 24 Then
                .gbSteps.Text = "Этап 3 из 3"
            ElseIf .CountQBT > 24 And .CountQBT <= 32 Then
                .gbSteps.Text = "Этап 3 из 4"
            ElseIf .CountQBT > 32 And .CountQBT <= 40 Then
                .gbSteps.Text = "Этап 3 из 5"
            ElseIf .CountQBT > 40 And .CountQBT <= 48 Then
                .gbSteps.Text = "Этап 3 из 6"
            ElseIf .CountQBT > 48 And .CountQBT <= 56 Then
                .gbSteps.Text = "Этап 3 из 7"
            ElseIf .CountQBT > 56 And .CountQBT <= 64 Then
                .gbSteps.Text = "Этап 3 из 8"
            ElseIf .CountQBT > 64 And .CountQBT <= 72 Then
                .gbSteps.Text = "Этап 3 из 9"
            ElseIf .CountQBT > 72 And .CountQBT <= 80 Then
                .gbSteps.Text = "Этап 3 из 10"
            ElseIf .CountQBT > 80 And .CountQBT <= 88 Then
                .gbSteps.Text = "Этап 3 из 11"
            ElseIf .CountQBT > 88 And .CountQBT <= 96 Then
                .gbSteps.Text = "Этап 3 из 12"
            ElseIf .CountQBT > 96 And .CountQBT <= 104 Then
                .gbSteps.Text = "Этап 3 из 13"
            ElseIf .CountQBT > 104 And .CountQBT <= 112 Then
                .gbSteps.Text = "Этап 3 из 14"
            End If
            ' EraseTxt runs only after all eight boxes have been read above and before they are
            ' refilled; moving it earlier would grade whatever it leaves behind.
            .EraseTxt()

            ' Box n now stands for question 16 + n, so txtA1 shows B17q, the raw answer held for
            ' question 17.
            .txtA1.Text = .B17q
            .txtA2.Text = .B18q
            .txtA3.Text = .B19q
            .txtA4.Text = .B20q
            .txtA5.Text = .B21q
            .txtA6.Text = .B22q
            .txtA7.Text = .B23q
            .txtA8.Text = .B24q

            ' Group captions are renumbered to match the new mapping of boxes to questions 17–24.
            .gbQ1.Text = "Вопрос №17"
            .gbQ2.Text = "Вопрос №18"
            .gbQ3.Text = "Вопрос №19"
            .gbQ4.Text = "Вопрос №20"
            .gbQ5.Text = "Вопрос №21"
            .gbQ6.Text = "Вопрос №22"
            .gbQ7.Text = "Вопрос №23"
            .gbQ8.Text = "Вопрос №24"

            ' An empty question text disables its group box so nothing can be entered for it, and
            ' the label keeps whatever text it showed before; a non-empty text is shown in the
            ' label.
            If .Q17 <> "" Then
                .lblQ1.Text = .Q17
            Else : .gbQ1.Enabled = False
            End If
            If .Q18 <> "" Then
                .lblQ2.Text = .Q18
            Else : .gbQ2.Enabled = False
            End If
            If .Q19 <> "" Then
                .lblQ3.Text = .Q19
            Else : .gbQ3.Enabled = False
            End If
            If .Q20 <> "" Then
                .lblQ4.Text = .Q20
            Else : .gbQ4.Enabled = False
            End If
            If .Q21 <> "" Then
                .lblQ5.Text = .Q21
            Else : .gbQ5.Enabled = False
            End If
            If .Q22 <> "" Then
                .lblQ6.Text = .Q22
            Else : .gbQ6.Enabled = False
            End If
            If .Q23 <> "" Then
                .lblQ7.Text = .Q23
            Else : .gbQ7.Enabled = False
            End If
            If .Q24 <> "" Then
                .lblQ8.Text = .Q24
            Else : .gbQ8.Enabled = False
            End If
        End With
    End Sub
End Class
