Public Class TestingTests
    <Fact>
    Sub TakingATestShowsGradeAndWritesJournal()
        Run(Sub()
                Dim dir As String = NewDataFolder()
                StartTest(WriteBtb(dir, 10), 10)
                Answer("ответ 1", "ответ 2", "ответ 3", "ответ 4", "ответ 5", "ответ 6", "ответ 7", "ответ 8")
                Forms.Testing.btnForward.PerformClick()
                Answer("ответ 9", "неверно")
                Forms.Testing.btnForward.PerformClick()

                Assert.Equal("Правильных ответов 9 из 10", Forms.StartBT.lblPoints.Text)
                Assert.StartsWith("Тест сдан на ОТЛИЧНО", Forms.StartBT.lblInfo.Text)
                Dim row As ListViewItem = Forms.JournalBT.lvJournal.Items(0)
                Assert.Equal({"1", "Иван", "История", "9 /10", "1", "Отлично"},
                             {row.SubItems(0).Text, row.SubItems(1).Text, row.SubItems(2).Text, row.SubItems(4).Text, row.SubItems(5).Text, row.SubItems(6).Text})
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
                Answer("неверно", "Ответ 10.")
                Forms.Testing.btnFindErrors.PerformClick()

                Assert.Equal(Color.Red, Forms.Testing.txtA1.BackColor)
                Assert.Equal(Color.White, Forms.Testing.txtA2.BackColor)
                Assert.Equal(1, Forms.Testing.Errors)
            End Sub)
    End Sub
End Class
