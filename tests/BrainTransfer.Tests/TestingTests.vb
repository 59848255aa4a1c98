''' <summary>
''' Takes tests in the Testing window and checks the grade on StartBT, the journal row and stat.txt.
''' Questions come eight to a stage. Forward submits the stage on screen, the last Forward ends and
''' grades the test, and Back returns to the stage before. WriteBtb makes «ответ n» the right answer
''' to question n, so RightAnswers supplies right input for any range and «неверно» is wrong.
''' </summary>
Public Class TestingTests
    <Fact>
    Sub TakingATestShowsGradeAndWritesJournal()
        Run(Sub()
                Dim dir As String = NewDataFolder()
                StartTest(WriteBtb(dir, 10), 10)
                ' Stage 1 is all right; stage 2 has question 9 right and question 10 wrong.
                Answer("ответ 1", "ответ 2", "ответ 3", "ответ 4", "ответ 5", "ответ 6", "ответ 7", "ответ 8")
                Forms.Testing.btnForward.PerformClick()
                Answer("ответ 9", "неверно")
                Forms.Testing.btnForward.PerformClick()

                ' One error in ten is expected to grade ОТЛИЧНО, the same band that one error gets
                ' in GradeBandsAndUnknownUser.
                Assert.Equal("Правильных ответов 9 из 10", Forms.StartBT.lblPoints.Text)
                Assert.StartsWith("Тест сдан на ОТЛИЧНО", Forms.StartBT.lblInfo.Text)
                Dim row As ListViewItem = Forms.JournalBT.lvJournal.Items(0)
                ' Column 3 is left unchecked. Column 4 holds «9 /10», column 5 the error count and
                ' column 6 the grade.
                Assert.Equal({"1", "Иван", "История", "9 /10", "1", "Отлично"},
                             {row.SubItems(0).Text, row.SubItems(1).Text, row.SubItems(2).Text, row.SubItems(4).Text, row.SubItems(5).Text, row.SubItems(6).Text})
                ' The first journal row fills cells 0 to 6 of stat.txt, and cell 140 now holds row
                ' index 0.
                Dim stat() As String = File.ReadAllLines(Path.Combine(dir, "stat.txt"))
                Assert.Equal("Иван", stat(1))
                Assert.Equal("Отлично", stat(6))
                Assert.Equal("0", stat(140))
            End Sub)
    End Sub

    <Fact>
    Sub FindErrorsMarksWrongAnswersOfStageOnScreen()
        Run(Sub()
                StartTest(WriteBtb(NewDataFolder(), 10), 10)
                Answer("неверно", "ответ 2", "ответ 3", "ответ 4", "ответ 5", "ответ 6", "ответ 7", "ответ 8")
                Forms.Testing.btnForward.PerformClick()
                ' Question 9 is wrong. «Ответ 10.» differs only in case and a trailing period,
                ' which the check ignores.
                Answer("неверно", "Ответ 10.")
                Forms.Testing.btnFindErrors.PerformClick()

                ' Only the stage on screen is marked, and Errors keeps the one error from stage 1
                ' because CheckErr leaves it unchanged.
                Assert.Equal(Color.Red, Forms.Testing.txtA1.BackColor)
                Assert.Equal(Color.White, Forms.Testing.txtA2.BackColor)
                Assert.Equal(1, Forms.Testing.Errors)
            End Sub)
    End Sub
End Class

Public Class TestRunTests
    <Fact>
    Sub BackReturnsToStageOneWithItsAnswers()
        Run(Sub()
                StartTest(WriteBtb(NewDataFolder(), 12), 12)
                Dim t As Testing = Forms.Testing
                Answer("неверно", "ответ 2", "ответ 3", "ответ 4", "ответ 5", "ответ 6", "ответ 7", "ответ 8")
                t.btnForward.PerformClick()
                Answer(RightAnswers(9, 4))
                ' Back is expected to undo the count of stage 1. Its answers come back, Errors and
                ' ForwSteps return to 0, and the stage 2 answers are kept for the next Forward.
                t.btnBack.PerformClick()

                Assert.Equal({"Вопрос №1", "Этап 1 из 2", "Вопрос 1", "неверно", "ответ 8"}, {t.gbQ1.Text, t.gbSteps.Text, t.lblQ1.Text, t.txtA1.Text, t.txtA8.Text})
                Assert.Equal(0, t.Errors)
                Assert.Equal(0, t.ForwSteps)
                t.btnForward.PerformClick()
                Assert.Equal("ответ 9", t.txtA1.Text)
                t.btnForward.PerformClick()
                ' Stage 1 is counted again with its one wrong answer, plus four right in stage 2:
                ' 11 of 12.
                Assert.Equal("Правильных ответов 11 из 12", Forms.StartBT.lblPoints.Text)
            End Sub)
    End Sub

    <Fact>
    Sub SecondTestOfARunStartsAtQuestionOne()
        Run(Sub()
                Dim dir As String = NewDataFolder()
                Dim t As Testing = Forms.Testing
                Forms.StartBT.Show()
                TakeTestFromSelectTest(WriteBtb(dir, 2), Sub(f)
                                                             Answer(RightAnswers(1, 2))
                                                             t.btnForward.PerformClick()
                                                         End Sub)
                Assert.Equal("Правильных ответов 2 из 2", Forms.StartBT.lblPoints.Text)

                TakeTestFromSelectTest(WriteBtb(dir, 10), Sub(f)
                                                              ' After a two-question test, the next test's labels
                                                              ' start again at question 1.
                                                              Assert.Equal({"Вопрос №1", "Вопрос №2", "Вопрос №3", "Вопрос №4", "Вопрос №5", "Вопрос №6", "Вопрос №7", "Вопрос №8"},
                                                                           {t.gbQ1.Text, t.gbQ2.Text, t.gbQ3.Text, t.gbQ4.Text, t.gbQ5.Text, t.gbQ6.Text, t.gbQ7.Text, t.gbQ8.Text})
                                                              Answer(RightAnswers(1, 2))
                                                              ' Back on the first stage is expected to show a
                                                              ' message box, accepted here, and to stay on that
                                                              ' stage.
                                                              t.btnBack.PerformClick()
                                                              WhenShown(Function() OpenForm("MessageBoxForm"), Sub(m) m.AcceptButton.PerformClick())
                                                              t.btnForward.PerformClick()
                                                              Assert.Equal({"Этап 2 из 2", "", ""}, {t.gbSteps.Text, t.txtA1.Text, t.txtA2.Text})
                                                              f.Close()
                                                          End Sub)
            End Sub)
    End Sub

    <Fact>
    Sub TimeLimitGradesStagesLeftAndCloses()
        Run(Sub()
                ' A time limit of 2 must run out within PumpUntil's ten seconds. The test then
                ' ends by itself and counts the seven unanswered questions as wrong: 3 of 10.
                StartTest(WriteBtb(NewDataFolder(), 10, 2), 10)
                Dim t As Testing = Forms.Testing
                Answer(RightAnswers(1, 3))
                PumpUntil(Function() Not t.Visible)

                Assert.False(t.Visible)
                Assert.Equal("Правильных ответов 3 из 10", Forms.StartBT.lblPoints.Text)
                Assert.StartsWith("Неудовлетворительный", Forms.StartBT.lblInfo.Text)
            End Sub)
    End Sub

    <Fact>
    Sub TwentyQuestionsTakeThreeStages()
        Run(Sub()
                ' Twenty questions split 8, 8 and 4, so stage 3 enables only the first four boxes.
                StartTest(WriteBtb(NewDataFolder(), 20), 20)
                Dim t As Testing = Forms.Testing
                Assert.Equal("Этап 1 из 3", t.gbSteps.Text)
                Answer(RightAnswers(1, 8))
                t.btnForward.PerformClick()
                Assert.Equal("Этап 2 из 3", t.gbSteps.Text)
                Answer(RightAnswers(9, 8))
                t.btnForward.PerformClick()
                Assert.Equal("Этап 3 из 3", t.gbSteps.Text)
                Assert.Equal({True, False, False, False, False}, {t.gbQ4.Enabled, t.gbQ5.Enabled, t.gbQ6.Enabled, t.gbQ7.Enabled, t.gbQ8.Enabled})
                Answer(RightAnswers(17, 4))
                t.btnForward.PerformClick()

                Assert.False(t.Visible)
                Assert.Equal("Правильных ответов 20 из 20", Forms.StartBT.lblPoints.Text)
            End Sub)
    End Sub

    <Fact>
    Sub AnswerCheckRule()
        ' correct answer, typed answer, counted right
        Dim cases = {({"Москва", "город Москва", "1"}), ({"Ёлка", "елка", "1"}), ({"Москва", " (москва)!", "1"}),
                     ({"лес", "", "0"}), ({"лес", "поле", "0"})}
        Run(Sub()
                Dim dir As String = NewDataFolder()
                Dim file As String = Path.Combine(dir, "one.btb")
                For Each c In cases
                    IO.File.WriteAllLines(file, {"Тема", "Автор", "0", "", "Вопрос", c(0)}, Text.Encoding.UTF8)
                    StartTest(file, 1)
                    Answer(c(1))
                    Forms.Testing.btnForward.PerformClick()
                    Assert.True("Правильных ответов " & c(2) & " из 1" = Forms.StartBT.lblPoints.Text, String.Join(" / ", c))
                Next
            End Sub)
    End Sub

    <Fact>
    Sub GradeBandsAndUnknownUser()
        Dim bands = {"Отлично", "Хорошо", "Удовлетворительно", "Неудовлетворительно", "Провал"}
        Run(Sub()
                NewDataFolder()
                ' Errors is set directly before ViewResult: with 5 questions, 1 to 5 errors give
                ' the five bands in order.
                For errors As Integer = 1 To 5
                    Dim t As Testing = Forms.Testing
                    t.UserBTest = "неизвестный"
                    t.ThemeB = "История"
                    t.CountQBT = 5
                    t.Errors = errors
                    t.ViewResult()
                    Assert.Equal(bands(errors - 1), t.Itogo)
                Next
                ' For the user «неизвестный», StartBT's welcome is expected to fall back to a
                ' generic line.
                Assert.Equal("Ваше тестирование завершено", Forms.StartBT.lblWelcome.Text)
            End Sub)
    End Sub
End Class
