Imports System.Threading

''' <summary>
''' Test helpers: each test body runs on one UI thread, with the program's default forms fresh and a
''' data folder of its own.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Module Ui
    Function Forms() As BrainTransfer.My.MyProject.MyForms
        Return BrainTransfer.My.MyProject.Forms
    End Function

    ''' <summary>
    ''' Points ApplicationData at a new folder and lays out BrainTransfer/ there with the program's
    ''' own start-up code (an empty journal). Returns the BrainTransfer folder.
    ''' </summary>
    Function NewDataFolder() As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "bt-tests", Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", root)
        BrainTransfer.My.MyApplication.CreateDataFolder()
        Return Path.Combine(root, "BrainTransfer")
    End Function

    ''' <summary>
    ''' Writes a .btb file: theme, author, time limit, an empty line, then «Вопрос n» and
    ''' «ответ n» for each question.
    ''' </summary>
    Function WriteBtb(dir As String, count As Integer, Optional timeLimit As Integer = 0) As String
        Dim lines As New List(Of String) From {"История", "Автор", timeLimit.ToString(), ""}
        For n As Integer = 1 To count
            lines.Add("Вопрос " & n)
            lines.Add("ответ " & n)
        Next
        Dim file As String = Path.Combine(dir, "test.btb")
        IO.File.WriteAllLines(file, lines, Text.Encoding.UTF8)
        Return file
    End Function

    ''' <summary>
    ''' Starts the program's main window as the start does (its Load hides the journal), then
    ''' hands the test file to Testing the way SelectTest does and shows the test window.
    ''' </summary>
    Sub StartTest(file As String, count As Integer)
        Forms.StartBT.Show()
        Forms.SelectTest.SelTest = file
        Forms.SelectTest.UserBT = "Иван"
        Forms.SelectTest.CountQA = count
        Forms.Testing.Show()
    End Sub

    ''' <summary>
    ''' Takes a test as a user does: picks file in SelectTest, presses OK, and runs inTest on the
    ''' test window that SelectTest opens modally.
    ''' </summary>
    Sub TakeTestFromSelectTest(file As String, inTest As Action(Of Form))
        Dim s As SelectTest = Forms.SelectTest
        s.Show()
        PickFile(s.OpenFileDialog1, file)
        s.btnSelectTest.PerformClick()
        WhenShown(Function() OpenForm("Testing"), inTest)
        s.OK_Button.PerformClick()
    End Sub

    ''' <summary>
    ''' Types answers into the boxes of the stage on screen, box 1 first.
    ''' </summary>
    Sub Answer(ParamArray answers() As String)
        Dim boxes() As TextBox = {Forms.Testing.txtA1, Forms.Testing.txtA2, Forms.Testing.txtA3, Forms.Testing.txtA4, Forms.Testing.txtA5, Forms.Testing.txtA6, Forms.Testing.txtA7, Forms.Testing.txtA8}
        For i As Integer = 0 To answers.Length - 1
            boxes(i).Text = answers(i)
        Next
    End Sub

    ''' <summary>
    ''' The right answers to count questions from first on, as WriteBtb writes them.
    ''' </summary>
    Function RightAnswers(first As Integer, count As Integer) As String()
        Return Enumerable.Range(first, count).Select(Function(n) "ответ " & n).ToArray()
    End Function

    ''' <summary>
    ''' Runs a test body on the one STA thread that all tests share (Mono's WinForms hands async
    ''' results to the thread of the first form), then disposes the program's default forms, so the
    ''' next test gets them fresh. A test that ends the thread's message loops (Application.Exit) takes
    ''' a thread of its own. A failure inside a WhenShown action is thrown here.
    ''' </summary>
    Sub Run(body As Action, Optional ownThread As Boolean = False)
        Dim err As Exception = Nothing
        Dim test As Action = Sub()
                                 Try
                                     Application.DoEvents()
                                     body()
                                 Catch ex As Exception
                                     err = ex
                                 Finally
                                     For Each p In GetType(BrainTransfer.My.MyProject.MyForms).GetProperties().Where(Function(f) GetType(Form).IsAssignableFrom(f.PropertyType))
                                         p.SetValue(Forms, Nothing)
                                     Next
                                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         f.Dispose()
                                     Next
                                 End Try
                             End Sub
        If ownThread Then
            Dim t As New Thread(Sub() test())
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            t.Join()
        Else
            Using done As New ManualResetEventSlim()
                work.Add(Sub()
                             test()
                             done.Set()
                         End Sub)
                done.Wait()
            End Using
        End If
        If err Is Nothing Then err = shownError
        shownError = Nothing
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    Private ReadOnly work As Concurrent.BlockingCollection(Of Action) = StartUiThread()

    Function StartUiThread() As Concurrent.BlockingCollection(Of Action)
        Dim queue As New Concurrent.BlockingCollection(Of Action)
        Dim ready As New ManualResetEventSlim()
        Dim t As New Thread(Sub()
                                SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                ready.Set()
                                For Each a As Action In queue.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.Wait()
        Return queue
    End Function

    Private shownError As Exception

    ''' <summary>
    ''' Runs act on the form that find returns, once it is visible: a timer that the modal loop of
    ''' ShowDialog, MsgBox or a file dialog pumps, so a test gets past them. A failing act closes
    ''' the form, and Run throws its exception.
    ''' </summary>
    Sub WhenShown(find As Func(Of Form), act As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f As Form = find()
                                   If f Is Nothing OrElse Not f.Visible Then Return
                                   timer.Stop()
                                   Try
                                       act(f)
                                   Catch ex As Exception
                                       shownError = ex
                                       f.Close()
                                   End Try
                               End Sub
        timer.Start()
    End Sub

    Function OpenForm(typeName As String) As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = typeName)
    End Function

    ''' <summary>
    ''' Picks file in the file dialog once it shows, as a user types its name and presses Open or
    ''' Save; with file Nothing, presses Cancel.
    ''' </summary>
    Sub PickFile(dialog As FileDialog, file As String)
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
        Dim button As Button = field("openSaveButton")
        WhenShown(Function() button.FindForm(), Sub(f)
                                                    CType(field("fileNameComboBox"), ComboBox).Text = file
                                                    If file Is Nothing Then button = field("cancelButton")
                                                    button.PerformClick()
                                                End Sub)
    End Sub

    ''' <summary>
    ''' Pumps messages, so the program's timers tick, until done is true or ten seconds pass.
    ''' </summary>
    Sub PumpUntil(done As Func(Of Boolean))
        Dim until As DateTime = Now.AddSeconds(10)
        While Not done() And Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub
End Module
