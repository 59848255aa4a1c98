' Runs one sitting of a stage-by-stage test on a single form. Load reads the test file and the
' options file into the form's public fields, shows questions 1 to 8 and starts a clock. Each
' Forward press calls the Step object for the current stage. When the stage that holds the last
' question is passed, ViewResult grades the run, writes a 20-row journal to stat.txt and closes
' the form; the timer reaches the same end once time runs out. Back returns to stage 1 and keeps
' later stages' typed answers in the B fields. Option Compare Text makes every = and <> on strings
' here ignore case.
Option Compare Text

Imports System.IO

Public Class Testing
    ''' <summary>
    ''' Combining with an empty string gives back the roaming application-data folder unchanged. The
    ''' BrainTransfer subfolder and its options and statistics files are appended with "/" where
    ''' they are used, in Load and ViewResult.
    ''' </summary>
    Dim sPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "")

    Private Sub Testing_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A test window closed before the end stops its clock, so no time-out grades it later.
        TimerElapsed.Enabled = False
    End Sub

    ''' <summary>
    ''' Prepares a new sitting: takes the user, test path and question count from SelectTest, resets
    ''' the counters and captions, loads the test file, shows the first eight questions, starts the
    ''' clock, then applies the options file. The test file must be read before the question groups
    ''' are enabled, since each group's state comes from Q1 to Q8.
    ''' </summary>
    Private Sub Testing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ViewResult compares this same user string against a fixed placeholder name to choose the
        ' greeting.
        UserBTest = SelectTest.UserBT
        lblUsername.Text = UserBTest

        PathTest = SelectTest.SelTest
        ' CountQBT, not the test file, decides how many stages there are and which Forward press
        ' ends the test.
        CountQBT = SelectTest.CountQA

        ' Errors is the tally that ViewResult turns into the score, so it must start at zero for
        ' each sitting.
        Errors = 0
        ' The same form serves every test of a run, and the Step handlers leave the next stage's
        ' numbers in the captions, so each test starts again from question 1.
        gbQ1.Text = "Вопрос №1"
        gbQ2.Text = "Вопрос №2"
        gbQ3.Text = "Вопрос №3"
        gbQ4.Text = "Вопрос №4"
        gbQ5.Text = "Вопрос №5"
        gbQ6.Text = "Вопрос №6"
        gbQ7.Text = "Вопрос №7"
        gbQ8.Text = "Вопрос №8"

        ' The stage count is the question count divided by 8, rounded up: 8 questions give 1
        ' stage, 9 give 2, 20 give 3. A count of 0 or less, or above 112, matches no branch and
        ' leaves the caption as it was.
        If CountQBT > 0 And CountQBT <= 8 Then
            gbSteps.Text = "Этап 1 из 1"
        ElseIf CountQBT > 8 And CountQBT <= 16 Then
            gbSteps.Text = "Этап 1 из 2"
        ElseIf CountQBT > 16 And CountQBT <= 24 Then
            gbSteps.Text = "Этап 1 из 3"
        ElseIf CountQBT > 24 And CountQBT <= 32 Then
            gbSteps.Text = "Этап 1 из 4"
        ElseIf CountQBT > 32 And CountQBT <= 40 Then
            gbSteps.Text = "Этап 1 из 5"
        ElseIf CountQBT > 40 And CountQBT <= 48 Then
            gbSteps.Text = "Этап 1 из 6"
        ElseIf CountQBT > 48 And CountQBT <= 56 Then
            gbSteps.Text = "Этап 1 из 7"
        ElseIf CountQBT > 56 And CountQBT <= 64 Then
            gbSteps.Text = "Этап 1 из 8"
        ElseIf CountQBT > 64 And CountQBT <= 72 Then
            gbSteps.Text = "Этап 1 из 9"
        ElseIf CountQBT > 72 And CountQBT <= 80 Then
            gbSteps.Text = "Этап 1 из 10"
        ElseIf CountQBT > 80 And CountQBT <= 88 Then
            gbSteps.Text = "Этап 1 из 11"
        ElseIf CountQBT > 88 And CountQBT <= 96 Then
            gbSteps.Text = "Этап 1 из 12"
        ElseIf CountQBT > 96 And CountQBT <= 104 Then
            gbSteps.Text = "Этап 1 из 13"
        ElseIf CountQBT > 104 And CountQBT <= 112 Then
            gbSteps.Text = "Этап 1 из 14"
        End If

        ' Blanks the answers and question labels first, because the labels below are only filled
        ' for non-empty questions. A disabled group would otherwise still show text from an
        ' earlier test.
        EraseTxt()
        Try
            ' Any failure here, such as a missing file or a bad time-limit entry, is swallowed by
            ' the empty Catch. Fields already assigned keep their new values, and the rest keep
            ' whatever they held before, which is Nothing on a fresh form.
            Dim s() As String = IO.File.ReadAllLines(PathTest, System.Text.Encoding.UTF8)
            ' Index 0 is the theme, index 1 the author and index 2 the time limit; index 3 is
            ' skipped. From index 4 on, question n sits at index 2n+2 and the entry after it at
            ' 2n+3, so question 5 is at 12 and its entry at 13.
            ThemeB = s(0)
            AuthorTest = s(1)
            ' CInt throws on a non-numeric limit, which jumps to the Catch before any question is
            ' read and leaves every Q and A field as it was. A limit of 0 means no countdown, as
            ' the tick handler shows.
            TimeL = CInt(s(2))
            ' A file shorter than 204 lines stops these assignments at the first missing index,
            ' and the exception is swallowed. Later Q and A fields keep their earlier values; with
            ' 20 questions, Q21 onward are untouched.
            Q1 = s(4)
            A1 = s(5)
            Q2 = s(6)
            A2 = s(7)
            Q3 = s(8)
            A3 = s(9)
            Q4 = s(10)
            A4 = s(11)
            Q5 = s(12)
            A5 = s(13)
            Q6 = s(14)
            A6 = s(15)
            Q7 = s(16)
            A7 = s(17)
            Q8 = s(18)
            A8 = s(19)
            Q9 = s(20)
            A9 = s(21)
            Q10 = s(22)
            A10 = s(23)
            Q11 = s(24)
            A11 = s(25)
            Q12 = s(26)
            A12 = s(27)
            Q13 = s(28)
            A13 = s(29)
            Q14 = s(30)
            A14 = s(31)
            Q15 = s(32)
            A15 = s(33)
            Q16 = s(34)
            A16 = s(35)
            Q17 = s(36)
            A17 = s(37)
            Q18 = s(38)
            A18 = s(39)
            Q19 = s(40)
            A19 = s(41)
            Q20 = s(42)
            A20 = s(43)
            Q21 = s(44)
            A21 = s(45)
            Q22 = s(46)
            A22 = s(47)
            Q23 = s(48)
            A23 = s(49)
            Q24 = s(50)
            A24 = s(51)
            Q25 = s(52)
            A25 = s(53)
            Q26 = s(54)
            A26 = s(55)
            Q27 = s(56)
            A27 = s(57)
            Q28 = s(58)
            A28 = s(59)
            Q29 = s(60)
            A29 = s(61)
            Q30 = s(62)
            A30 = s(63)
            Q31 = s(64)
            A31 = s(65)
            Q32 = s(66)
            A32 = s(67)
            Q33 = s(68)
            A33 = s(69)
            Q34 = s(70)
            A34 = s(71)
            Q35 = s(72)
            A35 = s(73)
            Q36 = s(74)
            A36 = s(75)
            Q37 = s(76)
            A37 = s(77)
            Q38 = s(78)
            A38 = s(79)
            Q39 = s(80)
            A39 = s(81)
            Q40 = s(82)
            A40 = s(83)
            Q41 = s(84)
            A41 = s(85)
            Q42 = s(86)
            A42 = s(87)
            Q43 = s(88)
            A43 = s(89)
            Q44 = s(90)
            A44 = s(91)
            Q45 = s(92)
            A45 = s(93)
            Q46 = s(94)
            A46 = s(95)
            Q47 = s(96)
            A47 = s(97)
            Q48 = s(98)
            A48 = s(99)
            Q49 = s(100)
            A49 = s(101)
            Q50 = s(102)
            A50 = s(103)
            Q51 = s(104)
            A51 = s(105)
            Q52 = s(106)
            A52 = s(107)
            Q53 = s(108)
            A53 = s(109)
            Q54 = s(110)
            A54 = s(111)
            Q55 = s(112)
            A55 = s(113)
            Q56 = s(114)
            A56 = s(115)
            Q57 = s(116)
            A57 = s(117)
            Q58 = s(118)
            A58 = s(119)
            Q59 = s(120)
            A59 = s(121)
            Q60 = s(122)
            A60 = s(123)
            Q61 = s(124)
            A61 = s(125)
            Q62 = s(126)
            A62 = s(127)
            Q63 = s(128)
            A63 = s(129)
            Q64 = s(130)
            A64 = s(131)
            Q65 = s(132)
            A65 = s(133)
            Q66 = s(134)
            A66 = s(135)
            Q67 = s(136)
            A67 = s(137)
            Q68 = s(138)
            A68 = s(139)
            Q69 = s(140)
            A69 = s(141)
            Q70 = s(142)
            A70 = s(143)
            Q71 = s(144)
            A71 = s(145)
            Q72 = s(146)
            A72 = s(147)
            Q73 = s(148)
            A73 = s(149)
            Q74 = s(150)
            A74 = s(151)
            Q75 = s(152)
            A75 = s(153)
            Q76 = s(154)
            A76 = s(155)
            Q77 = s(156)
            A77 = s(157)
            Q78 = s(158)
            A78 = s(159)
            Q79 = s(160)
            A79 = s(161)
            Q80 = s(162)
            A80 = s(163)
            Q81 = s(164)
            A81 = s(165)
            Q82 = s(166)
            A82 = s(167)
            Q83 = s(168)
            A83 = s(169)
            Q84 = s(170)
            A84 = s(171)
            Q85 = s(172)
            A85 = s(173)
            Q86 = s(174)
            A86 = s(175)
            Q87 = s(176)
            A87 = s(177)
            Q88 = s(178)
            A88 = s(179)
            Q89 = s(180)
            A89 = s(181)
            Q90 = s(182)
            A90 = s(183)
            Q91 = s(184)
            A91 = s(185)
            Q92 = s(186)
            A92 = s(187)
            Q93 = s(188)
            A93 = s(189)
            Q94 = s(190)
            A94 = s(191)
            Q95 = s(192)
            A95 = s(193)
            Q96 = s(194)
            A96 = s(195)
            Q97 = s(196)
            A97 = s(197)
            Q98 = s(198)
            A98 = s(199)
            Q99 = s(200)
            A99 = s(201)
            Q100 = s(202)
            A100 = s(203)
        Catch ex As Exception

        End Try

        lblThemeName.Text = ThemeB
        lblAuthorName.Text = "© " + AuthorTest

        ' A question string that is Nothing compares equal to "" in Visual Basic. Questions
        ' missing from a short file therefore disable their group just as blank entries do. Only
        ' Q1 to Q8 are checked, because the form always opens on the first stage.
        If Q1 <> "" Then
            lblQ1.Text = Q1
            gbQ1.Enabled = True
        Else
            gbQ1.Enabled = False
        End If

        If Q2 <> "" Then
            lblQ2.Text = Q2
            gbQ2.Enabled = True
        Else
            gbQ2.Enabled = False
        End If

        If Q3 <> "" Then
            lblQ3.Text = Q3
            gbQ3.Enabled = True
        Else
            gbQ3.Enabled = False
        End If

        If Q4 <> "" Then
            lblQ4.Text = Q4
            gbQ4.Enabled = True
        Else
            gbQ4.Enabled = False
        End If

        If Q5 <> "" Then
            lblQ5.Text = Q5
            gbQ5.Enabled = True
        Else
            gbQ5.Enabled = False
        End If

        If Q6 <> "" Then
            lblQ6.Text = Q6
            gbQ6.Enabled = True
        Else
            gbQ6.Enabled = False
        End If

        If Q7 <> "" Then
            lblQ7.Text = Q7
            gbQ7.Enabled = True
        Else
            gbQ7.Enabled = False
        End If

        If Q8 <> "" Then
            lblQ8.Text = Q8
            gbQ8.Enabled = True
        Else
            gbQ8.Enabled = False
        End If

        ' ForwSteps counts stages already passed; 0 means the first stage is on screen, and both
        ' Forward and the tick handler rely on this.
        ForwSteps = 0
        TimerElapsed.Enabled = True
        ' DateTime(0) is midnight of year 1, so the "mm:ss" format in the tick handler starts from
        ' 00:00.
        TimeElap = New DateTime(0)
        ' One extra unit is added because the tick handler decrements before it displays. With a
        ' limit of 300, the first tick shows 300 and the count reaches 0 on tick 301. With a limit
        ' of 0, TimeRem starts at 1 and is never decremented, so it never hits 0.
        TimeRem = TimeL + 1

        Try
            ' The options file is read after the clock starts. Index 2 decides whether the
            ' error-search button is disabled, index 3 whether Back is disabled, and index 4 picks
            ' the answer font; indexes 0 and 1 are not read here. Any failure is swallowed, and
            ' the remaining fields keep whatever they held before.
            Dim s() As String = IO.File.ReadAllLines(sPath + "/BrainTransfer/options.txt", System.Text.Encoding.UTF8)
            ' CBool accepts "True" or "False" in any case, or a number, where nonzero means True.
            ' Other text throws and skips the reads after it.
            DontError = CBool(s(2))
            DontBack = CBool(s(3))
            ' CSByte accepts whole numbers from -128 to 127. Only 1, 0 and -1 change the font
            ' below; any other value keeps the designer's font.
            FontSQ = CSByte(s(4))
        Catch ex As Exception

        End Try

        ' Forward applies the Back flag again on every stage; the error-search flag is applied
        ' only here.
        If DontError = True Then
            btnFindErrors.Enabled = False
        Else
            btnFindErrors.Enabled = True
        End If

        If DontBack = True Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If

        ' FontSQ 1, 0 and -1 set all eight answer boxes to Arial 9, 11 and 14 points respectively.
        ' Each is a separate If, and the values exclude each other, so at most one applies.
        If FontSQ = 1 Then
            txtA1.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            txtA2.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            txtA3.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            txtA4.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            txtA5.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            txtA6.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            txtA7.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            txtA8.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        End If

        If FontSQ = 0 Then
            txtA1.Font = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
            txtA2.Font = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
            txtA3.Font = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
            txtA4.Font = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
            txtA5.Font = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
            txtA6.Font = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
            txtA7.Font = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
            txtA8.Font = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
        End If

        If FontSQ = -1 Then
            txtA1.Font = New System.Drawing.Font("Arial", 14, FontStyle.Regular)
            txtA2.Font = New System.Drawing.Font("Arial", 14, FontStyle.Regular)
            txtA3.Font = New System.Drawing.Font("Arial", 14, FontStyle.Regular)
            txtA4.Font = New System.Drawing.Font("Arial", 14, FontStyle.Regular)
            txtA5.Font = New System.Drawing.Font("Arial", 14, FontStyle.Regular)
            txtA6.Font = New System.Drawing.Font("Arial", 14, FontStyle.Regular)
            txtA7.Font = New System.Drawing.Font("Arial", 14, FontStyle.Regular)
            txtA8.Font = New System.Drawing.Font("Arial", 14, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Blanks the eight answer boxes and eight question labels. It leaves group captions, enabled
    ''' states and colours alone. Load calls it before filling the labels from the test file.
    ''' </summary>
    Public Sub EraseTxt()
        txtA1.Text = ""
        txtA2.Text = ""
        txtA3.Text = ""
        txtA4.Text = ""
        txtA5.Text = ""
        txtA6.Text = ""
        txtA7.Text = ""
        txtA8.Text = ""

        lblQ1.Text = ""
        lblQ2.Text = ""
        lblQ3.Text = ""
        lblQ4.Text = ""
        lblQ5.Text = ""
        lblQ6.Text = ""
        lblQ7.Text = ""
        lblQ8.Text = ""
    End Sub

    ''' <summary>
    ''' Advances one stage. The count goes up first, so the first press runs case 1. After the Step
    ''' call, ViewResult runs when CountQBT lies in that stage's band of eight, meaning the stage
    ''' just passed held the last question. With CountQBT 20, presses one and two only call Step1th
    ''' and Step2th; the third calls Step3th and then ViewResult. After 13 presses no case matches,
    ''' and only the colours and the Back button are reset.
    ''' </summary>
    Public Sub Forward()
        ForwSteps = ForwSteps + 1
        Select Case ForwSteps
            Case 1
                Step1th.Quest1_8()
                ' The band test uses the same ranges as the stage caption set in Load, so the
                ' announced stage count and the ending press agree.
                If CountQBT > 0 And CountQBT <= 8 Then
                    ViewResult()
                End If
            Case 2
                Step2th.Quest9_16()
                If CountQBT > 8 And CountQBT <= 16 Then
                    ViewResult()
                End If
            Case 3
                Step3th.Quest17_24()
                If CountQBT > 16 And CountQBT <= 24 Then
                    ViewResult()
                End If
            Case 4
                Step4th.Quest25_32()
                If CountQBT > 24 And CountQBT <= 32 Then
                    ViewResult()
                End If
            Case 5
                Step5th.Quest33_40()
                If CountQBT > 32 And CountQBT <= 40 Then
                    ViewResult()
                End If
            Case 6
                Step6th.Quest41_48()
                If CountQBT > 40 And CountQBT <= 48 Then
                    ViewResult()
                End If
            Case 7
                Step7th.Quest49_56()
                If CountQBT > 48 And CountQBT <= 56 Then
                    ViewResult()
                End If
            Case 8
                Step8th.Quest57_64()
                If CountQBT > 56 And CountQBT <= 64 Then
                    ViewResult()
                End If
            Case 9
                Step9th.Quest65_72()
                If CountQBT > 64 And CountQBT <= 72 Then
                    ViewResult()
                End If
            Case 10
                Step10th.Quest73_80()
                If CountQBT > 72 And CountQBT <= 80 Then
                    ViewResult()
                End If
            Case 11
                Step11th.Quest81_88()
                If CountQBT > 80 And CountQBT <= 88 Then
                    ViewResult()
                End If
            Case 12
                Step12th.Quest89_96()
                If CountQBT > 88 And CountQBT <= 96 Then
                    ViewResult()
                End If
            Case 13
                Step13th.Quest97_104()
                If CountQBT > 96 And CountQBT <= 104 Then
                    ViewResult()
                End If
        End Select

        ' Clears any background colour that other code set on the answer boxes during the stage
        ' just left, so it does not carry onto the next stage.
        txtA1.BackColor = System.Drawing.Color.White
        txtA2.BackColor = System.Drawing.Color.White
        txtA3.BackColor = System.Drawing.Color.White
        txtA4.BackColor = System.Drawing.Color.White
        txtA5.BackColor = System.Drawing.Color.White
        txtA6.BackColor = System.Drawing.Color.White
        txtA7.BackColor = System.Drawing.Color.White
        txtA8.BackColor = System.Drawing.Color.White

        ' Back is re-enabled here when going back is allowed, because returning to the first stage
        ' leaves the button disabled.
        If DontBack = True Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks before leaving a stage with blank answers. The check runs only when all eight groups
    ''' are enabled, so on a stage with fewer than eight questions, blank boxes pass without a
    ''' prompt. Yes advances; No keeps the stage on screen.
    ''' </summary>
    Private Sub btnForward_Click(sender As Object, e As EventArgs) Handles btnForward.Click
        If gbQ1.Enabled = True And gbQ2.Enabled = True And gbQ3.Enabled = True And gbQ4.Enabled = True And gbQ5.Enabled = True And gbQ6.Enabled = True And gbQ7.Enabled = True And gbQ8.Enabled = True Then
            If txtA1.Text = "" Or txtA2.Text = "" Or txtA3.Text = "" Or txtA4.Text = "" Or txtA5.Text = "" Or txtA6.Text = "" Or txtA7.Text = "" Or txtA8.Text = "" Then
                Dim boxmsg As Byte
                ' MsgBox returns a MsgBoxResult, 6 for Yes or 7 for No. The value fits in the Byte
                ' and is compared with vbYes and vbNo below.
                boxmsg = MsgBox("Вы оставили некоторые вопросы без ответа. Если пропустить эти вопросы сейчас, они будут засчитаны в качестве ошибок. Вы хотите пропустить их и перейти к сделующему этапу?", vbQuestion + vbYesNo + vbCritical, "Предупреждение")

                If boxmsg = vbYes Then
                    Forward()
                    Exit Sub
                ElseIf boxmsg = vbNo Then
                    Exit Sub
                End If
            End If
        End If
        ' Reached when every box is filled or a group is disabled. The Exit Sub in the Yes branch
        ' keeps Forward from running twice.
        Forward()
    End Sub

    ''' <summary>
    ''' Ends the sitting: stops the clock, writes the greeting, score and grade onto StartBT's
    ''' labels, records the result in JournalBT's list, saves the whole list to stat.txt and closes
    ''' this form. Both the last Forward press and the time-out in the tick handler call it, so it
    ''' works with whatever ForwSteps and Errors hold at that moment.
    ''' </summary>
    Public Sub ViewResult()
        ' Stopped first so no later tick counts down or triggers the time-out path for a finished
        ' sitting.
        TimerElapsed.Enabled = False

        ' Under Option Compare Text this match ignores case, so any capitalisation of the
        ' placeholder name gives the greeting without a name.
        If UserBTest <> "неизвестный" Then
            StartBT.lblWelcome.Text = (UserBTest + ", Ваше тестирование завершено")
        Else
            StartBT.lblWelcome.Text = ("Ваше тестирование завершено")
        End If
        ' Correct answers are CountQBT minus Errors; with 20 questions and 5 errors, the label
        ' reads 15 of 20.
        StartBT.lblPoints.Text = ("Правильных ответов " + (CountQBT - Errors).ToString + " из " + CountQBT.ToString)

        ' The "/" operator divides as Double, so 5 errors in 20 give 0.25. A CountQBT of 0 gives
        ' NaN or infinity, which falls in none of the bands below.
        TotalK = Errors / CountQBT

        ' The five bands split the error share at 0.2, 0.4, 0.6 and 0.8, and each boundary value
        ' goes to the better grade: exactly 0.2 is the top grade and exactly 0.4 is the second. A
        ' share of 0.25 lands in the second band. A share above 1 matches no band and leaves
        ' lblInfo and Itogo as they were.
        If TotalK > 0.8 And TotalK <= 1 Then
            StartBT.lblInfo.Text = ("Тест полностью провален. Вы совсем не знаете тему " + ThemeB)
            Itogo = "Провал"
        End If
        If TotalK > 0.6 And TotalK <= 0.8 Then
            StartBT.lblInfo.Text = ("Неудовлетворительный результат. Тема " + ThemeB + " вам почти не знакома. Рекомендуется улучшить свои познания в данном направлении.")
            Itogo = "Неудовлетворительно"
        End If
        If TotalK > 0.4 And TotalK <= 0.6 Then
            StartBT.lblInfo.Text = ("Тест сдан на УДОВЛЕТВОРИТЕЛЬНО. Вы весьма посредственно знакомы с темой " + ThemeB)
            Itogo = "Удовлетворительно"
        End If
        If TotalK > 0.2 And TotalK <= 0.4 Then
            StartBT.lblInfo.Text = ("Тест сдан на ХОРОШО. Вы знаете тему " + ThemeB + " на достаточно хорошем уровне.")
            Itogo = "Хорошо"
        End If
        ' Zero errors give a share of 0; the >= keeps that case in the top band.
        If TotalK >= 0 And TotalK <= 0.2 Then
            StartBT.lblInfo.Text = ("Тест сдан на ОТЛИЧНО. Вы прекрасно разбираетесь в теме " + ThemeB)
            Itogo = "Отлично"
        End If

        ' The advice label on StartBT is hidden whatever the grade.
        StartBT.lblAdvice.Hide()

        ' (1) - Статистика: "Номер п/п" | "Кем был проведён тест" | "Тема теста" | "Дата проведения" | "Количество правильных ответов/Количество вопросов в тесте" | "Колиество ошибок" | "Итог: Провал/Неудовлетворительно/Удовлетворительно/Хорошо/Отлично"

        WinsStat = CountQBT - Errors
        ' iStatRow is advanced before the write, so it points at the row being filled. After row 19
        ' it is set to -1, so the next result goes to row 0. The journal therefore keeps only the
        ' last 20 results, overwriting the oldest. CountStat keeps counting past 20 and gives each
        ' entry its running number.
        CountStat = CountStat + 1
        iStatRow = iStatRow + 1

        ' This writes into an existing row rather than adding one. lvJournal must already hold 20
        ' items with seven columns; otherwise the exception is swallowed, nothing is recorded for
        ' this sitting, and the wrap check is skipped.
        Try
            ' SubItems(0) is the item's own text, so the running number fills the first column.
            ' The remaining six follow the column order listed in the comment above.
            JournalBT.lvJournal.Items(iStatRow).SubItems(0).Text = CountStat.ToString
            JournalBT.lvJournal.Items(iStatRow).SubItems(1).Text = UserBTest
            JournalBT.lvJournal.Items(iStatRow).SubItems(2).Text = ThemeB
            ' ToShortDateString uses the current culture's short date pattern, so the stored text
            ' depends on system settings.
            JournalBT.lvJournal.Items(iStatRow).SubItems(3).Text = Now.ToShortDateString
            ' The score is stored as text such as "15 /20", with a space only before the slash.
            JournalBT.lvJournal.Items(iStatRow).SubItems(4).Text = WinsStat.ToString + " /" + CountQBT.ToString
            JournalBT.lvJournal.Items(iStatRow).SubItems(5).Text = Errors.ToString
            JournalBT.lvJournal.Items(iStatRow).SubItems(6).Text = Itogo.ToString

            If iStatRow >= 19 Then
                iStatRow = -1
            End If
        Catch ex As Exception

        End Try

        ' Flattens the 20 journal rows of seven columns into 140 strings, with row r, column c at
        ' index 7r + c; row 2, column 4 is index 18. The row pointer is added as entry 140. Unlike
        ' the row write above, this is not inside a Try, so a journal with fewer rows or columns
        ' throws here.
        Dim AllStat(140) As String
        'Log in text file:
        AllStat(0) = JournalBT.lvJournal.Items(0).SubItems(0).Text
        AllStat(1) = JournalBT.lvJournal.Items(0).SubItems(1).Text
        AllStat(2) = JournalBT.lvJournal.Items(0).SubItems(2).Text
        AllStat(3) = JournalBT.lvJournal.Items(0).SubItems(3).Text
        AllStat(4) = JournalBT.lvJournal.Items(0).SubItems(4).Text
        AllStat(5) = JournalBT.lvJournal.Items(0).SubItems(5).Text
        AllStat(6) = JournalBT.lvJournal.Items(0).SubItems(6).Text
        AllStat(7) = JournalBT.lvJournal.Items(1).SubItems(0).Text
        AllStat(8) = JournalBT.lvJournal.Items(1).SubItems(1).Text
        AllStat(9) = JournalBT.lvJournal.Items(1).SubItems(2).Text
        AllStat(10) = JournalBT.lvJournal.Items(1).SubItems(3).Text
        AllStat(11) = JournalBT.lvJournal.Items(1).SubItems(4).Text
        AllStat(12) = JournalBT.lvJournal.Items(1).SubItems(5).Text
        AllStat(13) = JournalBT.lvJournal.Items(1).SubItems(6).Text
        AllStat(14) = JournalBT.lvJournal.Items(2).SubItems(0).Text
        AllStat(15) = JournalBT.lvJournal.Items(2).SubItems(1).Text
        AllStat(16) = JournalBT.lvJournal.Items(2).SubItems(2).Text
        AllStat(17) = JournalBT.lvJournal.Items(2).SubItems(3).Text
        AllStat(18) = JournalBT.lvJournal.Items(2).SubItems(4).Text
        AllStat(19) = JournalBT.lvJournal.Items(2).SubItems(5).Text
        AllStat(20) = JournalBT.lvJournal.Items(2).SubItems(6).Text
        AllStat(21) = JournalBT.lvJournal.Items(3).SubItems(0).Text
        AllStat(22) = JournalBT.lvJournal.Items(3).SubItems(1).Text
        AllStat(23) = JournalBT.lvJournal.Items(3).SubItems(2).Text
        AllStat(24) = JournalBT.lvJournal.Items(3).SubItems(3).Text
        AllStat(25) = JournalBT.lvJournal.Items(3).SubItems(4).Text
        AllStat(26) = JournalBT.lvJournal.Items(3).SubItems(5).Text
        AllStat(27) = JournalBT.lvJournal.Items(3).SubItems(6).Text
        AllStat(28) = JournalBT.lvJournal.Items(4).SubItems(0).Text
        AllStat(29) = JournalBT.lvJournal.Items(4).SubItems(1).Text
        AllStat(30) = JournalBT.lvJournal.Items(4).SubItems(2).Text
        AllStat(31) = JournalBT.lvJournal.Items(4).SubItems(3).Text
        AllStat(32) = JournalBT.lvJournal.Items(4).SubItems(4).Text
        AllStat(33) = JournalBT.lvJournal.Items(4).SubItems(5).Text
        AllStat(34) = JournalBT.lvJournal.Items(4).SubItems(6).Text
        AllStat(35) = JournalBT.lvJournal.Items(5).SubItems(0).Text
        AllStat(36) = JournalBT.lvJournal.Items(5).SubItems(1).Text
        AllStat(37) = JournalBT.lvJournal.Items(5).SubItems(2).Text
        AllStat(38) = JournalBT.lvJournal.Items(5).SubItems(3).Text
        AllStat(39) = JournalBT.lvJournal.Items(5).SubItems(4).Text
        AllStat(40) = JournalBT.lvJournal.Items(5).SubItems(5).Text
        AllStat(41) = JournalBT.lvJournal.Items(5).SubItems(6).Text
        AllStat(42) = JournalBT.lvJournal.Items(6).SubItems(0).Text
        AllStat(43) = JournalBT.lvJournal.Items(6).SubItems(1).Text
        AllStat(44) = JournalBT.lvJournal.Items(6).SubItems(2).Text
        AllStat(45) = JournalBT.lvJournal.Items(6).SubItems(3).Text
        AllStat(46) = JournalBT.lvJournal.Items(6).SubItems(4).Text
        AllStat(47) = JournalBT.lvJournal.Items(6).SubItems(5).Text
        AllStat(48) = JournalBT.lvJournal.Items(6).SubItems(6).Text
        AllStat(49) = JournalBT.lvJournal.Items(7).SubItems(0).Text
        AllStat(50) = JournalBT.lvJournal.Items(7).SubItems(1).Text
        AllStat(51) = JournalBT.lvJournal.Items(7).SubItems(2).Text
        AllStat(52) = JournalBT.lvJournal.Items(7).SubItems(3).Text
        AllStat(53) = JournalBT.lvJournal.Items(7).SubItems(4).Text
        AllStat(54) = JournalBT.lvJournal.Items(7).SubItems(5).Text
        AllStat(55) = JournalBT.lvJournal.Items(7).SubItems(6).Text
        AllStat(56) = JournalBT.lvJournal.Items(8).SubItems(0).Text
        AllStat(57) = JournalBT.lvJournal.Items(8).SubItems(1).Text
        AllStat(58) = JournalBT.lvJournal.Items(8).SubItems(2).Text
        AllStat(59) = JournalBT.lvJournal.Items(8).SubItems(3).Text
        AllStat(60) = JournalBT.lvJournal.Items(8).SubItems(4).Text
        AllStat(61) = JournalBT.lvJournal.Items(8).SubItems(5).Text
        AllStat(62) = JournalBT.lvJournal.Items(8).SubItems(6).Text
        AllStat(63) = JournalBT.lvJournal.Items(9).SubItems(0).Text
        AllStat(64) = JournalBT.lvJournal.Items(9).SubItems(1).Text
        AllStat(65) = JournalBT.lvJournal.Items(9).SubItems(2).Text
        AllStat(66) = JournalBT.lvJournal.Items(9).SubItems(3).Text
        AllStat(67) = JournalBT.lvJournal.Items(9).SubItems(4).Text
        AllStat(68) = JournalBT.lvJournal.Items(9).SubItems(5).Text
        AllStat(69) = JournalBT.lvJournal.Items(9).SubItems(6).Text
        AllStat(70) = JournalBT.lvJournal.Items(10).SubItems(0).Text
        AllStat(71) = JournalBT.lvJournal.Items(10).SubItems(1).Text
        AllStat(72) = JournalBT.lvJournal.Items(10).SubItems(2).Text
        AllStat(73) = JournalBT.lvJournal.Items(10).SubItems(3).Text
        AllStat(74) = JournalBT.lvJournal.Items(10).SubItems(4).Text
        AllStat(75) = JournalBT.lvJournal.Items(10).SubItems(5).Text
        AllStat(76) = JournalBT.lvJournal.Items(10).SubItems(6).Text
        AllStat(77) = JournalBT.lvJournal.Items(11).SubItems(0).Text
        AllStat(78) = JournalBT.lvJournal.Items(11).SubItems(1).Text
        AllStat(79) = JournalBT.lvJournal.Items(11).SubItems(2).Text
        AllStat(80) = JournalBT.lvJournal.Items(11).SubItems(3).Text
        AllStat(81) = JournalBT.lvJournal.Items(11).SubItems(4).Text
        AllStat(82) = JournalBT.lvJournal.Items(11).SubItems(5).Text
        AllStat(83) = JournalBT.lvJournal.Items(11).SubItems(6).Text
        AllStat(84) = JournalBT.lvJournal.Items(12).SubItems(0).Text
        AllStat(85) = JournalBT.lvJournal.Items(12).SubItems(1).Text
        AllStat(86) = JournalBT.lvJournal.Items(12).SubItems(2).Text
        AllStat(87) = JournalBT.lvJournal.Items(12).SubItems(3).Text
        AllStat(88) = JournalBT.lvJournal.Items(12).SubItems(4).Text
        AllStat(89) = JournalBT.lvJournal.Items(12).SubItems(5).Text
        AllStat(90) = JournalBT.lvJournal.Items(12).SubItems(6).Text
        AllStat(91) = JournalBT.lvJournal.Items(13).SubItems(0).Text
        AllStat(92) = JournalBT.lvJournal.Items(13).SubItems(1).Text
        AllStat(93) = JournalBT.lvJournal.Items(13).SubItems(2).Text
        AllStat(94) = JournalBT.lvJournal.Items(13).SubItems(3).Text
        AllStat(95) = JournalBT.lvJournal.Items(13).SubItems(4).Text
        AllStat(96) = JournalBT.lvJournal.Items(13).SubItems(5).Text
        AllStat(97) = JournalBT.lvJournal.Items(13).SubItems(6).Text
        AllStat(98) = JournalBT.lvJournal.Items(14).SubItems(0).Text
        AllStat(99) = JournalBT.lvJournal.Items(14).SubItems(1).Text
        AllStat(100) = JournalBT.lvJournal.Items(14).SubItems(2).Text
        AllStat(101) = JournalBT.lvJournal.Items(14).SubItems(3).Text
        AllStat(102) = JournalBT.lvJournal.Items(14).SubItems(4).Text
        AllStat(103) = JournalBT.lvJournal.Items(14).SubItems(5).Text
        AllStat(104) = JournalBT.lvJournal.Items(14).SubItems(6).Text
        AllStat(105) = JournalBT.lvJournal.Items(15).SubItems(0).Text
        AllStat(106) = JournalBT.lvJournal.Items(15).SubItems(1).Text
        AllStat(107) = JournalBT.lvJournal.Items(15).SubItems(2).Text
        AllStat(108) = JournalBT.lvJournal.Items(15).SubItems(3).Text
        AllStat(109) = JournalBT.lvJournal.Items(15).SubItems(4).Text
        AllStat(110) = JournalBT.lvJournal.Items(15).SubItems(5).Text
        AllStat(111) = JournalBT.lvJournal.Items(15).SubItems(6).Text
        AllStat(112) = JournalBT.lvJournal.Items(16).SubItems(0).Text
        AllStat(113) = JournalBT.lvJournal.Items(16).SubItems(1).Text
        AllStat(114) = JournalBT.lvJournal.Items(16).SubItems(2).Text
        AllStat(115) = JournalBT.lvJournal.Items(16).SubItems(3).Text
        AllStat(116) = JournalBT.lvJournal.Items(16).SubItems(4).Text
        AllStat(117) = JournalBT.lvJournal.Items(16).SubItems(5).Text
        AllStat(118) = JournalBT.lvJournal.Items(16).SubItems(6).Text
        AllStat(119) = JournalBT.lvJournal.Items(17).SubItems(0).Text
        AllStat(120) = JournalBT.lvJournal.Items(17).SubItems(1).Text
        AllStat(121) = JournalBT.lvJournal.Items(17).SubItems(2).Text
        AllStat(122) = JournalBT.lvJournal.Items(17).SubItems(3).Text
        AllStat(123) = JournalBT.lvJournal.Items(17).SubItems(4).Text
        AllStat(124) = JournalBT.lvJournal.Items(17).SubItems(5).Text
        AllStat(125) = JournalBT.lvJournal.Items(17).SubItems(6).Text
        AllStat(126) = JournalBT.lvJournal.Items(18).SubItems(0).Text
        AllStat(127) = JournalBT.lvJournal.Items(18).SubItems(1).Text
        AllStat(128) = JournalBT.lvJournal.Items(18).SubItems(2).Text
        AllStat(129) = JournalBT.lvJournal.Items(18).SubItems(3).Text
        AllStat(130) = JournalBT.lvJournal.Items(18).SubItems(4).Text
        AllStat(131) = JournalBT.lvJournal.Items(18).SubItems(5).Text
        AllStat(132) = JournalBT.lvJournal.Items(18).SubItems(6).Text
        AllStat(133) = JournalBT.lvJournal.Items(19).SubItems(0).Text
        AllStat(134) = JournalBT.lvJournal.Items(19).SubItems(1).Text
        AllStat(135) = JournalBT.lvJournal.Items(19).SubItems(2).Text
        AllStat(136) = JournalBT.lvJournal.Items(19).SubItems(3).Text
        AllStat(137) = JournalBT.lvJournal.Items(19).SubItems(4).Text
        AllStat(138) = JournalBT.lvJournal.Items(19).SubItems(5).Text
        AllStat(139) = JournalBT.lvJournal.Items(19).SubItems(6).Text
        ' iStatRow is stored after the wrap check, so it is either the last row written (0..18) or
        ' -1 after row 19. The next write lands one row further on.
        AllStat(140) = CStr(iStatRow) 'Номер записи

        ' WriteAllLines replaces stat.txt completely on each result. Any failure, such as a
        ' missing BrainTransfer folder, is not caught in this method.
        IO.File.WriteAllLines(sPath + "/BrainTransfer/stat.txt", AllStat, System.Text.Encoding.UTF8)

        ' Closing raises FormClosing, which disables the timer again.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns to the first stage. The eight boxes of the stage on screen are copied into the
    ''' matching B fields, chosen by the caption of the first group. Counters, captions, labels and
    ''' answers are then reset to stage 1, and the boxes are refilled from B1q to B8q. Stage 1's own
    ''' answers are not copied here; on a fresh form they are Nothing, which shows as empty boxes.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' The first group's caption names the first question of the stage on screen: 9 for stage
        ' 2, 17 for stage 3, and so on in steps of eight. Under Option Compare Text the match
        ' ignores case.
        If gbQ1.Text = "Вопрос №9" Then
            B9q = txtA1.Text
            B10q = txtA2.Text
            B11q = txtA3.Text
            B12q = txtA4.Text
            B13q = txtA5.Text
            B14q = txtA6.Text
            B15q = txtA7.Text
            B16q = txtA8.Text
        End If

        If gbQ1.Text = "Вопрос №17" Then
            B17q = txtA1.Text
            B18q = txtA2.Text
            B19q = txtA3.Text
            B20q = txtA4.Text
            B21q = txtA5.Text
            B22q = txtA6.Text
            B23q = txtA7.Text
            B24q = txtA8.Text
        End If

        If gbQ1.Text = "Вопрос №25" Then
            B25q = txtA1.Text
            B26q = txtA2.Text
            B27q = txtA3.Text
            B28q = txtA4.Text
            B29q = txtA5.Text
            B30q = txtA6.Text
            B31q = txtA7.Text
            B32q = txtA8.Text
        End If

        If gbQ1.Text = "Вопрос №33" Then
            B33q = txtA1.Text
            B34q = txtA2.Text
            B35q = txtA3.Text
            B36q = txtA4.Text
            B37q = txtA5.Text
            B38q = txtA6.Text
            B39q = txtA7.Text
            B40q = txtA8.Text
        End If

        If gbQ1.Text = "Вопрос №41" Then
            B41q = txtA1.Text
            B42q = txtA2.Text
            B43q = txtA3.Text
            B44q = txtA4.Text
            B45q = txtA5.Text
            B46q = txtA6.Text
            B47q = txtA7.Text
            B48q = txtA8.Text
        End If

        If gbQ1.Text = "Вопрос №49" Then
            B49q = txtA1.Text
            B50q = txtA2.Text
            B51q = txtA3.Text
            B52q = txtA4.Text
            B53q = txtA5.Text
            B54q = txtA6.Text
            B55q = txtA7.Text
            B56q = txtA8.Text
        End If

        If gbQ1.Text = "Вопрос №57" Then
            B57q = txtA1.Text
            B58q = txtA2.Text
            B59q = txtA3.Text
            B60q = txtA4.Text
            B61q = txtA5.Text
            B62q = txtA6.Text
            B63q = txtA7.Text
            B64q = txtA8.Text
        End If

        If gbQ1.Text = "Вопрос №65" Then
            B65q = txtA1.Text
            B66q = txtA2.Text
            B67q = txtA3.Text
            B68q = txtA4.Text
            B69q = txtA5.Text
            B70q = txtA6.Text
            B71q = txtA7.Text
            B72q = txtA8.Text
        End If

        If gbQ1.Text = "Вопрос №73" Then
            B73q = txtA1.Text
            B74q = txtA2.Text
            B75q = txtA3.Text
            B76q = txtA4.Text
            B77q = txtA5.Text
            B78q = txtA6.Text
            B79q = txtA7.Text
            B80q = txtA8.Text
        End If

        If gbQ1.Text = "Вопрос №81" Then
            B81q = txtA1.Text
            B82q = txtA2.Text
            B83q = txtA3.Text
            B84q = txtA4.Text
            B85q = txtA5.Text
            B86q = txtA6.Text
            B87q = txtA7.Text
            B88q = txtA8.Text
        End If

        If gbQ1.Text = "Вопрос №89" Then
            B89q = txtA1.Text
            B90q = txtA2.Text
            B91q = txtA3.Text
            B92q = txtA4.Text
            B93q = txtA5.Text
            B94q = txtA6.Text
            B95q = txtA7.Text
            B96q = txtA8.Text
        End If

        ' The last stage keeps only four answers because the B fields end at 100; the fifth to
        ' eighth boxes of that stage are not stored.
        If gbQ1.Text = "Вопрос №97" Then
            B97q = txtA1.Text
            B98q = txtA2.Text
            B99q = txtA3.Text
            B100q = txtA4.Text
        End If

        ' Errors and ForwSteps return to 0 together, as in Load, so the next Forward press runs
        ' case 1 again.
        Errors = 0
        ForwSteps = 0
        ' Uses the same rounding up as Load, so the caption again shows stage 1 of the full count.
        If CountQBT > 0 And CountQBT <= 8 Then
            gbSteps.Text = "Этап 1 из 1"
        ElseIf CountQBT > 8 And CountQBT <= 16 Then
            gbSteps.Text = "Этап 1 из 2"
        ElseIf CountQBT > 16 And CountQBT <= 24 Then
            gbSteps.Text = "Этап 1 из 3"
        ElseIf CountQBT > 24 And CountQBT <= 32 Then
            gbSteps.Text = "Этап 1 из 4"
        ElseIf CountQBT > 32 And CountQBT <= 40 Then
            gbSteps.Text = "Этап 1 из 5"
        ElseIf CountQBT > 40 And CountQBT <= 48 Then
            gbSteps.Text = "Этап 1 из 6"
        ElseIf CountQBT > 48 And CountQBT <= 56 Then
            gbSteps.Text = "Этап 1 из 7"
        ElseIf CountQBT > 56 And CountQBT <= 64 Then
            gbSteps.Text = "Этап 1 из 8"
        ElseIf CountQBT > 64 And CountQBT <= 72 Then
            gbSteps.Text = "Этап 1 из 9"
        ElseIf CountQBT > 72 And CountQBT <= 80 Then
            gbSteps.Text = "Этап 1 из 10"
        ElseIf CountQBT > 80 And CountQBT <= 88 Then
            gbSteps.Text = "Этап 1 из 11"
        ElseIf CountQBT > 88 And CountQBT <= 96 Then
            gbSteps.Text = "Этап 1 из 12"
        ElseIf CountQBT > 96 And CountQBT <= 104 Then
            gbSteps.Text = "Этап 1 из 13"
        ElseIf CountQBT > 104 And CountQBT <= 112 Then
            gbSteps.Text = "Этап 1 из 14"
        End If
        ' Refills the stage 1 boxes; assigning Nothing to a TextBox's Text gives an empty box.
        txtA1.Text = B1q
        txtA2.Text = B2q
        txtA3.Text = B3q
        txtA4.Text = B4q
        txtA5.Text = B5q
        txtA6.Text = B6q
        txtA7.Text = B7q
        txtA8.Text = B8q

        txtA1.BackColor = System.Drawing.Color.White
        txtA2.BackColor = System.Drawing.Color.White
        txtA3.BackColor = System.Drawing.Color.White
        txtA4.BackColor = System.Drawing.Color.White
        txtA5.BackColor = System.Drawing.Color.White
        txtA6.BackColor = System.Drawing.Color.White
        txtA7.BackColor = System.Drawing.Color.White
        txtA8.BackColor = System.Drawing.Color.White

        ' The captions must return to question 1 because the checks at the top of this method read
        ' them on the next Back press.
        gbQ1.Text = "Вопрос №1"
        gbQ2.Text = "Вопрос №2"
        gbQ3.Text = "Вопрос №3"
        gbQ4.Text = "Вопрос №4"
        gbQ5.Text = "Вопрос №5"
        gbQ6.Text = "Вопрос №6"
        gbQ7.Text = "Вопрос №7"
        gbQ8.Text = "Вопрос №8"

        ' Uses the same enabling rule as Load, based on the first eight questions read from the
        ' test file.
        If Q1 <> "" Then
            lblQ1.Text = Q1
            gbQ1.Enabled = True
        Else
            gbQ1.Enabled = False
        End If

        If Q2 <> "" Then
            lblQ2.Text = Q2
            gbQ2.Enabled = True
        Else
            gbQ2.Enabled = False
        End If

        If Q3 <> "" Then
            lblQ3.Text = Q3
            gbQ3.Enabled = True
        Else
            gbQ3.Enabled = False
        End If

        If Q4 <> "" Then
            lblQ4.Text = Q4
            gbQ4.Enabled = True
        Else
            gbQ4.Enabled = False
        End If

        If Q5 <> "" Then
            lblQ5.Text = Q5
            gbQ5.Enabled = True
        Else
            gbQ5.Enabled = False
        End If

        If Q6 <> "" Then
            lblQ6.Text = Q6
            gbQ6.Enabled = True
        Else
            gbQ6.Enabled = False
        End If

        If Q7 <> "" Then
            lblQ7.Text = Q7
            gbQ7.Enabled = True
        Else
            gbQ7.Enabled = False
        End If

        If Q8 <> "" Then
            lblQ8.Text = Q8
            gbQ8.Enabled = True
        Else
            gbQ8.Enabled = False
        End If

        If DontBack = True Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each tick adds one second of elapsed time and, when a limit is set, takes one unit from
    ''' TimeRem. When TimeRem reaches zero, every stage from the one on screen through the
    ''' thirteenth is passed to its Step object, and ViewResult ends the sitting.
    ''' </summary>
    Private Sub TimerElapsed_Tick(sender As Object, e As EventArgs) Handles TimerElapsed.Tick
        TimeElap = TimeElap.AddSeconds(1)
        ' The format shows only minutes and seconds: after 75 ticks it reads 01:15, and after an
        ' hour it wraps to 00:00.
        lblElTime.Text = Format(TimeElap, "mm:ss")

        ' A limit of 0 means no limit: TimeRem stays at its starting value of 1 and the label
        ' shows the unlimited text.
        If TimeL <> 0 Then
            TimeRem = TimeRem - 1
            lblRemTime.Text = TimeRem.ToString
        Else
            lblRemTime.Text = "неогр."
        End If

        ' ForwSteps tells which stages were already passed, so the calls start at stage ForwSteps
        ' + 1. With ForwSteps 2, Step3th to Step13th run, eleven calls in all. They run for every
        ' remaining stage up to thirteen whatever CountQBT is. With ForwSteps 13 or more, no block
        ' matches and only ViewResult runs.
        If TimeRem = 0 Then
            If ForwSteps = 0 Then
                Step1th.Quest1_8()
                Step2th.Quest9_16()
                Step3th.Quest17_24()
                Step4th.Quest25_32()
                Step5th.Quest33_40()
                Step6th.Quest41_48()
                Step7th.Quest49_56()
                Step8th.Quest57_64()
                Step9th.Quest65_72()
                Step10th.Quest73_80()
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            ' Each block is a separate If, and this method never changes ForwSteps between them,
            ' so only one block matches.
            If ForwSteps = 1 Then
                Step2th.Quest9_16()
                Step3th.Quest17_24()
                Step4th.Quest25_32()
                Step5th.Quest33_40()
                Step6th.Quest41_48()
                Step7th.Quest49_56()
                Step8th.Quest57_64()
                Step9th.Quest65_72()
                Step10th.Quest73_80()
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 2 Then
                Step3th.Quest17_24()
                Step4th.Quest25_32()
                Step5th.Quest33_40()
                Step6th.Quest41_48()
                Step7th.Quest49_56()
                Step8th.Quest57_64()
                Step9th.Quest65_72()
                Step10th.Quest73_80()
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 3 Then
                Step4th.Quest25_32()
                Step5th.Quest33_40()
                Step6th.Quest41_48()
                Step7th.Quest49_56()
                Step8th.Quest57_64()
                Step9th.Quest65_72()
                Step10th.Quest73_80()
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 4 Then
                Step5th.Quest33_40()
                Step6th.Quest41_48()
                Step7th.Quest49_56()
                Step8th.Quest57_64()
                Step9th.Quest65_72()
                Step10th.Quest73_80()
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 5 Then
                Step6th.Quest41_48()
                Step7th.Quest49_56()
                Step8th.Quest57_64()
                Step9th.Quest65_72()
                Step10th.Quest73_80()
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 6 Then
                Step7th.Quest49_56()
                Step8th.Quest57_64()
                Step9th.Quest65_72()
                Step10th.Quest73_80()
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 7 Then
                Step8th.Quest57_64()
                Step9th.Quest65_72()
                Step10th.Quest73_80()
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 8 Then
                Step9th.Quest65_72()
                Step10th.Quest73_80()
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 9 Then
                Step10th.Quest73_80()
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 10 Then
                Step11th.Quest81_88()
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 11 Then
                Step12th.Quest89_96()
                Step13th.Quest97_104()
            End If
            If ForwSteps = 12 Then
                Step13th.Quest97_104()
            End If
            ' ViewResult disables the timer first, so later ticks do not repeat the time-out.
            ViewResult()
        End If
    End Sub

    ''' <summary>
    ''' Disables the button and changes its caption while CheckErr runs, then restores both. The
    ''' call runs on the UI thread, so the form does not respond until it returns. If it throws, the
    ''' button keeps the searching caption and stays disabled.
    ''' </summary>
    Private Sub btnFindErrors_Click(sender As Object, e As EventArgs) Handles btnFindErrors.Click
        btnFindErrors.Text = "Идет поиск..."
        btnFindErrors.Enabled = False
        CheckErrorsSub.CheckErr()
        btnFindErrors.Text = "Найти ошибки"
        btnFindErrors.Enabled = True
    End Sub

    ''' <summary>
    ''' One Step object per stage, created with the form. Forward calls the nth one on the nth
    ''' press, and the tick handler calls every one that remains; after Back, the same objects are
    ''' called again from the first.
    ''' </summary>
    Public Step1th As New Step1
    Public Step2th As New Step2
    Public Step3th As New Step3
    Public Step4th As New Step4
    Public Step5th As New Step5
    Public Step6th As New Step6
    Public Step7th As New Step7
    Public Step8th As New Step8
    Public Step9th As New Step9
    Public Step10th As New Step10
    Public Step11th As New Step11
    Public Step12th As New Step12
    Public Step13th As New Step13

    ''' <summary>
    ''' The error-search button calls its CheckErr.
    ''' </summary>
    Public CheckErrorsSub As New CheckErrors

    Public UserBTest As String
    Public ThemeB As String
    Public AuthorTest As String
    ''' <summary>
    ''' TimeL is the time limit from the test file; 0 turns the countdown off.
    ''' </summary>
    Public TimeL As Integer
    ''' <summary>
    ''' TimeRem starts at TimeL + 1, and the time-out fires when it reaches 0.
    ''' </summary>
    Public TimeRem As Integer
    Public PathTest As String
    ''' <summary>
    ''' CountQBT is the question count taken from SelectTest. It fixes the number of stages, rounded
    ''' up in eights, and is the denominator of the score.
    ''' </summary>
    Public CountQBT As Integer
    ''' <summary>
    ''' ForwSteps is the number of stages passed, 0 on the first stage; Load and Back reset it to 0.
    ''' </summary>
    Public ForwSteps As Integer
    ''' <summary>
    ''' ViewResult reads Errors for the score; Load and Back reset it to 0.
    ''' </summary>
    Public Errors As Integer
    ''' <summary>
    ''' TotalK is Errors over CountQBT, between 0 and 1 for an ordinary result.
    ''' </summary>
    Public TotalK As Double
    ''' <summary>
    ''' TimeElap counts from DateTime(0), so only its minutes and seconds are shown.
    ''' </summary>
    Public TimeElap As DateTime
    ''' <summary>
    ''' Itogo holds the grade word written to the journal's last column.
    ''' </summary>
    Public Itogo As String
    ''' <summary>
    ''' ViewResult increments CountStat once per result, and no code in this form resets it.
    ''' </summary>
    Public CountStat As Integer
    ''' <summary>
    ''' WinsStat is the number of correct answers in the latest result, CountQBT minus Errors.
    ''' </summary>
    Public WinsStat As Integer
    ''' <summary>
    ''' iStatRow is the journal row index, kept between −1 and 19 by ViewResult.
    ''' </summary>
    Public iStatRow As SByte
    ''' <summary>
    ''' DontError comes from the options file; when it is True, Load disables the error-search
    ''' button.
    ''' </summary>
    Public DontError As Boolean
    ''' <summary>
    ''' DontBack comes from the options file; when it is True, Load and every Forward keep the Back
    ''' button disabled.
    ''' </summary>
    Public DontBack As Boolean
    ''' <summary>
    ''' FontSQ selects the answer font: 1, 0 and -1 give 9, 11 and 14 points.
    ''' </summary>
    Public FontSQ As SByte

    ''' <summary>
    ''' Q1 to Q100 hold the question texts from the test file, with question n at index 2n+2. A
    ''' blank or missing question disables its group.
    ''' </summary>
    Public Q1 As String
    Public Q2 As String
    Public Q3 As String
    Public Q4 As String
    Public Q5 As String
    Public Q6 As String
    Public Q7 As String
    Public Q8 As String
    Public Q9 As String
    Public Q10 As String
    Public Q11 As String
    Public Q12 As String
    Public Q13 As String
    Public Q14 As String
    Public Q15 As String
    Public Q16 As String
    Public Q17 As String
    Public Q18 As String
    Public Q19 As String
    Public Q20 As String
    Public Q21 As String
    Public Q22 As String
    Public Q23 As String
    Public Q24 As String
    Public Q25 As String
    Public Q26 As String
    Public Q27 As String
    Public Q28 As String
    Public Q29 As String
    Public Q30 As String
    Public Q31 As String
    Public Q32 As String
    Public Q33 As String
    Public Q34 As String
    Public Q35 As String
    Public Q36 As String
    Public Q37 As String
    Public Q38 As String
    Public Q39 As String
    Public Q40 As String
    Public Q41 As String
    Public Q42 As String
    Public Q43 As String
    Public Q44 As String
    Public Q45 As String
    Public Q46 As String
    Public Q47 As String
    Public Q48 As String
    Public Q49 As String
    Public Q50 As String
    Public Q51 As String
    Public Q52 As String
    Public Q53 As String
    Public Q54 As String
    Public Q55 As String
    Public Q56 As String
    Public Q57 As String
    Public Q58 As String
    Public Q59 As String
    Public Q60 As String
    Public Q61 As String
    Public Q62 As String
    Public Q63 As String
    Public Q64 As String
    Public Q65 As String
    Public Q66 As String
    Public Q67 As String
    Public Q68 As String
    Public Q69 As String
    Public Q70 As String
    Public Q71 As String
    Public Q72 As String
    Public Q73 As String
    Public Q74 As String
    Public Q75 As String
    Public Q76 As String
    Public Q77 As String
    Public Q78 As String
    Public Q79 As String
    Public Q80 As String
    Public Q81 As String
    Public Q82 As String
    Public Q83 As String
    Public Q84 As String
    Public Q85 As String
    Public Q86 As String
    Public Q87 As String
    Public Q88 As String
    Public Q89 As String
    Public Q90 As String
    Public Q91 As String
    Public Q92 As String
    Public Q93 As String
    Public Q94 As String
    Public Q95 As String
    Public Q96 As String
    Public Q97 As String
    Public Q98 As String
    Public Q99 As String
    Public Q100 As String

    ''' <summary>
    ''' An holds the entry that follows question n in the test file, at index 2n+3.
    ''' </summary>
    Public A1 As String
    Public A2 As String
    Public A3 As String
    Public A4 As String
    Public A5 As String
    Public A6 As String
    Public A7 As String
    Public A8 As String
    Public A9 As String
    Public A10 As String
    Public A11 As String
    Public A12 As String
    Public A13 As String
    Public A14 As String
    Public A15 As String
    Public A16 As String
    Public A17 As String
    Public A18 As String
    Public A19 As String
    Public A20 As String
    Public A21 As String
    Public A22 As String
    Public A23 As String
    Public A24 As String
    Public A25 As String
    Public A26 As String
    Public A27 As String
    Public A28 As String
    Public A29 As String
    Public A30 As String
    Public A31 As String
    Public A32 As String
    Public A33 As String
    Public A34 As String
    Public A35 As String
    Public A36 As String
    Public A37 As String
    Public A38 As String
    Public A39 As String
    Public A40 As String
    Public A41 As String
    Public A42 As String
    Public A43 As String
    Public A44 As String
    Public A45 As String
    Public A46 As String
    Public A47 As String
    Public A48 As String
    Public A49 As String
    Public A50 As String
    Public A51 As String
    Public A52 As String
    Public A53 As String
    Public A54 As String
    Public A55 As String
    Public A56 As String
    Public A57 As String
    Public A58 As String
    Public A59 As String
    Public A60 As String
    Public A61 As String
    Public A62 As String
    Public A63 As String
    Public A64 As String
    Public A65 As String
    Public A66 As String
    Public A67 As String
    Public A68 As String
    Public A69 As String
    Public A70 As String
    Public A71 As String
    Public A72 As String
    Public A73 As String
    Public A74 As String
    Public A75 As String
    Public A76 As String
    Public A77 As String
    Public A78 As String
    Public A79 As String
    Public A80 As String
    Public A81 As String
    Public A82 As String
    Public A83 As String
    Public A84 As String
    Public A85 As String
    Public A86 As String
    Public A87 As String
    Public A88 As String
    Public A89 As String
    Public A90 As String
    Public A91 As String
    Public A92 As String
    Public A93 As String
    Public A94 As String
    Public A95 As String
    Public A96 As String
    Public A97 As String
    Public A98 As String
    Public A99 As String
    Public A100 As String

    Public A1q As String
    Public A2q As String
    Public A3q As String
    Public A4q As String
    Public A5q As String
    Public A6q As String
    Public A7q As String
    Public A8q As String
    Public A9q As String
    Public A10q As String
    Public A11q As String
    Public A12q As String
    Public A13q As String
    Public A14q As String
    Public A15q As String
    Public A16q As String
    Public A17q As String
    Public A18q As String
    Public A19q As String
    Public A20q As String
    Public A21q As String
    Public A22q As String
    Public A23q As String
    Public A24q As String
    Public A25q As String
    Public A26q As String
    Public A27q As String
    Public A28q As String
    Public A29q As String
    Public A30q As String
    Public A31q As String
    Public A32q As String
    Public A33q As String
    Public A34q As String
    Public A35q As String
    Public A36q As String
    Public A37q As String
    Public A38q As String
    Public A39q As String
    Public A40q As String
    Public A41q As String
    Public A42q As String
    Public A43q As String
    Public A44q As String
    Public A45q As String
    Public A46q As String
    Public A47q As String
    Public A48q As String
    Public A49q As String
    Public A50q As String
    Public A51q As String
    Public A52q As String
    Public A53q As String
    Public A54q As String
    Public A55q As String
    Public A56q As String
    Public A57q As String
    Public A58q As String
    Public A59q As String
    Public A60q As String
    Public A61q As String
    Public A62q As String
    Public A63q As String
    Public A64q As String
    Public A65q As String
    Public A66q As String
    Public A67q As String
    Public A68q As String
    Public A69q As String
    Public A70q As String
    Public A71q As String
    Public A72q As String
    Public A73q As String
    Public A74q As String
    Public A75q As String
    Public A76q As String
    Public A77q As String
    Public A78q As String
    Public A79q As String
    Public A80q As String
    Public A81q As String
    Public A82q As String
    Public A83q As String
    Public A84q As String
    Public A85q As String
    Public A86q As String
    Public A87q As String
    Public A88q As String
    Public A89q As String
    Public A90q As String
    Public A91q As String
    Public A92q As String
    Public A93q As String
    Public A94q As String
    Public A95q As String
    Public A96q As String
    Public A97q As String
    Public A98q As String
    Public A99q As String
    Public A100q As String

    ''' <summary>
    ''' B9q to B100q receive a stage's typed answers when Back is pressed on that stage; Back reads
    ''' B1q to B8q into the boxes.
    ''' </summary>
    Public B1q As String
    Public B2q As String
    Public B3q As String
    Public B4q As String
    Public B5q As String
    Public B6q As String
    Public B7q As String
    Public B8q As String
    Public B9q As String
    Public B10q As String
    Public B11q As String
    Public B12q As String
    Public B13q As String
    Public B14q As String
    Public B15q As String
    Public B16q As String
    Public B17q As String
    Public B18q As String
    Public B19q As String
    Public B20q As String
    Public B21q As String
    Public B22q As String
    Public B23q As String
    Public B24q As String
    Public B25q As String
    Public B26q As String
    Public B27q As String
    Public B28q As String
    Public B29q As String
    Public B30q As String
    Public B31q As String
    Public B32q As String
    Public B33q As String
    Public B34q As String
    Public B35q As String
    Public B36q As String
    Public B37q As String
    Public B38q As String
    Public B39q As String
    Public B40q As String
    Public B41q As String
    Public B42q As String
    Public B43q As String
    Public B44q As String
    Public B45q As String
    Public B46q As String
    Public B47q As String
    Public B48q As String
    Public B49q As String
    Public B50q As String
    Public B51q As String
    Public B52q As String
    Public B53q As String
    Public B54q As String
    Public B55q As String
    Public B56q As String
    Public B57q As String
    Public B58q As String
    Public B59q As String
    Public B60q As String
    Public B61q As String
    Public B62q As String
    Public B63q As String
    Public B64q As String
    Public B65q As String
    Public B66q As String
    Public B67q As String
    Public B68q As String
    Public B69q As String
    Public B70q As String
    Public B71q As String
    Public B72q As String
    Public B73q As String
    Public B74q As String
    Public B75q As String
    Public B76q As String
    Public B77q As String
    Public B78q As String
    Public B79q As String
    Public B80q As String
    Public B81q As String
    Public B82q As String
    Public B83q As String
    Public B84q As String
    Public B85q As String
    Public B86q As String
    Public B87q As String
    Public B88q As String
    Public B89q As String
    Public B90q As String
    Public B91q As String
    Public B92q As String
    Public B93q As String
    Public B94q As String
    Public B95q As String
    Public B96q As String
    Public B97q As String
    Public B98q As String
    Public B99q As String
    Public B100q As String
End Class
