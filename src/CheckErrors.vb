''' <summary>
''' Find errors in the test window: marks red the answer boxes of the stage on screen that the
''' Step handlers would count as errors, and white the others. It changes neither Errors nor any
''' A, Aq or B field.
''' </summary>
Public Class CheckErrors
    Dim TrimChars() As Char = {" ", ".", ",", "-", "!", "?", "%", "№", "(", ")", ":", ";", "^", "&", "*", "_", "+", "=", "/", "\", "<", ">", "[", "]", "{", "}", "$"}

    Sub CheckErr()
        Dim boxes() As TextBox = {Testing.txtA1, Testing.txtA2, Testing.txtA3, Testing.txtA4, Testing.txtA5, Testing.txtA6, Testing.txtA7, Testing.txtA8}
        For i As Integer = 1 To 8
            ' ForwSteps stages are already submitted, so box i holds question 8·ForwSteps + i.
            Dim n As Integer = 8 * Testing.ForwSteps + i
            boxes(i - 1).BackColor = Color.White
            If n <= Testing.CountQBT And n <= 100 Then
                Dim answer As String = Normalize(CallByName(Testing, "A" & n, CallType.Get))
                If InStr(Normalize(boxes(i - 1).Text), answer, CompareMethod.Text) <= 0 Then
                    boxes(i - 1).BackColor = Color.Red
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The same steps as the Step handlers: upper case, the listed characters trimmed at both
    ''' ends, ё folded to е.
    ''' </summary>
    Function Normalize(ByVal s As String) As String
        Return s.ToUpper.Trim(TrimChars).Replace("ё", "е").Replace("Ё", "Е")
    End Function
End Class
