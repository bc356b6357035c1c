Imports System.Data.OleDb

''' <summary>
''' Quiz screen. Shows the five questions that frmQuizOption wrote into Quiz one at a time, each
''' with its own countdown. Answers go into Quiz.YourAnswer as they are given; only after the
''' fifth question is the quiz marked and QuestionBank and Topic updated.
''' </summary>
Public Class frmQuiz
    ''' <summary>
    ''' The Quiz rows, in the order they were written. Columns by position: 0 QBankID,
    ''' 1 Question, 2 Answer, 3 TopicID, 5 QLevel, 7 Duration, 8 YourAnswer, 9 FigurePath.
    ''' </summary>
    Private quizTable As DataTable
    'Index of the question on screen.
    Private currIndex As Integer
    'Seconds left for the question on screen.
    Private secondsLeft As Integer

    'Expression to get the database connection.
    Private Function GetConnection() As OleDbConnection
        Dim pPath As String = Application.ExecutablePath
        pPath = System.IO.Path.GetDirectoryName(pPath)
        'Remove the \bin from path if exists.
        If pPath.EndsWith("\bin") Then
            pPath = pPath.Substring(0, Len(pPath) - 4)
        End If
        Return New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                       pPath & "/db.kdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
    End Function
    'Expression to show the subject and topic of the quiz.
    Private Sub LoadQuizInfo()
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As OleDbDataAdapter
        Dim pDbDataSet As New DataSet
        Dim SQLString As String = "SELECT * FROM QuizInfo WHERE Id = 1"
        Try
            pDbAdapter = New OleDbDataAdapter(SQLString, pDbConnection)
            Try
                pDbAdapter.Fill(pDbDataSet, "QuizInfo")
                Dim pDbTable As DataTable = pDbDataSet.Tables(0)
                If pDbTable.Rows.Count <> 0 Then
                    lblSubject.Text = "Subject: " & pDbTable.Rows(0).Item(2)
                    lblTopic.Text = "Topic: " & pDbTable.Rows(0).Item(1)
                End If
            Catch ex As Exception
                MessageBox.Show("Exception: LoadQuizInfo.", "Error!", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                pDbAdapter.Dispose()
            End Try
        Finally
            pDbConnection.Close()
            pDbConnection.Dispose()
        End Try
    End Sub
    'Expression to load the quiz questions into quizTable.
    Private Sub LoadQuiz()
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As OleDbDataAdapter
        Dim pDbDataSet As New DataSet
        Dim SQLString As String = "SELECT * FROM Quiz"
        Try
            pDbAdapter = New OleDbDataAdapter(SQLString, pDbConnection)
            Try
                pDbAdapter.Fill(pDbDataSet, "Quiz")
                quizTable = pDbDataSet.Tables(0)
            Catch ex As Exception
                MessageBox.Show("Exception: LoadQuiz.", "Error!", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                pDbAdapter.Dispose()
            End Try
        Finally
            pDbConnection.Close()
            pDbConnection.Dispose()
        End Try
    End Sub
    'Expression to show the remaining time as mm:ss.
    Private Sub ShowTime()
        lblTime.Text = (secondsLeft \ 60).ToString("00") & ":" & (secondsLeft Mod 60).ToString("00")
    End Sub
    'Expression to show a question and start its countdown.
    Private Sub ShowQuestion(ByVal index As Integer)
        Dim row As DataRow = quizTable.Rows(index)
        currIndex = index
        lblQuestionNo.Text = "Question " & (index + 1) & " of " & quizTable.Rows.Count
        lblLevel.Text = "Level " & row.Item(5)
        txtQuestion.Text = row.Item(1)
        txtAnswer.Text = ""
        btnFigure.Enabled = (row.Item(9) <> "None")
        secondsLeft = row.Item(7) * 60
        ShowTime()
        Me.ActiveControl = txtAnswer
        tmrCountdown.Start()
    End Sub
    'Expression to store the answer of the question on screen. An empty box leaves 'No answer'.
    Private Sub SaveAnswer()
        If txtAnswer.Text.Trim() = "" Then
            Exit Sub
        End If
        ' Pasted text escapes the KeyPress swap; apply it here as Question Manager does.
        Dim pAnswer As String = txtAnswer.Text.Replace("'", ChrW(697)).Replace("""", ChrW(698))
        Dim row As DataRow = quizTable.Rows(currIndex)
        Dim pDbConnection As OleDbConnection = GetConnection()
        Try
            pDbConnection.Open()
            Dim SQLString As String = "UPDATE Quiz SET YourAnswer = ? WHERE QBankID = " & row.Item(0)
            Dim cmd As New OleDbCommand(SQLString, pDbConnection)
            cmd.Parameters.AddWithValue("?", pAnswer)
            cmd.ExecuteNonQuery()
            row.Item(8) = pAnswer
        Catch ex As Exception
            MessageBox.Show("Exception: SaveAnswer.", "Error!", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pDbConnection.Close()
            pDbConnection.Dispose()
        End Try
    End Sub
    'An answer is right when it equals the answer ignoring case and surrounding spaces.
    Private Function IsRight(ByVal row As DataRow) As Boolean
        Return String.Compare(CStr(row.Item(8)).Trim(), CStr(row.Item(2)).Trim(), True) = 0
    End Function
    'Expression for the mark out of 10: 2 for each right answer.
    Private Function MarkQuiz() As Integer
        Dim mark As Integer = 0
        For Each row As DataRow In quizTable.Rows
            If IsRight(row) Then
                mark = mark + 2
            End If
        Next
        Return mark
    End Function
    'Expression to count one more attempt for each question of the quiz.
    Private Sub UpdateAttempted()
        Dim pDbConnection As OleDbConnection = GetConnection()
        Try
            pDbConnection.Open()
            For Each row As DataRow In quizTable.Rows
                Dim SQLString As String = "UPDATE QuestionBank SET Attempted = Attempted + 1 WHERE QBankID = " & row.Item(0)
                Dim cmd As New OleDbCommand(SQLString, pDbConnection)
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MessageBox.Show("Exception: UpdateAttempted.", "Error!", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pDbConnection.Close()
            pDbConnection.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Shifts the topic's scores down one place (Score1 is the newest), puts the mark in Score1,
    ''' counts the attempt and sets Average to the rounded mean of the latest min(Attempts, 5)
    ''' scores.
    ''' </summary>
    Private Sub UpdateTopicScores(ByVal TopicID As Integer, ByVal Mark As Integer)
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As OleDbDataAdapter
        Dim pDbDataSet As New DataSet
        Try
            pDbAdapter = New OleDbDataAdapter("SELECT * FROM Topic WHERE TopicID = " & TopicID, pDbConnection)
            Try
                pDbAdapter.Fill(pDbDataSet, "Topic")
                Dim topicRow As DataRow = pDbDataSet.Tables(0).Rows(0)
                ' Columns 3 to 8: Attempts, Score1 ... Score5.
                Dim attempts As Integer = topicRow.Item(3) + 1
                Dim scores(4) As Integer
                scores(0) = Mark
                For i As Integer = 1 To 4
                    scores(i) = topicRow.Item(3 + i)
                Next
                Dim taken As Integer = Math.Min(attempts, 5)
                Dim total As Integer = 0
                For i As Integer = 0 To taken - 1
                    total = total + scores(i)
                Next
                Dim average As Integer = CInt(Math.Round(total / taken, MidpointRounding.AwayFromZero))

                pDbConnection.Open()
                Dim SQLString As String = "UPDATE Topic SET Score1 = ?, Score2 = ?, Score3 = ?, Score4 = ?, " & _
                                          "Score5 = ?, Attempts = ?, Average = ? WHERE TopicID = " & TopicID
                Dim cmd As New OleDbCommand(SQLString, pDbConnection)
                For i As Integer = 0 To 4
                    cmd.Parameters.AddWithValue("?", scores(i))
                Next
                cmd.Parameters.AddWithValue("?", attempts)
                cmd.Parameters.AddWithValue("?", average)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Exception: UpdateTopicScores.", "Error!", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                pDbAdapter.Dispose()
            End Try
        Finally
            pDbConnection.Close()
            pDbConnection.Dispose()
        End Try
    End Sub
    'Expression to list the questions with the answers and the mark.
    Private Sub ShowResults(ByVal Mark As Integer)
        Dim text As New System.Text.StringBuilder
        For i As Integer = 0 To quizTable.Rows.Count - 1
            Dim row As DataRow = quizTable.Rows(i)
            text.Append((i + 1) & ". " & row.Item(1) & vbCrLf)
            text.Append("    Your answer: " & row.Item(8) & vbCrLf)
            text.Append("    Right answer: " & row.Item(2) & vbCrLf)
            If IsRight(row) Then
                text.Append("    Right" & vbCrLf & vbCrLf)
            Else
                text.Append("    Wrong" & vbCrLf & vbCrLf)
            End If
        Next
        txtResults.Text = text.ToString()
        lblMark.Text = "Your mark: " & Mark & " / 10"
    End Sub
    'Expression to mark the quiz and record it, after the last question.
    Private Sub FinishQuiz()
        tmrCountdown.Stop()
        btnNext.Enabled = False
        btnFigure.Enabled = False
        txtAnswer.ReadOnly = True
        Dim mark As Integer = MarkQuiz()
        UpdateAttempted()
        UpdateTopicScores(quizTable.Rows(0).Item(3), mark)
        ShowResults(mark)
    End Sub
    'Expression to store the answer and move on; after the last question the quiz is marked.
    Private Sub NextQuestion()
        tmrCountdown.Stop()
        SaveAnswer()
        If currIndex + 1 < quizTable.Rows.Count Then
            ShowQuestion(currIndex + 1)
        Else
            FinishQuiz()
        End If
    End Sub

    Private Sub frmQuiz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Quiz - " & frmMainMenu.Text
        LoadQuizInfo()
        LoadQuiz()
        ShowQuestion(0)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NextQuestion()
    End Sub

    Private Sub tmrCountdown_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCountdown.Tick
        secondsLeft = secondsLeft - 1
        If secondsLeft < 0 Then
            secondsLeft = 0
        End If
        ShowTime()
        If secondsLeft = 0 Then
            NextQuestion()
        End If
    End Sub

    Private Sub btnFigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFigure.Click
        frmFigure.picFigure.ImageLocation = quizTable.Rows(currIndex).Item(9)
        frmFigure.Show()
    End Sub

    Private Sub txtAnswer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnswer.KeyPress
        If Asc(e.KeyChar) = 34 Then
            e.KeyChar = ChrW(698)
        ElseIf Asc(e.KeyChar) = 39 Then
            e.KeyChar = ChrW(697)
        End If
    End Sub

    Private Sub frmQuiz_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing before the end records nothing more; only the answers already stored stay.
        tmrCountdown.Stop()
    End Sub

    Private Sub UsingQUATELIXToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsingQUATELIXToolStripMenuItem.Click
        Dim frm As New frmHelp
        Dim pPath As String = Application.ExecutablePath
        pPath = System.IO.Path.GetDirectoryName(pPath)
        'Remove the \bin from path if exists.
        If pPath.EndsWith("\bin") Then
            pPath = pPath.Substring(0, Len(pPath) - 4)
        End If
        frm.wbrHelp.Navigate(pPath & "/help/p000.html")
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
