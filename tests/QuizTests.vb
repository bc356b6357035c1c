Imports Xunit

''' <summary>
''' Each test seeds its own rows through UI.Run and drives the quiz setup and quiz forms.
''' </summary>
Public Class QuizTests
    ' Subject Maths with topics Algebra (questions 1-4) and Sums (questions 5-10: Qi, answer Ai,
    ' one minute each, Attempted i - 5, so 5 to 9 are the five least attempted).
    Private Sub Seed()
        ' In SQLite (i > 4) is 1 or 0, so questions 1 to 4 go to topic 1 and 5 to 10 to topic 2. 2
        ' - i % 2 gives level 1 to odd and level 2 to even questions, so Q5 is level 1 and Q6
        ' level 2. MAX(i - 5, 0) gives Q5 to Q10 attempt counts 0, 1, 2, 3, 4, 5.
        UI.Exec("INSERT INTO Subject (SubjectName) VALUES ('Maths');" &
                "INSERT INTO Topic (TopicName, SubjectID, TNo) VALUES ('Algebra', 1, 1), ('Sums', 1, 2);" &
                "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 10) " &
                "INSERT INTO QuestionBank (Question, Answer, TopicID, SubjectID, QLevel, Attempted, Duration, Figure, QNo) " &
                "SELECT 'Q' || i, 'A' || i, 1 + (i > 4), 1, 2 - i % 2, MAX(i - 5, 0), 1, 'None', i FROM n")
    End Sub

    ' Picks Maths and the topic on the quiz setup screen and clicks Start; act drives the quiz
    ' form, which is then closed and returned.
    Private Function TakeQuiz(ByVal topic As String, ByVal act As Action(Of QUATELIX.frmQuiz), Optional ByVal subject As String = "Maths") As QUATELIX.frmQuiz
        Dim quiz As QUATELIX.frmQuiz = Nothing
        Dim setup As New QUATELIX.frmQuizOption
        setup.Show()
        setup.cboSubject.SelectedItem = subject
        setup.cboTopic.SelectedItem = topic
        ' The handler is registered before Start because the quiz form is shown modally. The click
        ' returns only once the handler closes it.
        UI.WhenShown(Of QUATELIX.frmQuiz)(Sub(f)
                                              quiz = f
                                              act(f)
                                              f.Close()
                                          End Sub)
        setup.btnStart.PerformClick()
        ' Returned after it has closed, so tests can still read its mark and results.
        Return quiz
    End Function

    ''' <summary>
    ''' One answer per question: each is typed and then Next moves on.
    ''' </summary>
    Private Sub Answer(ByVal quiz As QUATELIX.frmQuiz, ParamArray answers() As String)
        For Each a In answers
            quiz.txtAnswer.Text = a
            quiz.btnNext.PerformClick()
        Next
    End Sub

    Private Function Row(ByVal sql As String) As String
        ' Joins the first row's fields with "|". The query must return at least one row, since row
        ' 0 is indexed directly.
        Return String.Join("|", UI.Rows(sql)(0).ItemArray)
    End Function

    <Fact>
    Public Sub SetupRefusesShortTopicAndStartCopiesFiveLeastAttempted()
        UI.Run(Sub()
                   Seed()
                   Dim menu = QUATELIX.My.MyProject.Forms.frmMainMenu
                   menu.Show()
                   Dim refused = False, modal = False
                   UI.WhenShown(Of QUATELIX.frmQuizOption)(Sub(f)
                                                               f.cboSubject.SelectedItem = "Maths"
                                                               f.cboTopic.SelectedItem = "Algebra"
                                                               ' Algebra has only four questions, so Start is
                                                               ' expected to be disabled, with the warning counted
                                                               ' in Messages.
                                                               refused = Not f.btnStart.Enabled
                                                               f.cboTopic.SelectedItem = "Sums"
                                                               f.btnStart.PerformClick()
                                                               If f.Visible Then f.Close() ' when Start failed
                                                           End Sub)
                   UI.WhenShown(Of QUATELIX.frmQuiz)(Sub(f)
                                                         modal = f.Modal
                                                         f.Close()
                                                     End Sub)
                   menu.btnQuizManager.PerformClick()
                   Assert.True(refused)
                   Assert.True(modal)
                   ' The menu is expected to be visible and usable again once the modal quiz
                   ' closes.
                   Assert.True(menu.Visible And menu.Enabled)
                   Assert.Equal(2, UI.Messages.Count)
                   Assert.StartsWith("You have less than 5 questions", UI.Messages(0))
                   Assert.Equal("All the best. Let's go!", UI.Messages(1))
                   ' The five least-attempted Sums questions (attempts 0 to 4) are copied, leaving
                   ' out Q10 with 5.
                   Assert.Equal("5,6,7,8,9", Row("SELECT group_concat(QBankID) FROM Quiz"))
                   ' The copied Q5 row carries its topic, subject, level, attempts, duration and
                   ' figure, with the answer preset to "No answer".
                   Assert.Equal("5|Q5|A5|2|1|1|0|1|No answer|None", Row("SELECT * FROM Quiz"))
                   Assert.Equal("1|Sums|Maths", Row("SELECT * FROM QuizInfo"))
               End Sub)
    End Sub

    <Fact>
    Public Sub QuizShowsQuestionsMarksAnswersAndRecordsResult()
        UI.Run(Sub()
                   Seed()
                   ' A figure path from the application folder gives the second question a figure;
                   ' the first has none.
                   Dim figure = IO.Path.Combine(UI.AppFolder, "spon/sponsor1_thumb.jpg")
                   ' The stored answer uses the modifier prime character, so typing "it's" with an
                   ' ASCII apostrophe must match after the swap.
                   UI.Exec("UPDATE QuestionBank SET Figure = '" & figure & "' WHERE QBankID = 6;" &
                           "UPDATE QuestionBank SET Answer = 'it" & ChrW(697) & "s' WHERE QBankID = 6")
                   Dim first = "", second = ""
                   ' Right: case and surrounding spaces ignored, quote swapped; wrong: empty, other.
                   Dim q = TakeQuiz("Sums", Sub(f)
                                                first = f.lblQuestionNo.Text & "|" & f.btnFigure.Enabled
                                                Answer(f, "  a5 ")
                                                second = String.Join("|", f.lblSubject.Text, f.lblTopic.Text, f.lblQuestionNo.Text,
                                                                     f.lblLevel.Text, f.txtQuestion.Text, f.lblTime.Text, f.btnFigure.Enabled)
                                                f.btnFigure.PerformClick()
                                                ' Q6 "it's" is right, Q7 empty is wrong, Q8 A8 is
                                                ' right and Q9 A8 is wrong.
                                                Answer(f, "it's", "", "A8", "A8")
                                            End Sub)
                   Assert.Equal("Question 1 of 5|False", first)
                   Assert.Equal("Subject: Maths|Topic: Sums|Question 2 of 5|Level 2|Q6|01:00|True", second)
                   Assert.Equal(figure, QUATELIX.My.MyProject.Forms.frmFigure.picFigure.ImageLocation)
                   ' Five questions share 10 marks, 2 each. Right answers on Q5, Q6 and Q8 give 6.
                   Assert.Equal("Your mark: 6 / 10", q.lblMark.Text)
                   ' The results echo the answer exactly as typed, spaces included, while marking
                   ' ignores them.
                   Assert.StartsWith("1. Q5" & vbCrLf & "    Your answer:   a5 " & vbCrLf & "    Right answer: A5" & vbCrLf & "    Right" & vbCrLf, q.txtResults.Text)
                   Assert.Contains("3. Q7" & vbCrLf & "    Your answer: No answer" & vbCrLf & "    Right answer: A7" & vbCrLf & "    Wrong" & vbCrLf, q.txtResults.Text)
                   Assert.Equal("  a5 |it" & ChrW(697) & "s|No answer|A8|A8", Row("SELECT group_concat(YourAnswer, '|') FROM Quiz"))
                   ' Each quizzed question (Q5 to Q9) gains one attempt; Q10, not in the quiz,
                   ' stays at 5.
                   Assert.Equal("1,2,3,4,5,5", Row("SELECT group_concat(Attempted) FROM QuestionBank WHERE TopicID = 2"))
                   Assert.Equal("1|6|0|6", Row("SELECT Attempts, Score1, Score2, Average FROM Topic WHERE TopicID = 2"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ATopicNameOfTwoSubjectsIsTakenFromThePickedOne()
        UI.Run(Sub()
                   Seed()
                   ' Physics has an Algebra too (TopicID 3), holding copies of the Sums questions.
                   UI.Exec("INSERT INTO Subject (SubjectName) VALUES ('Physics'); INSERT INTO Topic (TopicName, SubjectID, TNo) VALUES ('Algebra', 2, 1);" &
                           "INSERT INTO QuestionBank (Question, Answer, TopicID, SubjectID, QLevel, Attempted, Duration, Figure, QNo) " &
                           "SELECT Question, Answer, 3, 2, QLevel, Attempted, Duration, Figure, QNo FROM QuestionBank WHERE TopicID = 2")
                   ' The Physics Algebra holds copies of the Sums questions, so it has the five
                   ' needed to start.
                   TakeQuiz("Algebra", Sub(f) Answer(f, "A5", "", "", "", ""), "Physics")
                   Assert.Equal("3,3,3,3,3", Row("SELECT group_concat(TopicID) FROM Quiz"))
                   ' Only TopicID 3, the picked subject's Algebra, records the attempt.
                   Assert.Equal("0|0|1", Row("SELECT group_concat(Attempts, '|') FROM Topic"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TopicKeepsFiveLatestScoresAndRoundedAverage()
        UI.Run(Sub()
                   Seed()
                   Const scores = "SELECT Attempts, Score1, Score2, Score3, Score4, Score5, Average FROM Topic WHERE TopicID = 2"
                   ' Five earlier scores: the oldest (10) drops out; (2 + 4 + 2 + 4 + 2) / 5 = 2.8.
                   ' Both quizzes start with Q5 and get mark 2.
                   Dim act As Action(Of QUATELIX.frmQuiz) = Sub(f) Answer(f, "A5", "", "", "", "")
                   UI.Exec("UPDATE Topic SET Attempts = 5, Score1 = 4, Score2 = 2, Score3 = 4, Score4 = 2, Score5 = 10 WHERE TopicID = 2")
                   TakeQuiz("Sums", act)
                   ' The new mark 2 goes into Score1 and the older scores shift one place. The
                   ' average rounds 2.8 up to 3.
                   Assert.Equal("6|2|4|2|4|2|3", Row(scores))
                   ' Three earlier scores: (2 + 10 + 8 + 6) / 4 = 6.5 rounds to 7.
                   UI.Exec("UPDATE Topic SET Attempts = 3, Score1 = 10, Score2 = 8, Score3 = 6, Score4 = 0, Score5 = 0 WHERE TopicID = 2")
                   TakeQuiz("Sums", act)
                   ' The divisor follows the attempt count up to five: 5 after six attempts, 4
                   ' after four.
                   Assert.Equal("4|2|10|8|6|0|7", Row(scores))
               End Sub)
    End Sub

    <Fact>
    Public Sub CountdownAtZeroMovesOnAndClosingEarlyRecordsNothing()
        UI.Run(Sub()
                   Seed()
                   Dim before = "", after = ""
                   Dim q = TakeQuiz("Sums", Sub(f)
                                                f.txtAnswer.Text = "A5"
                                                ' 59 ticks take the one-minute countdown from 01:00
                                                ' to 00:01.
                                                For i = 1 To 59 : UI.Call_(f, "tmrCountdown_Tick", f.tmrCountdown, EventArgs.Empty) : Next
                                                before = f.lblQuestionNo.Text & " " & f.lblTime.Text
                                                ' The 60th tick is expected to record A5 for Q5 and
                                                ' move to question 2 with the clock back at 01:00.
                                                UI.Call_(f, "tmrCountdown_Tick", f.tmrCountdown, EventArgs.Empty)
                                                after = f.lblQuestionNo.Text & " " & f.lblTime.Text
                                                ' A6 is typed but never submitted before the quiz is
                                                ' closed.
                                                f.txtAnswer.Text = "A6"
                                            End Sub)
                   Assert.Equal("Question 1 of 5 00:01", before)
                   Assert.Equal("Question 2 of 5 01:00", after)
                   Assert.False(q.tmrCountdown.Enabled)
                   Assert.Equal("A5,No answer,No answer,No answer,No answer", Row("SELECT group_concat(YourAnswer) FROM Quiz"))
                   ' The attempt counts still match the seed, so closing early adds no attempts.
                   Assert.Equal("0,1,2,3,4,5", Row("SELECT group_concat(Attempted) FROM QuestionBank WHERE TopicID = 2"))
                   ' No attempt or score is recorded on the topic.
                   Assert.Equal("0|0|0", Row("SELECT Attempts, Score1, Average FROM Topic WHERE TopicID = 2"))
               End Sub)
    End Sub
End Class
