''' <summary>
''' Drives SelectTest, EditorBT, JournalBT, Options and the dialogs as a user would, each test
''' inside Run on the shared UI thread with the default forms disposed afterwards. A click that
''' opens a modal window or file dialog returns only when that window closes. So WhenShown or
''' PickFile is armed first, and its timer acts from inside the modal loop. Results are read back
''' from controls and from options.txt and stat.txt.
''' </summary>
Public Class SelectTestTests
    <Fact>
    Sub ChoosingATest()
        Run(Sub()
                Dim dir As String = NewDataFolder()
                Dim file As String = WriteBtb(dir, 3)
                ' Two empty lines are appended. After selection the count must still read 3 and
                ' the saved bytes must still match, so blank lines are not counted as questions
                ' and the file is not rewritten.
                IO.File.AppendAllText(file, vbCrLf & vbCrLf)
                Dim bytes() As Byte = IO.File.ReadAllBytes(file)
                Dim s As SelectTest = Forms.SelectTest
                s.Show()

                ' OK with no file chosen is expected to show «Файл не выбран» and not open
                ' Testing; the timer closes the box so the click can return.
                WhenShown(Function() OpenForm("MessageBoxForm"), Sub(f)
                                                                    Assert.Equal("Файл не выбран", f.Text)
                                                                    f.Close()
                                                                End Sub)
                s.OK_Button.PerformClick()
                Assert.Null(OpenForm("Testing"))

                PickFile(s.OpenFileDialog1, file)
                s.btnSelectTest.PerformClick()
                Assert.Equal({"test.btb", "3"}, {s.lblSelTest2.Text, s.lblCountQuest.Text})
                Assert.Equal(bytes, IO.File.ReadAllBytes(file))

                ' With no name given, Testing is expected to show «неизвестный».
                s.txtWhoIs.Text = ""
                Dim user As String = Nothing
                ' Testing opens modally from OK; closing it lets the click return.
                WhenShown(Function() OpenForm("Testing"), Sub(f)
                                                             user = Forms.Testing.lblUsername.Text
                                                             f.Close()
                                                         End Sub)
                s.OK_Button.PerformClick()
                Assert.Equal("неизвестный", user)
                Assert.False(Forms.Testing.TimerElapsed.Enabled)

                ' The five lines are in the order OptionsTests checks: cbWelcome, txtWelcome,
                ' cbErrors, cbDontBack, tbFontSize.
                IO.File.WriteAllLines(Path.Combine(dir, "options.txt"), {"True", "Пётр", "False", "False", "0"})
                ' Disposing makes Forms.SelectTest a new instance, whose loading must read the
                ' name from options.txt.
                s.Dispose()
                Forms.SelectTest.Show()
                Assert.Equal("Пётр", Forms.SelectTest.txtWhoIs.Text)
            End Sub)
    End Sub
End Class

Public Class EditorTests
    <Fact>
    Sub EditorWritesOpensAndItsTestCanBeTaken()
        Run(Sub()
                Dim file As String = Path.Combine(NewDataFolder(), "editor.btb")
                Dim e As EditorBT = Forms.EditorBT
                e.Show()
                e.txtTheme.Text = "География"
                e.txtAuthor.Text = "Автор"
                e.numTimeLimit.Value = 60
                For n As Integer = 1 To 5
                    ' The saved file shows «Вопрос 1» on one line, so the line break inside each
                    ' question is expected to become a space.
                    e.txtQuestEditor.Text = "Вопрос" & vbNewLine & n
                    e.txtAnswerEditor.Text = "ответ " & n
                    e.btnAddItemEditor.PerformClick()
                Next
                ' Deleting items 4 and 5 together leaves questions 1 to 3.
                e.lvEditor.Items(3).Selected = True
                e.lvEditor.Items(4).Selected = True
                e.toolDeleteSelectedItems.PerformClick()
                PumpUntil(Function() e.ssQuestN.Text = "Вопросов: 3")
                Assert.Equal("Вопросов: 3", e.ssQuestN.Text)

                ' The first save is cancelled in its dialog; only the second writes the file.
                PickFile(e.SaveFileDialog1, Nothing)
                e.toolSaveTest.PerformClick()
                PickFile(e.SaveFileDialog1, file)
                e.toolSaveTest.PerformClick()
                Dim lines() As String = IO.File.ReadAllLines(file)
                ' Even with three questions the file has 205 lines: theme, author, time limit, an
                ' empty line, the question and answer pairs, then an empty line.
                Assert.Equal(205, lines.Length)
                Assert.Equal({"География", "Автор", "60", "", "Вопрос 1", "ответ 1", "Вопрос 2", "ответ 2", "Вопрос 3", "ответ 3", ""}, lines.Take(11))

                e.toolNewTest.PerformClick()
                PickFile(e.OpenFileDialog1, file)
                e.toolOpenTest.PerformClick()
                Assert.Equal({"География", "Автор", "60", "3", "Вопрос 3", "ответ 3"}, {e.txtTheme.Text, e.txtAuthor.Text, e.numTimeLimit.Value.ToString(), e.lvEditor.Items.Count.ToString(), e.lvEditor.Items(2).Text, e.lvEditor.Items(2).SubItems(1).Text})

                ' The saved file is taken through SelectTest: three right answers fill one stage
                ' and Forward ends it.
                TakeTestFromSelectTest(file, Sub(f)
                                                 Answer(RightAnswers(1, 3))
                                                 Forms.Testing.btnForward.PerformClick()
                                             End Sub)
                Assert.Equal("Правильных ответов 3 из 3", Forms.StartBT.lblPoints.Text)

                ' No dialog is armed, so this save must reuse the earlier path. With its folder
                ' deleted the save must fail, report «Тест не сохранен» and leave the toolbar
                ' enabled.
                Directory.Delete(Path.GetDirectoryName(file), True)
                e.toolSaveTest.PerformClick()
                Assert.StartsWith("Тест не сохранен", e.ssInfoMessage.Text)
                Assert.True(e.tsEditor.Enabled)
            End Sub)
    End Sub
End Class

Public Class JournalTests
    <Fact>
    Sub JournalLoadsWrapsAndErases()
        Run(Sub()
                Dim statFile As String = Path.Combine(NewDataFolder(), "stat.txt")
                ' The array holds twenty journal rows of seven cells, then cell 140 with the index
                ' of the last row written.
                Dim stat(140) As String
                For r As Integer = 0 To 19
                    stat(7 * r) = (r + 1).ToString()
                    stat(7 * r + 1) = "Ученик " & r
                Next
                ' Starting from 18, the first ViewResult writes row 19 and the second wraps to row
                ' 0, storing 0 and leaving row 1 as it was.
                stat(140) = "18"
                IO.File.WriteAllLines(statFile, stat, Text.Encoding.UTF8)
                Forms.StartBT.Show()
                Dim j As JournalBT = Forms.JournalBT
                Assert.Equal("Ученик 5", j.lvJournal.Items(5).SubItems(1).Text)

                Dim t As Testing = Forms.Testing
                t.UserBTest = "Иван"
                t.ThemeB = "История"
                t.CountQBT = 5
                t.ViewResult()
                t.ViewResult()
                Assert.Equal({"Иван", "Иван", "Ученик 1"}, {j.lvJournal.Items(19).SubItems(1).Text, j.lvJournal.Items(0).SubItems(1).Text, j.lvJournal.Items(1).SubItems(1).Text})
                Assert.Equal("0", IO.File.ReadAllLines(statFile)(140))

                ' Erase must blank all 140 cells and cut stat.txt down to one empty line.
                Forms.StartBT.btnJournal.PerformClick()
                j.btnErase.PerformClick()
                For r As Integer = 0 To 19
                    For c As Integer = 0 To 6
                        Assert.Equal("", j.lvJournal.Items(r).SubItems(c).Text)
                    Next
                Next
                Assert.Equal({""}, IO.File.ReadAllLines(statFile))
            End Sub)
    End Sub
End Class

Public Class OptionsTests
    <Fact>
    Sub OptionsAreSavedReadAndUsedByTesting()
        ' Each trackbar value is mapped to the font size the answer boxes must get.
        Dim sizes As New Dictionary(Of Integer, Single) From {{1, 9}, {0, 11}, {-1, 14}}
        Run(Sub()
                Dim dir As String = NewDataFolder()
                Dim file As String = WriteBtb(dir, 10)
                For Each font In sizes
                    Dim o As Options = Forms.Options
                    o.Show()
                    o.cbWelcome.Checked = True
                    o.txtWelcome.Text = "Пётр"
                    o.cbErrors.Checked = True
                    o.cbDontBack.Checked = True
                    o.tbFontSize.Value = font.Key
                    o.OK_Button.PerformClick()
                    StartTest(file, 10)
                    ' With cbErrors and cbDontBack checked, Find errors and Back must both be
                    ' disabled.
                    Assert.Equal({False, False}, {Forms.Testing.btnFindErrors.Enabled, Forms.Testing.btnBack.Enabled})
                    Assert.Equal(font.Value, Forms.Testing.txtA1.Font.Size)
                    Forms.Testing.Close()
                Next
                Assert.Equal({"True", "Пётр", "True", "True", "-1"}, IO.File.ReadAllLines(Path.Combine(dir, "options.txt")))
                Assert.Equal("Пётр", Forms.StartBT.lblWelcome.Text)

                Dim again As Options = Forms.Options
                again.Show()
                ' A new Options must read the saved values back into its controls.
                Assert.Equal({"True", "Пётр", "True", "True", "-1"}, {again.cbWelcome.Checked.ToString(), again.txtWelcome.Text, again.cbErrors.Checked.ToString(), again.cbDontBack.Checked.ToString(), again.tbFontSize.Value.ToString()})
            End Sub)
    End Sub
End Class

Public Class DialogTests
    <Fact>
    Sub LicenseShowsLicenseText()
        Run(Sub()
                ' license.txt is read relative to the current directory, so that directory is set
                ' to the test output folder.
                Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                Assert.True(IO.File.Exists("license.txt"))
                Forms.License.Show()
                Assert.Equal(IO.File.ReadAllText("license.txt"), Forms.License.txtLicense.Text)
            End Sub)
    End Sub

    <Fact>
    Sub AboutOpensFromMenuAndOkCloses()
        Run(Sub()
                NewDataFolder()
                Forms.StartBT.Show()
                Dim title As String = Nothing
                ' About opens modally from the menu; the timer records its title and presses OK,
                ' which must hide the window.
                WhenShown(Function() OpenForm("About"), Sub(f)
                                                           title = f.Text
                                                           Forms.About.btnOK.PerformClick()
                                                       End Sub)
                Forms.StartBT.mnuAbout.PerformClick()
                Assert.Equal("О программе", title)
                Assert.False(Forms.About.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub ExitClosesAllFormsWithHiddenJournal()
        Run(Sub()
                NewDataFolder()
                Forms.StartBT.Show()
                ' The hidden journal still counts as an open form, and Exit must close it with the
                ' rest. Because Exit ends the message loops, this test needs a thread of its own.
                Assert.Contains(Forms.JournalBT, Application.OpenForms.Cast(Of Form))
                Forms.StartBT.mnuExit.PerformClick()
                Assert.Empty(Application.OpenForms)
            End Sub, ownThread:=True)
    End Sub
End Class
