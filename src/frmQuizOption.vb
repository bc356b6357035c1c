' Drives the screen where a user picks a subject and topic before a quiz starts, reading and
' writing a password-protected Jet database found beside the program folder. On load the subject
' list is filled. Picking a subject fills the topic list with that subject's topics. Picking a
' topic counts its questions; with five or more it enables Start and caches the topic's questions
' sorted by attempt count. Start clears the Quiz table, copies the first five cached questions
' into it, records the chosen names in QuizInfo and then shows the quiz form modally. Handlers
' pass their own name as a string so shared helpers know which mode applies.
Imports System.Data.OleDb
Imports System.IO

Public Class frmQuizOption
    ''' <summary>
    ''' Holds the name of the handler now running. GetTotalQuestions only builds its query when this
    ''' equals the topic handler's name.
    ''' </summary>
    Private CallerFunction As String
    Private currID As Integer
    ''' <summary>
    ''' Filled by SelectQuestions when a topic is picked and read by SaveQuizQuestion when Start is
    ''' clicked, so it holds the last valid topic's questions.
    ''' </summary>
    Private pubdataTable As DataTable

    'Expression to get the database connection.
    Private Function GetConnection() As OleDbConnection
        ' The database sits one folder above the executable when the executable runs from a bin
        ' folder. For example, a directory ending in "\bin" loses its last four characters, and
        ' db.kdb is looked for in the parent folder.
        Dim pPath As String = Application.ExecutablePath
        pPath = System.IO.Path.GetDirectoryName(pPath)
        'Remove the \bin from path if exists.
        If pPath.EndsWith("\bin") Then
            pPath = pPath.Substring(0, Len(pPath) - 4)
        End If
        ' Each helper creates its own connection from here and closes and disposes it when done,
        ' so no connection stays open between calls.
        Return New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                       pPath & "/db.kdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
    End Function
    'Expression to get the subject ID.
    Private Function GetSubjectID(ByVal Subject As String) As Integer
        Dim itemID As Integer
        Dim pDbConnection As OleDbConnection = GetConnection()
        Try
            Dim pDbAdapter As OleDbDataAdapter
            Dim pDbTable As DataTable
            Dim pDbDataSet As New DataSet
            ' The filter value is cboSubject.Text, not the Subject argument; the argument only
            ' names the table inside the data set.
            Dim SQLString As String = "SELECT * FROM Subject WHERE SubjectName = ?"
            pDbAdapter = New OleDb.OleDbDataAdapter(SQLString, pDbConnection)
            pDbAdapter.SelectCommand.Parameters.AddWithValue("?", cboSubject.Text)
            Try
                ' Fill opens and closes the closed connection by itself, so no explicit Open is
                ' needed for these reads.
                pDbAdapter.Fill(pDbDataSet, Subject)
                pDbTable = pDbDataSet.Tables(0)
                If pDbTable.Rows.Count <> 0 Then
                    ' Returns the first column of the first matching row. With no match or on an
                    ' error, itemID keeps its default of 0, and callers then query with ID 0.
                    itemID = pDbTable.Rows(0).Item(0)
                Else
                    MessageBox.Show("ID for Subject does not exist. Please check.", _
                                    "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("getSubjectID() Exception", "Error!", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Disposing in the inner Finally and closing in the outer Finally releases the
                ' adapter and the connection whether Fill succeeds, finds nothing or throws.
                pDbAdapter.Dispose()
            End Try
        Finally
            pDbConnection.Close()
            pDbConnection.Dispose()
        End Try
        Return itemID
    End Function
    'Expression to get the selected topic ID.
    Private Function GetTopicID(ByVal Topic As String) As Integer
        Dim itemID As Integer
        Dim pDbConnection As OleDbConnection = GetConnection()
        Try
            Dim pDbAdapter As OleDbDataAdapter
            Dim pDbTable As DataTable
            Dim pDbDataSet As New DataSet
            Dim SQLString As String = "SELECT * FROM Topic WHERE TopicName = ? AND SubjectID IN (SELECT SubjectID FROM Subject WHERE SubjectName = ?)"
            pDbAdapter = New OleDb.OleDbDataAdapter(SQLString, pDbConnection)
            ' The filter values come from cboTopic.Text and cboSubject.Text. The Topic
            ' argument only names the table inside the data set.
            pDbAdapter.SelectCommand.Parameters.AddWithValue("?", cboTopic.Text)
            pDbAdapter.SelectCommand.Parameters.AddWithValue("?", cboSubject.Text)
            Try
                pDbAdapter.Fill(pDbDataSet, Topic)
                pDbTable = pDbDataSet.Tables(0)
                If pDbTable.Rows.Count <> 0 Then
                    ' Same rule as GetSubjectID: first column of the first row, or 0 when nothing
                    ' matches or the query fails.
                    itemID = pDbTable.Rows(0).Item(0)
                Else
                    MessageBox.Show("ID for Topic does not exist. Please check.", _
                                    "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("getTopicID() Exception", "Error!", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                pDbAdapter.Dispose()
            End Try
        Finally
            pDbConnection.Close()
            pDbConnection.Dispose()
        End Try
        Return itemID
    End Function
    'Expression to Load Subject ComboBox.
    Private Function LoadCboSubject()
        'Create the DB Connection.
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As OleDbDataAdapter
        Dim pDbTable As DataTable
        Dim pDbDataSet As New DataSet
        Dim sTableName As String = "Subject"
        Dim sSortField As String = "SubjectName"
        ' Table and sort names are fixed strings here, so the query text never depends on user
        ' input.
        Dim SQLString As String = "SELECT * FROM " & sTableName & " ORDER BY " & sSortField
        Try
            pDbAdapter = New OleDb.OleDbDataAdapter(SQLString, pDbConnection)
            Try
                pDbAdapter.Fill(pDbDataSet, sTableName)
                'load combo box
                pDbTable = pDbDataSet.Tables(0)
                ' The list is cleared only when rows came back; with no subjects the old items
                ' stay and only a notice is shown.
                If pDbTable.Rows.Count <> 0 Then
                    Dim iLimit As Integer = pDbTable.Rows.Count
                    Dim iCount As Integer = 0
                    'Clear the combo box first.
                    Me.cboSubject.Items.Clear()
                    Do While iCount < iLimit
                        ' The second column of each row is shown. Rows are added in SubjectName
                        ' order, so the list is alphabetical.
                        Me.cboSubject.Items.Add(pDbTable.Rows(iCount).Item(1))
                        iCount = iCount + 1
                    Loop
                Else
                    MessageBox.Show("No subjects at the moment. Please add subjects.", _
                                    "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Exception: LoadCbo (1).", "Error!", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                pDbAdapter.Dispose()
            End Try
        Catch ex As Exception
            MessageBox.Show("Exception: LoadCbo (2).", "Error!", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        pDbConnection.Close()
        pDbConnection.Dispose()
    End Function
    ''Expression to Load Topic ComboBox.
    Private Function LoadCboTopic()
        'Create the DB Connection.
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As OleDbDataAdapter
        Dim pDbTable As DataTable
        Dim pDbDataSet As New DataSet
        Dim sTableName As String = "Topic"
        Dim sSortField As String = "TNo"
        Dim SQLString As String
        ' When the typed subject has no match, GetSubjectID shows its own notice and returns 0,
        ' and this query then asks for topics of SubjectID 0.
        Dim iSubjectID As Integer = GetSubjectID(cboSubject.Text)
        ' Topics are listed in TNo order, not by name.
        SQLString = "SELECT * FROM " & sTableName & " WHERE SubjectID = " & iSubjectID & " ORDER BY " & sSortField
        Try
            pDbAdapter = New OleDb.OleDbDataAdapter(SQLString, pDbConnection)
            Try
                pDbAdapter.Fill(pDbDataSet, sTableName)
                'load combo box
                pDbTable = pDbDataSet.Tables(0)
                If pDbTable.Rows.Count <> 0 Then
                    Dim iLimit As Integer = pDbTable.Rows.Count
                    Dim iCount As Integer = 0
                    'Clear the combo box first.
                    Me.cboTopic.Items.Clear()
                    Do While iCount < iLimit
                        Me.cboTopic.Items.Add(pDbTable.Rows(iCount).Item(1))
                        iCount = iCount + 1
                    Loop
                Else
                    MessageBox.Show("No topics for " & cboSubject.Text & " at the moment. Please add.", _
                                    "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Unlike the subject list, the topic list is emptied on no rows, so topics of
                    ' the previous subject don't linger.
                    cboTopic.Items.Clear()
                End If
            Catch ex As Exception
                MessageBox.Show("Exception: LoadCbo (1).", "Error!", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                pDbAdapter.Dispose()
            End Try
        Catch ex As Exception
            MessageBox.Show("Exception: LoadCbo (2).", "Error!", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Close runs after both Try blocks, so it is reached even when either block caught an
        ' exception.
        pDbConnection.Close()
        pDbConnection.Dispose()
    End Function
    'To get total questions for the topic 
    Private Function GetTotalQuestions(ByVal TopicID As Integer) As Integer
        Dim TotalQuestions As Integer
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As OleDbDataAdapter
        Dim pDbTable As DataTable
        Dim pDbDataSet As New DataSet
        Dim sTableName As String = "QuestionBank"
        Dim sSortField As String = "QBankID"
        Dim SQLString As String = ""
        ' The TopicID argument is replaced by a fresh lookup from cboTopic.Text. Under any other
        ' CallerFunction the query text stays empty, Fill throws, the error box shows and 0 is
        ' returned.
        If CallerFunction = "cboTopic_SelectedIndexChanged" Then
            TopicID = GetTopicID(cboTopic.Text)
            SQLString = "SELECT * FROM " & sTableName & " WHERE TopicID = " & TopicID
        End If
        Try
            pDbAdapter = New OleDb.OleDbDataAdapter(SQLString, pDbConnection)
            Try
                pDbAdapter.Fill(pDbDataSet, sTableName)
                pDbTable = pDbDataSet.Tables(0)
                If pDbTable.Rows.Count <> 0 Then
                    ' The count is the number of QuestionBank rows for the topic; for example, a
                    ' topic with 3 rows returns 3, which the topic handler treats as too few.
                    TotalQuestions = pDbTable.Rows.Count
                Else
                    TotalQuestions = 0
                End If
            Catch ex As Exception
                MessageBox.Show("Exception: LoadDatagrid (1).", "Error!", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                pDbAdapter.Dispose()
            End Try

        Catch ex As Exception
            MessageBox.Show("Exception: LoadDatagrid (2).", "Error!", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        pDbConnection.Close()
        pDbConnection.Dispose()
        Return TotalQuestions
    End Function
    'Expression for setting button enable/disable status.
    Private Function SetButtons(ByVal Caller As String)
        ' Modes are matched by handler name; an unknown name leaves the button as it is.
        If Caller = "frmQuizOption_Load" Then
            btnStart.Enabled = False
        ElseIf Caller = "cboSubject_SelectedIndexChanged" Then
            btnStart.Enabled = False
        ElseIf Caller = "cboTopic_SelectedIndexChanged" Then
            btnStart.Enabled = True
        End If
    End Function
    'Expression for setting Subject and Topic informmation boxes.
    Private Function SetIOBoxes(ByVal Caller As String)
        ' Load mode disables the topic box so no topic can be picked before a subject.
        If Caller = "frmQuizOption_Load" Then
            ' Windows writes a picked item's text back after TextChanged has cleared it; Mono does
            ' not, so the text of the selected subject is kept here.
            If cboSubject.Text <> CStr(cboSubject.SelectedItem) Then cboSubject.Text = ""
            cboTopic.Enabled = False
        ElseIf Caller = "cboSubject_SelectedIndexChanged" Then
            ' Subject mode reopens the topic box and empties its text, since a topic of the
            ' previous subject no longer applies.
            cboTopic.Enabled = True
            cboTopic.Text = ""
        End If
    End Function
    'Get the selected number of questions and insert into another table
    Private Function SelectQuestions()
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As New OleDbDataAdapter
        Dim pDbTable As DataTable
        Dim pDbDataSet As New DataSet()
        Dim sTableName As String = "QuestionBank"
        Dim sSortField As String = "Attempted"
        Dim itemID As Integer
        Dim SQLString As String = ""

        itemID = GetTopicID(cboTopic.Text)

        ' Sorting by Attempted ascending puts the least-attempted questions first, and
        ' SaveQuizQuestion copies rows from the top of this order.
        SQLString = "SELECT * FROM " & sTableName & " WHERE TopicID = " & itemID & " ORDER BY " & sSortField & " ASC"

        Try
            pDbAdapter = New OleDb.OleDbDataAdapter(SQLString, pDbConnection)
            pDbAdapter.Fill(pDbDataSet, sTableName)
            pDbTable = pDbDataSet.Tables(0)
            ' The table is kept in the field so Start can copy rows without querying again.
            pubdataTable = pDbTable
            pDbConnection.Close()
            pDbConnection.Dispose()
        Catch ex As Exception
            MessageBox.Show("Exception: SelectQuestion")
        End Try
    End Function
    Private Function DeleteQuizQuestions()
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As New OleDbDataAdapter
        Dim sTableName As String = "Quiz"
        Dim SQLString As String = ""

        Try
            ' Unlike Fill, ExecuteNonQuery needs an open connection, so it is opened explicitly.
            pDbConnection.Open()
            ' No WHERE clause: every row in Quiz is removed, so the next quiz holds only the newly
            ' copied questions.
            SQLString = "DELETE FROM " & sTableName
            pDbAdapter.DeleteCommand = New OleDbCommand(SQLString, pDbConnection)
            pDbAdapter.DeleteCommand.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Exception: btnDelete_Click()", "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pDbConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Copies the first RequiredQuestions rows of pubdataTable into Quiz, one parameterised INSERT
    ''' per row. The topic handler only enables Start for topics with at least five questions,
    ''' matching the 5 passed by btnStart_Click.
    ''' </summary>
    Private Function SaveQuizQuestion(ByVal RequiredQuestions As Integer)
        'DB Tasks.
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As New OleDbDataAdapter

        Dim pQBankID As Integer
        Dim pQuestion As String
        Dim pAnswer As String
        Dim pTopicID As Integer
        Dim pSubjectID As Integer
        Dim pQLevel As Integer
        Dim pAttempted As Integer
        Dim pDuration As Integer
        Dim pFigurePath As String

        Try
            ' With an empty table nothing is inserted and the connection is only closed.
            If pubdataTable.Rows.Count <> 0 Then
                'Table and field names.
                Dim sTableName As String = "Quiz"
                Dim SQLString As String = ""
                pDbConnection.Open()
                'Loop to save questions into database.
                For i As Integer = 0 To RequiredQuestions - 1
                    ' Columns are read by position, so QuestionBank's column order must match this
                    ' mapping of positions 0 to 8.
                    pQBankID = pubdataTable.Rows(i).Item(0)
                    pQuestion = pubdataTable.Rows(i).Item(1)
                    pAnswer = pubdataTable.Rows(i).Item(2)
                    pTopicID = pubdataTable.Rows(i).Item(3)
                    pSubjectID = pubdataTable.Rows(i).Item(4)
                    pQLevel = pubdataTable.Rows(i).Item(5)
                    pAttempted = pubdataTable.Rows(i).Item(6)
                    pDuration = pubdataTable.Rows(i).Item(7)
                    pFigurePath = pubdataTable.Rows(i).Item(8)
                    'SQL query.
                    SQLString = "INSERT INTO " & sTableName & " (QBankID, Question, Answer, TopicID, " & _
                                "SubjectID, QLevel, Attempted, Duration, YourAnswer, FigurePath) VALUES (" & _
                                "?, ?, ?, ?, ?, ?, ?, ?, 'No answer', ?)"
                    pDbAdapter.InsertCommand = New OleDbCommand(SQLString, pDbConnection)
                    pDbAdapter.InsertCommand.Parameters.AddWithValue("?", pQBankID)
                    pDbAdapter.InsertCommand.Parameters.AddWithValue("?", pQuestion)
                    pDbAdapter.InsertCommand.Parameters.AddWithValue("?", pAnswer)
                    pDbAdapter.InsertCommand.Parameters.AddWithValue("?", pTopicID)
                    pDbAdapter.InsertCommand.Parameters.AddWithValue("?", pSubjectID)
                    pDbAdapter.InsertCommand.Parameters.AddWithValue("?", pQLevel)
                    pDbAdapter.InsertCommand.Parameters.AddWithValue("?", pAttempted)
                    pDbAdapter.InsertCommand.Parameters.AddWithValue("?", pDuration)
                    pDbAdapter.InsertCommand.Parameters.AddWithValue("?", pFigurePath)
                    pDbAdapter.InsertCommand.ExecuteNonQuery()
                Next
            End If
            pDbConnection.Close()
            pDbConnection.Dispose()
        Catch ex As Exception
            MessageBox.Show("Exception: SaveQuestion.", "Error!", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pDbConnection.Close()
        End Try
    End Function
    'Expression for saving quiz information.
    Private Function SaveQuizInfo()
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As New OleDbDataAdapter
        Dim sTableName As String = "QuizInfo"
        Dim SQLString As String = ""
        Try
            pDbConnection.Open()
            'SQL query.
            SQLString = "UPDATE " & sTableName & " SET TopicName = ?, " & _
                        "SubjectName = ? WHERE Id = 1"
            pDbAdapter.InsertCommand = New OleDbCommand(SQLString, pDbConnection)
            ' Parameters bind by position: topic first, subject second, matching TopicName then
            ' SubjectName in the SQL.
            pDbAdapter.InsertCommand.Parameters.AddWithValue("?", cboTopic.Text)
            pDbAdapter.InsertCommand.Parameters.AddWithValue("?", cboSubject.Text)
            pDbAdapter.InsertCommand.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Exception: SaveQuizInfo()", "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pDbConnection.Close()
        End Try
    End Function
    Private Sub frmQuizOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title reuses the main menu form's caption through its default instance.
        Me.Text = "Topic Selection - " & frmMainMenu.Text
        CallerFunction = "frmQuizOption_Load"
        ' The subject list is filled before the mode is set, so Start and the topic box begin
        ' disabled.
        LoadCboSubject()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    Private Sub cboSubject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubject.SelectedIndexChanged
        CallerFunction = "cboSubject_SelectedIndexChanged"
        ' Topics are reloaded before the mode is set, and SetIOBoxes then clears any topic text
        ' left from the previous subject.
        LoadCboTopic()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        MessageBox.Show("All the best. Let's go!", "A final word", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Dim frm As New frmQuiz
        Me.Hide()
        ' The order matters: Quiz is emptied, refilled from the cached topic questions and
        ' QuizInfo is updated, all before the quiz form is shown.
        DeleteQuizQuestions()
        ' Five matches the minimum checked in cboTopic_SelectedIndexChanged.
        SaveQuizQuestion(5)
        SaveQuizInfo()
        frm.ShowDialog(Me)
        frm.Dispose()
        ' Runs only after the modal quiz form closes, and ends this screen. Close, not Dispose:
        ' under Mono, disposing this modal screen inside its own ShowDialog left the main menu
        ' disabled.
        Me.Close()
    End Sub

    Private Sub cboTopic_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTopic.SelectedIndexChanged
        CallerFunction = "cboTopic_SelectedIndexChanged"
        Dim TotalQuestions As Integer
        ' GetTopicID runs here and again inside GetTotalQuestions, so a missing topic can show its
        ' notice twice.
        TotalQuestions = GetTotalQuestions(GetTopicID(cboTopic.Text))
        ' With fewer than five questions, Start, the boxes and pubdataTable are left unchanged, so
        ' a previously cached topic is not replaced.
        If TotalQuestions < 5 Then
            MessageBox.Show("You have less than 5 questions for the selected topic. Use Question Manager to add questions in order to proceed.", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            SetButtons(CallerFunction)
            SetIOBoxes(CallerFunction)
            ' Questions are cached only after the topic passes the five-question check.
            SelectQuestions()
        End If
    End Sub

    Private Sub cboSubject_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubject.TextChanged
        ' Reuses the load-time mode: Start and the topic box are disabled, and typed subject text
        ' is emptied.
        Dim Caller As String = "frmQuizOption_Load"
        SetButtons(Caller)
        SetIOBoxes(Caller)
        btnStart.Enabled = False
    End Sub

    Private Sub cboTopic_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTopic.TextChanged
        ' Only typed text is wiped; a picked topic keeps its text, as on Windows (see SetIOBoxes).
        If cboTopic.Text <> CStr(cboTopic.SelectedItem) Then cboTopic.Text = ""
        btnStart.Enabled = False
    End Sub

    Private Sub UsingQUATELIXToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsingQUATELIXToolStripMenuItem.Click
        Dim frm As New frmHelp
        ' The same bin-folder trimming as GetConnection locates the help folder next to the
        ' database.
        Dim pPath As String = Application.ExecutablePath
        pPath = System.IO.Path.GetDirectoryName(pPath)
        'Remove the \bin from path if exists.
        If pPath.EndsWith("\bin") Then
            pPath = pPath.Substring(0, Len(pPath) - 4)
        End If
        ' Opens the first help page inside the help form's browser control, then shows the help
        ' form modally and disposes it once it closes.
        frm.wbrHelp.Navigate(pPath & "/help/p000.html")
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
