' Runs a form for keeping a question bank in an OLE DB (Jet) database: the user picks a subject,
' then a topic, and that topic's questions fill a grid from which a question can be added, edited,
' renumbered, deleted, given a figure or printed as a report. Each database step builds its own
' connection through GetConnection and closes it before returning, and subject and topic IDs are
' looked up again from the combo box text every time they are needed. The string field
' CallerFunction holds the form's current mode. SetButtons and SetIOBoxes take such a mode name to
' decide which buttons and entry boxes are usable, and btnSave_Click, btnFigure_Click and the
' mouse handlers read it to tell adding from editing. Selecting a grid row sets currID and
' InitialQNo, which later edits, deletes and renumbering rely on, while printing keeps its
' progress in form fields that BeginPrint resets so PrintPage can carry the question list across
' pages.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class frmQuestionManager

    ''' <summary>
    ''' Builds a Jet connection to db.kdb in the program's folder but does not open it. When the
    ''' executable's folder ends in \bin, those four characters are cut so the database is looked
    ''' for one level up, e.g. C:\App\bin becomes C:\App. Callers either open the connection
    ''' themselves or let a data adapter's Fill open and close it.
    ''' </summary>
    Private Function GetConnection() As OleDbConnection
        Dim fname As String = Application.ExecutablePath
        fname = System.IO.Path.GetDirectoryName(fname)

        ' Only a backslash before bin is matched, so a path written with forward slashes is kept
        ' whole.
        If fname.EndsWith("\bin") Then
            fname = fname.Substring(0, Len(fname) - 4)
        End If
        Return New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + fname & "/db.kdb" & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
    End Function
    ''' <summary>
    ''' Mode name of the last action, for example btnAdd_Click. It picks the branch in SetButtons
    ''' and SetIOBoxes and tells btnSave_Click whether to insert a new row or update the selected
    ''' one.
    ''' </summary>
    Private CallerFunction As String
    ''' <summary>
    ''' QBankID of the question last selected in the grid. Delete, edit, renumbering and the name of
    ''' a copied figure file all use it.
    ''' </summary>
    Private currID As Integer
    ''' <summary>
    ''' The QNo the selected question had when it was picked, before the user changes txtNo.
    ''' UpdateQNo compares the new number against it to decide which neighbours move.
    ''' </summary>
    Private InitialQNo As Integer

    ''' <summary>
    ''' Looks up the topic by cboTopic.Text in the subject of cboSubject.Text; the Topic argument
    ''' only names the table filled in the DataSet. Returns column 0 of the first match. When no
    ''' row matches or the query fails, a message is shown and the function falls through to return 0.
    ''' </summary>
    Private Function GetTopicID(ByVal Topic As String) As Integer
        Dim cnLookup As OleDbConnection = GetConnection()

        Try
            Dim strSQL As String
            Dim daLookup As OleDbDataAdapter
            Dim dsLookup As New DataSet
            Dim tblLookup As DataTable

            ' The subject is matched through a subquery on its name, so a topic name used under
            ' two subjects still resolves to the one under the subject shown in cboSubject.
            strSQL = "SELECT * FROM Topic WHERE TopicName = ? AND SubjectID IN (SELECT SubjectID FROM Subject WHERE SubjectName = ?)"

            daLookup = New OleDbDataAdapter(strSQL, cnLookup)
            daLookup.SelectCommand.Parameters.AddWithValue("@TopicName", cboTopic.Text)
            daLookup.SelectCommand.Parameters.AddWithValue("@SubjectName", cboSubject.Text)

            Try
                daLookup.Fill(dsLookup, Topic)

                ' The DataSet is new, so Tables(0) is the table this Fill just created.
                tblLookup = dsLookup.Tables(0)

                'and check data
                If tblLookup.Rows.Count <> 0 Then
                    Return tblLookup.Rows(0)(0)
                Else
                    MessageBox.Show("ID for Topic does not exist. Please check.", "Attention!", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch oExcpt As Exception
                MessageBox.Show("getTopicID() Exception", "Error!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                daLookup.Dispose()
            End Try
        Finally
            cnLookup.Close()
            cnLookup.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same pattern as GetTopicID. The lookup uses cboSubject.Text, the Subject
    ''' argument only names the filled table, and column 0 of the first row is returned. When no row
    ''' matches or the query fails, a message is shown and the function ends without a Return, so
    ''' callers get 0.
    ''' </summary>
    Private Function GetSubjectID(ByVal Subject As String) As Integer
        Dim cnLookup As OleDbConnection = GetConnection()

        Try
            Dim strSQL As String
            Dim daLookup As OleDbDataAdapter
            Dim dsLookup As New DataSet
            Dim tblLookup As DataTable

            strSQL = "SELECT * FROM Subject WHERE SubjectName = ?"

            daLookup = New OleDbDataAdapter(strSQL, cnLookup)
            daLookup.SelectCommand.Parameters.AddWithValue("@SubjectName", cboSubject.Text)

            Try
                daLookup.Fill(dsLookup, Subject)

                'A datatable to manipulate the fields value
                tblLookup = dsLookup.Tables(0)

                'and check data
                If tblLookup.Rows.Count <> 0 Then
                    Return tblLookup.Rows(0)(0)
                Else
                    MessageBox.Show("ID for Subject does not exist. Please check.", "Attention!", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch oExcpt As Exception
                MessageBox.Show("getSubjectID() Exception", "Error!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                daLookup.Dispose()
            End Try
        Finally
            cnLookup.Close()
            cnLookup.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Reads column 2 of the first Subject row whose name equals cboSubject.Text and returns it as
    ''' text. Instructr starts as an empty string, so a missing subject or a failed query returns
    ''' that empty string after the message. The Subject argument only names the filled table.
    ''' </summary>
    Private Function GetInstructor(ByVal Subject As String) As String
        Dim cnLookup As OleDbConnection = GetConnection()
        Dim Instructr As String = ""

        Try
            Dim strSQL As String
            Dim daLookup As OleDbDataAdapter
            Dim dsLookup As New DataSet
            Dim tblLookup As DataTable

            strSQL = "SELECT * FROM Subject WHERE SubjectName = ?"

            daLookup = New OleDbDataAdapter(strSQL, cnLookup)
            daLookup.SelectCommand.Parameters.AddWithValue("@SubjectName", cboSubject.Text)

            Try
                daLookup.Fill(dsLookup, Subject)

                'A datatable to manipulate the fields value
                tblLookup = dsLookup.Tables(0)

                'and check data
                If tblLookup.Rows.Count <> 0 Then
                    Instructr = tblLookup.Rows(0)(2)
                Else
                    MessageBox.Show("ID for Subject does not exist. Please check.", "Attention!", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch oExcpt As Exception
                MessageBox.Show("getSubjectID() Exception", "Error!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                daLookup.Dispose()
            End Try
        Finally
            cnLookup.Close()
            cnLookup.Dispose()
        End Try
        Return Instructr
    End Function
    ''' <summary>
    ''' Returns the highest QNo within the topic, which btnSave_Click turns into the next number for
    ''' an added question. For a topic with no questions MAX gives a database null and the
    ''' conversion to Integer throws. The empty Catch swallows that, and the function ends with the
    ''' default 0, so the first question gets number 1.
    ''' </summary>
    Private Function GetMaxNo(ByVal TopicID As Integer) As Integer
        Dim cmdMax As OleDbCommand
        Dim cnMax As OleDbConnection = GetConnection()
        cmdMax = New OleDbCommand("SELECT MAX(QNo) FROM QuestionBank Where TopicID=" & TopicID, cnMax)
        Try
            cnMax.Open()
            Dim MaxValue As Integer = cmdMax.ExecuteScalar()
            Return MaxValue
        Catch ex As Exception
        Finally
            cnMax.Close()
            cnMax = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Refills cboSubject with every subject name, sorted by SubjectName. Column 1 of each Subject
    ''' row is taken as the name, beside column 0 that GetSubjectID returns and column 2 that
    ''' GetInstructor reads. The list is cleared first, so a failed query leaves it empty. The outer
    ''' Catch covers building the adapter and the inner one covers Fill.
    ''' </summary>
    Private Function LoadCboSubject()
        Dim cnData As OleDbConnection = GetConnection()
        Dim strSQL, sTableName, sFieldName As String
        Dim daData As OleDbDataAdapter
        Dim dsData As New DataSet
        Dim tblData As DataTable

        sTableName = "Subject"
        sFieldName = "SubjectName"

        strSQL = "SELECT * FROM " & sTableName & " ORDER BY " & sFieldName

        cboSubject.Items.Clear()

        Try
            daData = New OleDbDataAdapter(strSQL, cnData)

            Try
                daData.Fill(dsData, sTableName)
                tblData = dsData.Tables(0)

                If Not tblData.Rows.Count = 0 Then
                    For i As Integer = 0 To tblData.Rows.Count - 1
                        cboSubject.Items.Add(tblData.Rows(i)(1))
                    Next
                End If

            Catch oExcpt As Exception
                MessageBox.Show("Exception: LoadCbo (1).", "Error!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                daData.Dispose()
            End Try
        Catch oExcpt As Exception
            MessageBox.Show("Exception: LoadCbo (2).", "Error!", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The connection is only opened by Fill, which closes it again, so Close has nothing left
        ' to do here; Dispose frees it.
        cnData.Close()
        cnData.Dispose()
    End Function
    ''' <summary>
    ''' Refills cboTopic with the names (column 1) of the topics that belong to the subject now
    ''' shown in cboSubject, ordered by TNo. The subject ID comes from GetSubjectID, which shows its
    ''' own message and gives 0 when the name matches nothing; the query then asks for SubjectID 0.
    ''' </summary>
    Private Function LoadCboTopic()
        Dim cnData As OleDbConnection = GetConnection()
        Dim strSQL, sTableName, sFieldName As String
        Dim daData As OleDbDataAdapter
        Dim dsData As New DataSet
        Dim tblData As DataTable
        Dim SubID As Integer

        sTableName = "Topic"
        sFieldName = "TNo"

        SubID = GetSubjectID(cboSubject.Text)

        strSQL = "SELECT * FROM " & sTableName & " WHERE SubjectID = " & SubID & " ORDER BY " & sFieldName

        cboTopic.Items.Clear()

        Try
            daData = New OleDbDataAdapter(strSQL, cnData)

            Try
                daData.Fill(dsData, sTableName)
                tblData = dsData.Tables(0)

                If Not tblData.Rows.Count = 0 Then
                    For i As Integer = 0 To tblData.Rows.Count - 1
                        cboTopic.Items.Add(tblData.Rows(i)(1))
                    Next
                Else
                    cboTopic.Items.Clear()
                End If

            Catch oExcpt As Exception
                MessageBox.Show("Exception: LoadCbo (1).", "Error!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                daData.Dispose()
            End Try
        Catch oExcpt As Exception
            MessageBox.Show("Exception: LoadCbo (2).", "Error!", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        cnData.Close()
        cnData.Dispose()
    End Function
    ''' <summary>
    ''' Empties the grid without dropping its columns. The query asks for SubjectID = 0, and binding
    ''' its result gives the grid the QuestionBank columns with no rows, so the caption reads Total
    ''' questions : 0 whenever no row carries SubjectID 0. The six column styles match those of
    ''' LoadDatagrid except that the hidden Figure style is left out.
    ''' </summary>
    Private Function ClearDataGrid()
        Dim cnQBank As OleDbConnection = GetConnection()
        Dim strSQL, sTableName As String
        Dim daQBank As OleDbDataAdapter
        Dim dsQBank As New DataSet
        Dim tblQBank As DataTable
        Dim tsQBank As New DataGridTableStyle
        Dim tcName As DataGridTextBoxColumn
        tcName = New DataGridTextBoxColumn

        sTableName = "QuestionBank"
        strSQL = "SELECT * FROM " & sTableName & " WHERE SubjectID = 0"

        Try
            daQBank = New OleDbDataAdapter(strSQL, cnQBank)

            Try
                daQBank.Fill(dsQBank, sTableName)
                tblQBank = dsQBank.Tables(0)

                dgdQBank.SetDataBinding(dsQBank, sTableName)

                Dim iTotalItem As Integer = tblQBank.Rows.Count
                dgdQBank.CaptionText = "Total questions : " & iTotalItem

                tsQBank.MappingName = sTableName

                ' Width 0 hides QBankID while keeping it as the first grid column, where
                ' dgdQBank_CurrentCellChanged reads the row's ID.
                tcName = New DataGridTextBoxColumn
                tcName.MappingName = "QBankID"
                tcName.HeaderText = "QBankID"
                tcName.Width = 0
                tsQBank.GridColumnStyles.Add(tcName)

                tcName = New DataGridTextBoxColumn
                tcName.MappingName = "QNo"
                tcName.HeaderText = "No"
                tcName.Width = 60
                tsQBank.GridColumnStyles.Add(tcName)

                tcName = New DataGridTextBoxColumn
                tcName.MappingName = "Question"
                tcName.HeaderText = "Question"
                tcName.Width = 210
                tsQBank.GridColumnStyles.Add(tcName)

                tcName = New DataGridTextBoxColumn
                tcName.MappingName = "Answer"
                tcName.HeaderText = "Answer"
                tcName.Width = 210
                tsQBank.GridColumnStyles.Add(tcName)

                tcName = New DataGridTextBoxColumn
                tcName.MappingName = "QLevel"
                tcName.HeaderText = "Level"
                tcName.Width = 50
                tsQBank.GridColumnStyles.Add(tcName)

                tcName = New DataGridTextBoxColumn
                tcName.MappingName = "Duration"
                tcName.HeaderText = "Duration"
                tcName.Width = 68
                tsQBank.GridColumnStyles.Add(tcName)

                ' Clearing first replaces the style from any earlier load, since the grid does not
                ' take two table styles with the same MappingName.
                dgdQBank.TableStyles.Clear()
                dgdQBank.TableStyles.Add(tsQBank)

            Catch oExcpt As Exception
                MessageBox.Show("Exception: ClearDataGrid (1).", "Error!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                daQBank.Dispose()
            End Try
        Catch oExcpt As Exception
            MessageBox.Show("Exception: ClearDataGrid (2).", "Error!", _
                 MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        cnQBank.Close()
        cnQBank.Dispose()
    End Function
    ''' <summary>
    ''' Binds the grid to the selected topic's questions in QNo order and shows their count in the
    ''' caption. The topic ID comes from GetTopicID, which reads both combo boxes. The print buttons
    ''' are enabled only when at least one question exists, and the column styles are applied only
    ''' in that case too, so an empty topic keeps whatever styles were set before.
    ''' </summary>
    Private Function LoadDatagrid()
        Dim cnQBank As OleDbConnection = GetConnection()
        Dim strSQL, sTableName As String
        Dim daQBank As OleDbDataAdapter
        Dim dsQBank As New DataSet
        Dim tblQBank As DataTable
        Dim tsQBank As New DataGridTableStyle
        Dim tcName As DataGridTextBoxColumn
        tcName = New DataGridTextBoxColumn

        Dim topicID As Integer

        sTableName = "QuestionBank"

        topicID = GetTopicID(cboTopic.Text)

        strSQL = "SELECT * FROM " & sTableName & " WHERE TopicID = " & topicID & " ORDER BY QNo"

        Try
            daQBank = New OleDbDataAdapter(strSQL, cnQBank)

            Try
                daQBank.Fill(dsQBank, sTableName)
                tblQBank = dsQBank.Tables(0)

                dgdQBank.SetDataBinding(dsQBank, sTableName)

                Dim iTotalItem As Integer = tblQBank.Rows.Count
                dgdQBank.CaptionText = "Total questions : " & iTotalItem

                If Not tblQBank.Rows.Count = 0 Then
                    btnPrint.Enabled = True
                    btnPreview.Enabled = True
                    btnPrintOptions.Enabled = True
                    tsQBank.MappingName = sTableName

                    ' The order of these styles fixes the column indexes that
                    ' dgdQBank_CurrentCellChanged reads: 0 QBankID, 1 QNo, 2 Question, 3 Answer, 4
                    ' QLevel, 5 Duration, 6 Figure. Reordering them would shift those reads.
                    tcName = New DataGridTextBoxColumn
                    tcName.MappingName = "QBankID"
                    tcName.HeaderText = "QBankID"
                    tcName.Width = 0
                    tsQBank.GridColumnStyles.Add(tcName)

                    tcName = New DataGridTextBoxColumn
                    tcName.MappingName = "QNo"
                    tcName.HeaderText = "No"
                    tcName.Width = 60
                    tsQBank.GridColumnStyles.Add(tcName)

                    tcName = New DataGridTextBoxColumn
                    tcName.MappingName = "Question"
                    tcName.HeaderText = "Question"
                    tcName.Width = 210
                    tsQBank.GridColumnStyles.Add(tcName)

                    tcName = New DataGridTextBoxColumn
                    tcName.MappingName = "Answer"
                    tcName.HeaderText = "Answer"
                    tcName.Width = 210
                    tsQBank.GridColumnStyles.Add(tcName)

                    tcName = New DataGridTextBoxColumn
                    tcName.MappingName = "QLevel"
                    tcName.HeaderText = "Level"
                    tcName.Width = 50
                    tsQBank.GridColumnStyles.Add(tcName)

                    tcName = New DataGridTextBoxColumn
                    tcName.MappingName = "Duration"
                    tcName.HeaderText = "Duration"
                    tcName.Width = 68
                    tsQBank.GridColumnStyles.Add(tcName)

                    ' Figure is kept at width 0 so the stored path can be read as column 6 without
                    ' being shown.
                    tcName = New DataGridTextBoxColumn
                    tcName.MappingName = "Figure"
                    tcName.HeaderText = "Figure"
                    tcName.Width = 0
                    tsQBank.GridColumnStyles.Add(tcName)

                    dgdQBank.TableStyles.Clear()
                    dgdQBank.TableStyles.Add(tsQBank)
                Else
                    btnPrint.Enabled = False
                    btnPreview.Enabled = False
                    btnPrintOptions.Enabled = False
                End If

            Catch oExcpt As Exception
                MessageBox.Show("Exception: LoadDatagrid (1).", "Error!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                daQBank.Dispose()
            End Try
        Catch oExcpt As Exception
            MessageBox.Show("Exception: LoadDatagrid (2).", "Error!", _
                 MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        cnQBank.Close()
        cnQBank.Dispose()
    End Function
    ''' <summary>
    ''' Counts the topic's questions at level 1 by filling a table and taking its row count, e.g.
    ''' three level-1 rows give 3 and none give 0. On a query failure the message is shown and this
    ''' untyped function ends without a Return. It then gives Nothing, which the callers' integer
    ''' conversions turn into 0.
    ''' </summary>
    Private Function UpdateTotalItemAccordLevel1(ByVal TID As Integer)
        Dim cnLookup As OleDbConnection = GetConnection()

        Try
            Dim strSQL As String
            Dim daLookup As OleDbDataAdapter
            Dim dsLookup As New DataSet
            Dim tblLookup As DataTable

            strSQL = "SELECT * FROM QuestionBank WHERE TopicID = " & TID & " AND QLevel = 1"
            daLookup = New OleDbDataAdapter(strSQL, cnLookup)

            Try
                daLookup.Fill(dsLookup, "QuestionBank")

                tblLookup = dsLookup.Tables(0)

                If tblLookup.Rows.Count <> 0 Then
                    Return tblLookup.Rows.Count
                Else
                    Return 0
                End If

            Catch oExcpt As Exception
                MessageBox.Show("UpdateTotalItemAccordLevel1() Exception", "Error!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                daLookup.Dispose()
            End Try
        Finally
            cnLookup.Close()
            cnLookup.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Gives the same count for QLevel = 2. btnSave_Click and btnDelete_Click write both counts
    ''' into the Topic row's Level1 and Level2 fields.
    ''' </summary>
    Private Function UpdateTotalItemAccordLevel2(ByVal TID As Integer)
        Dim cnLookup As OleDbConnection = GetConnection()

        Try
            Dim strSQL As String
            Dim daLookup As OleDbDataAdapter
            Dim dsLookup As New DataSet
            Dim tblLookup As DataTable

            strSQL = "SELECT * FROM QuestionBank WHERE TopicID = " & TID & " AND QLevel = 2"
            daLookup = New OleDbDataAdapter(strSQL, cnLookup)

            Try
                daLookup.Fill(dsLookup, "QuestionBank")

                tblLookup = dsLookup.Tables(0)

                If tblLookup.Rows.Count <> 0 Then
                    Return tblLookup.Rows.Count
                Else
                    Return 0
                End If

            Catch oExcpt As Exception
                MessageBox.Show("UpdateTotalItemAccordLevel2() Exception", "Error!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                daLookup.Dispose()
            End Try
        Finally
            cnLookup.Close()
            cnLookup.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Makes room for the edited question's new number QNo among the other questions of the topic,
    ''' before btnSave_Click stores it. It uses InitialQNo and currID from the last grid selection.
    ''' Moving a question down the list closes the gap: from 2 to 5, rows numbered 3, 4 and 5 become
    ''' 2, 3 and 4. Moving it up opens one: from 5 to 2, rows 2, 3 and 4 become 3, 4 and 5. The
    ''' edited row is excluded by QBankID and takes its new number in the later UPDATE.
    ''' </summary>
    Private Function UpdateQNo(ByVal QNo As Integer, ByVal TopicID As Integer)
        Dim cmd As OleDbCommand
        Dim cNo As OleDbConnection = GetConnection()
        If QNo > InitialQNo Then
            cmd = New OleDbCommand("UPDATE QuestionBank SET QNo = QNo - 1 WHERE QNo > " & InitialQNo & " AND QNo <= " & QNo & " AND QBankID <> " & currID & " AND TopicID = " & TopicID, cNo)
        ElseIf QNo < InitialQNo Then
            cmd = New OleDbCommand("UPDATE QuestionBank SET QNo = QNo + 1 WHERE QNo < " & InitialQNo & " AND QNo >= " & QNo & " AND QBankID <> " & currID & " AND TopicID = " & TopicID, cNo)
        ElseIf QNo = InitialQNo Then
            ' With an unchanged number the statement sets QNo to itself, so no number changes.
            cmd = New OleDbCommand("UPDATE QuestionBank SET QNo = QNo WHERE QNo < " & InitialQNo & " AND QNo >= " & QNo & " AND QBankID <> " & currID & " AND TopicID = " & TopicID, cNo)
        End If
        ' The connection is opened outside the Try, so a failure to open goes to the caller; only
        ' a failure of the update itself is reported here.
        cNo.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ExceptionObj As Exception
            MessageBox.Show("Error: UpdateQNo")
        End Try
        cNo.Close()
        cNo = Nothing
    End Function
    ''' <summary>
    ''' Closes the gap left by a deleted question: every other row of the topic numbered above QNo
    ''' moves down by one, so deleting number 3 from 1 to 5 leaves 1, 2, 3 and 4. It runs after the
    ''' row is gone, so the QBankID filter drops nothing further.
    ''' </summary>
    Private Function UpdateQNoAfterDelete(ByVal QNo As Integer, ByVal TopicID As Integer)
        Dim cmd As OleDbCommand
        Dim cNo As OleDbConnection = GetConnection()
        cmd = New OleDbCommand("UPDATE QuestionBank SET QNo = QNo - 1 WHERE QNo > " & QNo & " AND QBankID <> " & currID & " AND TopicID = " & TopicID, cNo)
        cNo.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ExceptionObj As Exception
            MessageBox.Show("Error: UpdateQNoAfterDelete")
        End Try
        cNo.Close()
        cNo = Nothing
    End Function
    ''' <summary>
    ''' Sets which buttons are usable for a mode name, the same names CallerFunction takes; any
    ''' other name changes nothing. Only the load mode touches the print buttons, because
    ''' LoadDatagrid enables those by whether the topic has questions. Opening a figure is allowed
    ''' while a row is selected and while adding or editing, but the figure reset only while
    ''' editing. btnEditTopic is set only by the load and subject modes.
    ''' </summary>
    Private Function SetButtons(ByVal Caller As String)
        If Caller = "frmQuestionManager_Load" Then
            btnEditTopic.Enabled = False
            btnAdd.Enabled = False
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
            btnCharmap.Enabled = False
            btnFigure.Enabled = False
            btnFigureReset.Enabled = False
            btnPrint.Enabled = False
            btnPreview.Enabled = False
            btnPrintOptions.Enabled = False
        ElseIf Caller = "cboSubject_SelectedIndexChanged" Then
            btnEditTopic.Enabled = True
            btnAdd.Enabled = False
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
            btnCharmap.Enabled = False
            btnFigure.Enabled = False
            btnFigureReset.Enabled = False
        ElseIf Caller = "cboTopic_SelectedIndexChanged" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
            btnCharmap.Enabled = False
            btnFigure.Enabled = False
            btnFigureReset.Enabled = False
        ElseIf Caller = "dgdQBank_MouseUp" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = True
            btnDelete.Enabled = True
            btnSave.Enabled = False
            btnCancel.Enabled = False
            btnCharmap.Enabled = False
            btnFigure.Enabled = True
            btnFigureReset.Enabled = False
        ElseIf Caller = "btnAdd_Click" Then
            btnAdd.Enabled = False
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = True
            btnCancel.Enabled = True
            btnCharmap.Enabled = True
            btnFigure.Enabled = True
            btnFigureReset.Enabled = False
        ElseIf Caller = "btnEdit_Click" Then
            btnAdd.Enabled = False
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = True
            btnCancel.Enabled = True
            btnCharmap.Enabled = True
            btnFigure.Enabled = True
            btnFigureReset.Enabled = True
        ElseIf Caller = "btnDelete_Click" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
            btnCharmap.Enabled = False
            btnFigure.Enabled = False
            btnFigureReset.Enabled = False
        ElseIf Caller = "btnSave_Click" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
            btnCharmap.Enabled = False
            btnFigure.Enabled = False
            btnFigureReset.Enabled = False
        ElseIf Caller = "btnCancel_Click" Then
            ' The Cancel branch looks at the fields before SetIOBoxes clears them. Add needs both
            ' a subject and a topic, and Edit and Delete are offered only while question text is
            ' still shown, as after a row is selected or a save. With no subject or no topic, only
            ' btnAdd is changed.
            If cboSubject.Text = "" Then
                btnAdd.Enabled = False
            Else
                If cboTopic.Text = "" Then
                    btnAdd.Enabled = False
                Else
                    btnAdd.Enabled = True
                    If Not txtQuestion.Text = "" Then
                        btnEdit.Enabled = True
                        btnDelete.Enabled = True
                        btnSave.Enabled = False
                        btnCancel.Enabled = False
                        btnCharmap.Enabled = False
                        btnFigure.Enabled = False
                        btnFigureReset.Enabled = False
                    Else
                        btnEdit.Enabled = False
                        btnDelete.Enabled = False
                        btnSave.Enabled = False
                        btnCancel.Enabled = False
                        btnCharmap.Enabled = False
                        btnFigure.Enabled = False
                        btnFigureReset.Enabled = False
                    End If
                End If
            End If
            cboSubject.Focus()
        End If
    End Function
    ''' <summary>
    ''' Clears and locks or unlocks the entry boxes for a mode name, in step with SetButtons. Adding
    ''' shows Auto in txtNo because the number is given on save, and sets the figure path to None.
    ''' Editing is the only mode that unlocks txtNo, so only an edit can renumber a question. The
    ''' emptied question box matters later, because SetButtons' Cancel branch reads it.
    ''' </summary>
    Private Function SetIOBoxes(ByVal Caller As String)
        If Caller = "frmQuestionManager_Load" Then
            ' Windows writes a picked item's text back after TextChanged has cleared it; Mono does
            ' not, so the text of the selected subject is kept here.
            If cboSubject.Text <> CStr(cboSubject.SelectedItem) Then cboSubject.Text = ""
            ' Clearing cboTopic.Text raises cboTopic_TextChanged, which runs the topic mode of
            ' both methods in turn.
            cboTopic.Text = ""
            cboTopic.Items.Clear()
            txtNo.Text = ""
            cboLevel.Text = ""
            txtDuration.Text = ""
            txtQuestion.Text = ""
            txtAnswer.Text = ""
            txtNo.Enabled = False
            cboLevel.Enabled = False
            txtDuration.Enabled = False
            txtQuestion.ReadOnly = True
            txtAnswer.ReadOnly = True
            cboSubject.Focus()
        ElseIf Caller = "cboSubject_SelectedIndexChanged" Then
            cboTopic.Text = ""
            txtNo.Text = ""
            cboLevel.Text = ""
            txtDuration.Text = ""
            txtQuestion.Text = ""
            txtAnswer.Text = ""
            txtNo.Enabled = False
            cboLevel.Enabled = False
            txtDuration.Enabled = False
            txtQuestion.ReadOnly = True
            txtAnswer.ReadOnly = True
            cboTopic.Focus()
        ElseIf Caller = "cboTopic_SelectedIndexChanged" Then
            txtNo.Text = ""
            cboLevel.Text = ""
            txtDuration.Text = ""
            txtQuestion.Text = ""
            txtAnswer.Text = ""
            txtNo.Enabled = False
            cboLevel.Enabled = False
            txtDuration.Enabled = False
            txtQuestion.ReadOnly = True
            txtAnswer.ReadOnly = True
        ElseIf Caller = "dgdQBank_MouseUp" Then
            txtNo.Enabled = False
            cboLevel.Enabled = False
            txtDuration.Enabled = False
            txtQuestion.ReadOnly = True
            txtAnswer.ReadOnly = True
        ElseIf Caller = "btnAdd_Click" Then
            txtNo.Text = "Auto"
            cboLevel.Text = ""
            txtDuration.Text = ""
            txtQuestion.Text = ""
            txtAnswer.Text = ""
            txtFigurePath.Text = "None"
            txtNo.Enabled = False
            cboLevel.Enabled = True
            txtDuration.Enabled = True
            txtQuestion.ReadOnly = False
            txtAnswer.ReadOnly = False
            cboLevel.Focus()
        ElseIf Caller = "btnEdit_Click" Then
            txtNo.Enabled = True
            cboLevel.Enabled = True
            txtDuration.Enabled = True
            txtQuestion.ReadOnly = False
            txtAnswer.ReadOnly = False
            txtNo.Focus()
        ElseIf Caller = "btnDelete_Click" Then
            txtNo.Text = ""
            cboLevel.Text = ""
            txtDuration.Text = ""
            txtQuestion.Text = ""
            txtAnswer.Text = ""
            txtNo.Enabled = False
            cboLevel.Enabled = False
            txtDuration.Enabled = False
            txtQuestion.ReadOnly = True
            txtAnswer.ReadOnly = True
        ElseIf Caller = "btnSave_Click" Then
            txtNo.Text = ""
            cboLevel.Text = ""
            txtDuration.Text = ""
            txtQuestion.Text = ""
            txtAnswer.Text = ""
            txtNo.Enabled = False
            cboLevel.Enabled = False
            txtDuration.Enabled = False
            txtQuestion.ReadOnly = True
            txtAnswer.ReadOnly = True
        ElseIf Caller = "btnCancel_Click" Then
            txtNo.Text = ""
            cboLevel.Text = ""
            txtDuration.Text = ""
            txtQuestion.Text = ""
            txtAnswer.Text = ""
            txtNo.Enabled = False
            cboLevel.Enabled = False
            txtDuration.Enabled = False
            txtQuestion.ReadOnly = True
            txtAnswer.ReadOnly = True
        End If
    End Function
    ''' <summary>
    ''' Releases a COM object's runtime wrapper through Marshal.ReleaseComObject and ignores any
    ''' failure. A garbage collection is forced afterwards whether or not the release threw.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' The caption copies frmMainMenu's text. The subject list and the empty grid are set up first,
    ''' and then SetButtons and SetIOBoxes put every control into the starting state.
    ''' </summary>
    Private Sub frmQuestionManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Question Manager - " & frmMainMenu.Text
        CallerFunction = "frmQuestionManager_Load"
        LoadCboSubject()
        ClearDataGrid()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub
    ''' <summary>
    ''' Typing in the subject box, rather than picking an item, drops the topic list and the grid,
    ''' because any topic shown belonged to the earlier subject.
    ''' </summary>
    Private Sub cboSubject_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSubject.KeyPress
        cboTopic.ResetText()
        cboTopic.Items.Clear()
        ClearDataGrid()
    End Sub
    ''' <summary>
    ''' Picking a subject loads its topics first, then resets the buttons and boxes to the subject
    ''' mode, and last empties the grid of the previous topic's questions.
    ''' </summary>
    Private Sub cboSubject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubject.SelectedIndexChanged
        CallerFunction = "cboSubject_SelectedIndexChanged"
        LoadCboTopic()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
        ClearDataGrid()
    End Sub
    ''' <summary>
    ''' Typing into the topic box empties the grid, because its rows no longer match the text.
    ''' </summary>
    Private Sub cboTopic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTopic.KeyPress
        ClearDataGrid()
    End Sub
    ''' <summary>
    ''' Picking a topic shows its questions, then enables Add and clears the entry boxes.
    ''' </summary>
    Private Sub cboTopic_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTopic.SelectedIndexChanged
        CallerFunction = "cboTopic_SelectedIndexChanged"
        LoadDatagrid()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub
    ''' <summary>
    ''' Any change of subject text, typed or picked, puts the controls back into the starting state
    ''' of frmQuestionManager_Load without reloading the subject list.
    ''' </summary>
    Private Sub cboSubject_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubject.TextChanged
        Dim AFunction As String = "frmQuestionManager_Load"
        SetButtons(AFunction)
        SetIOBoxes(AFunction)
        btnEditTopic.Enabled = False
    End Sub
    ''' <summary>
    ''' Any change of topic text puts the buttons and boxes into the topic-selected state, which
    ''' enables Add. The check below then keeps only text that equals the picked item.
    ''' </summary>
    Private Sub cboTopic_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTopic.TextChanged
        Dim AFunction As String = "cboTopic_SelectedIndexChanged"
        SetButtons(AFunction)
        SetIOBoxes(AFunction)
        ' Only typed text is wiped; a picked topic keeps its text, as on Windows (see SetIOBoxes).
        If cboTopic.Text <> CStr(cboTopic.SelectedItem) Then cboTopic.Text = ""
    End Sub
    ''' <summary>
    ''' CallerFunction becomes btnAdd_Click before the topic check, so it holds that value even when
    ''' no topic is chosen and the mode is not entered. btnSave_Click and btnFigure_Click read it
    ''' later.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        CallerFunction = "btnAdd_Click"
        If cboTopic.Text <> "" Then
            SetButtons(CallerFunction)
            SetIOBoxes(CallerFunction)
        Else
            MessageBox.Show("Please select a topic", "Attention", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboTopic.Focus()
        End If
    End Sub
    ''' <summary>
    ''' As with Add, CallerFunction becomes btnEdit_Click before the topic check, even when the
    ''' check fails and the boxes stay locked.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        CallerFunction = "btnEdit_Click"
        If cboTopic.Text <> "" Then
            SetButtons(CallerFunction)
            SetIOBoxes(CallerFunction)
        Else
            MessageBox.Show("Please select a topic", "Attention", _
             MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboTopic.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The order is: delete the row, then its figure copy where there is one, then shift the later
    ''' numbers down and recount the topic's levels.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim cnData As OleDbConnection = GetConnection()
        Dim daData As New OleDbDataAdapter
        Dim sTableName As String = "QuestionBank"
        Dim strSQL As String = ""
        Dim Deleted, TopID As Integer
        Try
            If MessageBox.Show("Delete selected question?", "Delete question", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                ' txtNo still holds the number of the selected row. It is read before the row is
                ' removed so UpdateQNoAfterDelete knows where the gap is.
                Deleted = txtNo.Text
                cnData.Open()
                ' currID is the QBankID from the last grid selection, so exactly the row shown in
                ' the boxes is removed.
                strSQL = "DELETE FROM " & sTableName & " WHERE QBankID = " & currID
                daData.DeleteCommand = New OleDbCommand(strSQL, cnData)
                daData.DeleteCommand.ExecuteNonQuery()

                ' When Q selected previously(indicate by QNo=N) is deleted, other Qs with QNo N+1 onwards
                ' update QNo to QNo-1
                If btnFigure.Text <> "None" AndAlso IO.File.Exists("image" + "/" + CStr(currID) + ".jpg") Then
                    ' Copied figures are named by QBankID, as written in btnSave_Click; a figure
                    ' chosen on Add has no copy.
                    My.Computer.FileSystem.DeleteFile("image" + "/" + CStr(currID) + ".jpg")
                End If
                ' The topic ID is looked up by name again, and both the renumbering and the level
                ' recount work within that topic.
                TopID = GetTopicID(cboTopic.Text)
                UpdateQNoAfterDelete(Deleted, TopID)
                ' Both counts are taken after the delete, so Level1 and Level2 reflect the
                ' remaining questions. Each count runs on its own connection while cnData stays
                ' open.
                strSQL = "UPDATE Topic SET Level1 = " & CInt(UpdateTotalItemAccordLevel1(TopID)) & ", Level2 = " & CInt(UpdateTotalItemAccordLevel2(TopID)) & " WHERE TopicID = " & TopID
                daData.DeleteCommand = New OleDbCommand(strSQL, cnData)
                daData.DeleteCommand.ExecuteNonQuery()
                MessageBox.Show("Question deleted.", "Successful", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch oExcpt As Exception
            MessageBox.Show("Exception: btnDelete_Click()", "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnData.Close()
        End Try

        ' The grid is reloaded and the controls reset whether the user confirmed, declined or the
        ' delete failed.
        CallerFunction = "btnDelete_Click"
        LoadDatagrid()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub
    ''' <summary>
    ''' Stores the entry boxes as a new question or as changes to the selected one, chosen by
    ''' CallerFunction (btnAdd_Click or btnEdit_Click), and then rewrites the topic's level counts.
    ''' Empty boxes get defaults first: level 1, duration 1 and placeholder question and answer
    ''' text. Quotes are swapped for look-alike letters and written back into the boxes, so the
    ''' saved text and the shown text agree. Afterwards the controls are reset as by Cancel and the
    ''' grid is reloaded.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cnData As OleDbConnection = GetConnection()
        Dim daData As New OleDbDataAdapter
        Dim sTableName As String = "QuestionBank"
        Dim MaxNo, QNo As Integer
        Dim strSQL As String = ""
        Try
            Dim sID As Integer
            Dim tID As Integer
            Dim pencitaQ As String
            Dim pencitaA As String
            Dim newdir As String
            cnData.Open()
            ' sID and tID are looked up from the combo box names, and each lookup uses its own
            ' connection while cnData stays open.
            sID = GetSubjectID(cboSubject.Text)
            If cboTopic.Text <> "" Then
                tID = GetTopicID(cboTopic.Text)
                If cboLevel.Text = "" Then
                    cboLevel.Text = "1"
                End If
                If txtDuration.Text = "" Then
                    txtDuration.Text = "1"
                End If
                If txtQuestion.Text = "" Then
                    txtQuestion.Text = "[Please insert a question]"
                End If
                If txtAnswer.Text = "" Then
                    txtAnswer.Text = "[Please insert an answer]"
                End If

                ' The KeyPress handlers already swap quotes as they are typed; this pass catches
                ' pasted text, turning ' into ʹ and " into ʺ.
                pencitaQ = txtQuestion.Text.Replace("'", "ʹ")
                txtQuestion.Text = pencitaQ
                pencitaQ = txtQuestion.Text.Replace("""", "ʺ")
                txtQuestion.Text = pencitaQ

                pencitaA = txtAnswer.Text.Replace("'", "ʹ")
                txtAnswer.Text = pencitaA
                pencitaA = txtAnswer.Text.Replace("""", "ʺ")
                txtAnswer.Text = pencitaA


                If CallerFunction = "btnAdd_Click" Then
                    ' A new question goes to the end of its topic: with numbers 1 to 4 in use,
                    ' GetMaxNo gives 4 and the question becomes 5.
                    MaxNo = GetMaxNo(tID)
                    QNo = MaxNo + 1
                    ' The text fields go in as ? parameters in the order they are added, because
                    ' OLE DB matches them by position and not by the @ names. The IDs, the
                    ' Attempted value 0 and QNo are written straight into the statement.
                    strSQL = "INSERT INTO " & sTableName & " (Question, Answer, TopicID, SubjectID, QLevel, Attempted, Duration, Figure, QNo) VALUES (?, ?, " & tID & ", " & sID & ", ?, " & 0 & ", ?, ?, " & QNo & ")"
                    daData.InsertCommand = New OleDbCommand(strSQL, cnData)
                    daData.InsertCommand.Parameters.AddWithValue("@Question", txtQuestion.Text)
                    daData.InsertCommand.Parameters.AddWithValue("@Answer", txtAnswer.Text)
                    daData.InsertCommand.Parameters.AddWithValue("@QLevel", cboLevel.Text)
                    daData.InsertCommand.Parameters.AddWithValue("@Duration", txtDuration.Text)
                    daData.InsertCommand.Parameters.AddWithValue("@Figure", txtFigurePath.Text)
                    daData.InsertCommand.ExecuteNonQuery()
                    MessageBox.Show("New Question added.", "Successful", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf CallerFunction = "btnEdit_Click" Then
                    ' Only this edit branch copies the chosen picture to image/<QBankID>.jpg,
                    ' relative to the working directory, overwriting any earlier copy. The stored
                    ' Figure value then points at that copy. A path already equal to the copy is
                    ' left alone. The add branch stores the path exactly as chosen.
                    If txtFigurePath.Text <> "None" Then
                        newdir = "image"
                        If Not IO.Directory.Exists(newdir) Then
                            IO.Directory.CreateDirectory(newdir)
                        End If

                        Dim check As String = "image" + "/" + CStr(currID) + ".jpg"
                        If txtFigurePath.Text <> check Then
                            My.Computer.FileSystem.CopyFile(txtFigurePath.Text, _
                                "image" + "/" + CStr(currID) + ".jpg", True)
                            txtFigurePath.Text = "image" + "/" + CStr(currID) + ".jpg"
                        End If
                    End If

                    ' In edit mode txtNo holds the number the user typed, kept at 1 or above by
                    ' txtNo_LostFocus. UpdateQNo must run before this row's own UPDATE, so the
                    ' other rows have already moved out of the way when the new number is written.
                    QNo = CInt(txtNo.Text)
                    UpdateQNo(QNo, tID)
                    strSQL = "UPDATE " & sTableName & " SET Question = ?, Answer = ?, TopicID = " & tID & ", SubjectID = " & sID & ", QLevel = ?, Duration = ?, Figure = ?, QNo = " & QNo & " WHERE QBankID = " & currID
                    daData.InsertCommand = New OleDbCommand(strSQL, cnData)
                    daData.InsertCommand.Parameters.AddWithValue("@Question", txtQuestion.Text)
                    daData.InsertCommand.Parameters.AddWithValue("@Answer", txtAnswer.Text)
                    daData.InsertCommand.Parameters.AddWithValue("@QLevel", cboLevel.Text)
                    daData.InsertCommand.Parameters.AddWithValue("@Duration", txtDuration.Text)
                    daData.InsertCommand.Parameters.AddWithValue("@Figure", txtFigurePath.Text)
                    daData.InsertCommand.ExecuteNonQuery()
                    MessageBox.Show("Selected Question edited.", "Successful", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If


                ' Populate Level count in Topic Table
                Dim l1, l2 As Integer
                ' The counts are taken after the insert or update, so changing a question's level
                ' moves it between Level1 and Level2.
                l1 = UpdateTotalItemAccordLevel1(tID)
                l2 = UpdateTotalItemAccordLevel2(tID)

                strSQL = "UPDATE Topic SET Level1 = " & l1 & ", Level2 = " & l2 & " WHERE TopicID = " & tID
                daData.InsertCommand = New OleDbCommand(strSQL, cnData)
                daData.InsertCommand.ExecuteNonQuery()
            Else
                MessageBox.Show("Please select a topic first.", "Attention", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch oExcpt As Exception
            MessageBox.Show("Exception: btnSave_Click()", "Error", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnData.Close()
            daData.Dispose()
            cnData.Dispose()
        End Try

        CallerFunction = "btnCancel_Click"
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
        ' Setting the topic mode here stops btnFigure_Click, the MouseDown handlers and a later
        ' Save from treating the form as still adding or editing.
        CallerFunction = "cboTopic_SelectedIndexChanged"
        LoadDatagrid()
    End Sub
    ''' <summary>
    ''' Discards unsaved entries by resetting the controls; nothing is written to the database.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        CallerFunction = "btnCancel_Click"
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub
    ''' <summary>
    ''' Copies the selected grid row into the entry boxes by column index, and records its QBankID
    ''' in currID and its number in InitialQNo for later edits and deletes. btnFigure's caption
    ''' becomes Open or None from the stored path, which btnFigure_Click and btnDelete_Click check.
    ''' Whatever happens, the Finally puts the form into the row-selected mode.
    ''' </summary>
    Private Sub dgdQBank_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgdQBank.CurrentCellChanged
        Dim iRow As Integer = dgdQBank.CurrentRowIndex
        Try
            currID = CInt(dgdQBank.Item(iRow, 0))
            txtNo.Text = CStr(dgdQBank.Item(iRow, 1))
            InitialQNo = CInt(txtNo.Text)
            txtQuestion.Text = CStr(dgdQBank.Item(iRow, 2))
            txtAnswer.Text = CStr(dgdQBank.Item(iRow, 3))
            cboLevel.Text = CStr(dgdQBank.Item(iRow, 4))
            txtDuration.Text = CStr(dgdQBank.Item(iRow, 5))
            txtFigurePath.Text = CStr(dgdQBank.Item(iRow, 6))
            If txtFigurePath.Text = "None" Then
                btnFigure.Text = "None"
            Else
                btnFigure.Text = "Open"
            End If
            ' Selecting the whole row highlights the question that the boxes now show.
            dgdQBank.Select(iRow)

        Catch oExcpt As Exception
            MessageBox.Show("Exception:dgdQBank_CurrentCellChanged.", "Error!", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            CallerFunction = "dgdQBank_MouseUp"
            SetButtons(CallerFunction)
            SetIOBoxes(CallerFunction)
        End Try
    End Sub
    ''' <summary>
    ''' Hands the current subject's ID, name and instructor to the subject manager through its text
    ''' boxes, or nothing when no subject is shown. This form stays hidden while that dialog is
    ''' open. Afterwards the subject list is reloaded from the Subject table and the form returns to
    ''' its starting state.
    ''' </summary>
    Private Sub btnEditSubject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditSubject.Click
        Dim frmSubject As New frmSubjectManager

        If cboSubject.Text <> "" Then
            Dim sID As Integer
            sID = GetSubjectID(cboSubject.Text)
            frmSubject.txtParseSID.Text = sID
            frmSubject.txtParseSName.Text = cboSubject.Text
            frmSubject.txtParseSInstruct.Text = GetInstructor(cboSubject.Text)
        End If

        Me.Hide()
        frmSubject.ShowDialog(Me)
        ' Disposed once closed: a dialog left to Mono's finalizer takes the program down.
        frmSubject.Dispose()
        Me.Show()

        CallerFunction = "frmQuestionManager_Load"
        LoadCboSubject()
        ClearDataGrid()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub
    ''' <summary>
    ''' Passes the current topic's ID and name, and the subject name, to the topic manager, and
    ''' hides this form while that dialog is open. Afterwards it refills the topic list for the
    ''' subject still in cboSubject, then empties the grid and returns the controls to the starting
    ''' state.
    ''' </summary>
    Private Sub btnEditTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditTopic.Click
        Dim frmTopic As New frmTopicManager

        If cboTopic.Text <> "" Then
            Dim tID As Integer
            tID = GetTopicID(cboTopic.Text)
            frmTopic.txtParseTID.Text = tID
            frmTopic.txtParseTName.Text = cboTopic.Text
        End If
        frmTopic.cboSubject.Text = cboSubject.Text
        Me.Hide()
        frmTopic.ShowDialog(Me)
        frmTopic.Dispose()
        Me.Show()

        CallerFunction = "frmQuestionManager_Load"
        LoadCboTopic()
        ClearDataGrid()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub
    ''' <summary>
    ''' Lets only digits and backspace through, and swallows every other key by setting Handled. A 0
    ''' typed into an empty box is refused with a message, so 05 cannot be typed, but 50 can (type
    ''' 5, then 0).
    ''' </summary>
    Private Sub txtDuration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDuration.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then   ' or use Char.IsNumber(e.KeyChar) 
            If txtDuration.Text = "" Then
                If Asc(e.KeyChar) = 48 Then
                    MessageBox.Show("Duration cannot start with a zero.")
                    e.Handled = True
                End If
            Else
                e.Handled = False
            End If
        ElseIf Asc(e.KeyChar) = 8 Then                      '8 = backspace)
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' When focus leaves, an empty box or a value of 0 or less becomes 1.
    ''' </summary>
    Private Sub txtDuration_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDuration.LostFocus
        If txtDuration.Text = "" Then
            txtDuration.Text = "1"
        Else
            If CInt(txtDuration.Text) <= 0 Then
                txtDuration.Text = "1"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any key released in the level box wipes its text, so only a value picked from the list
    ''' stays. cboLevel_LostFocus then puts 1 into a box left empty.
    ''' </summary>
    Private Sub cboLevel_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboLevel.KeyUp
        cboLevel.Text = ""
    End Sub
    Private Sub cboLevel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLevel.LostFocus
        If cboLevel.Text = "" Then
            cboLevel.Text = "1"
        End If
    End Sub
    ''' <summary>
    ''' Character codes 34 and 39 are the straight double and single quotes. They are replaced as
    ''' typed by the look-alike letters ʺ and ʹ, the same swap btnSave_Click applies to pasted text.
    ''' </summary>
    Private Sub txtQuestion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuestion.KeyPress
        If Asc(e.KeyChar) = 34 Then
            e.KeyChar = "ʺ"
        ElseIf Asc(e.KeyChar) = 39 Then
            e.KeyChar = "ʹ"
        End If
    End Sub
    ''' <summary>
    ''' Puts the placeholder into an empty question box, then empties the box again whenever
    ''' subject, topic or level is blank.
    ''' </summary>
    Private Sub txtQuestion_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuestion.LostFocus
        If txtQuestion.Text = "" Then
            txtQuestion.Text = "[Please insert a question]"
        End If
        If cboSubject.Text = "" Or cboTopic.Text = "" Or cboLevel.Text = "" Then
            txtQuestion.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Applies the same quote swap as txtQuestion_KeyPress to the answer box.
    ''' </summary>
    Private Sub txtAnswer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnswer.KeyPress
        If Asc(e.KeyChar) = 34 Then
            e.KeyChar = "ʺ"
        ElseIf Asc(e.KeyChar) = 39 Then
            e.KeyChar = "ʹ"
        End If
    End Sub
    ''' <summary>
    ''' Applies the same placeholder rule as txtQuestion_LostFocus to the answer box.
    ''' </summary>
    Private Sub txtAnswer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnswer.LostFocus
        If txtAnswer.Text = "" Then
            txtAnswer.Text = "[Please insert an answer]"
        End If
        If cboSubject.Text = "" Or cboTopic.Text = "" Or cboLevel.Text = "" Then
            txtAnswer.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Starts the system character map, so symbols can be copied into the question or answer; if it
    ''' fails to start, a message is shown.
    ''' </summary>
    Private Sub btnCharmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCharmap.Click
        Try
            Process.Start("charmap.exe")
        Catch ex As Exception
            MessageBox.Show("Charmap load fail.")
        End Try

    End Sub
    ''' <summary>
    ''' In add or edit mode, lets the user choose a JPEG, shows it in frmFigure and records its path
    ''' in txtFigurePath; btnSave_Click later stores that path and, on edit, copies the file.
    ''' Otherwise, when the question has a figure, it shows the stored path in frmFigure. If that
    ''' fails, the question's Figure is set to None in the database and the grid is reloaded.
    ''' </summary>
    Private Sub btnFigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFigure.Click
        Dim fd As New OpenFileDialog

        If CallerFunction = "btnEdit_Click" Or CallerFunction = "btnAdd_Click" Then
            With fd

                fd.Title = "Select an image to be used as the question's figure."
                fd.CheckFileExists = True
                fd.ShowReadOnly = False
                fd.Filter = "Jpeg |*.jpg"
                fd.FilterIndex = 2

                ' If user clicks OK
                If (fd.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then

                    ' Load the image, and release the one it replaces and that one's file
                    Dim picked As Image = Image.FromFile(fd.FileName)
                    If frmFigure.picFigure.Image IsNot Nothing Then frmFigure.picFigure.Image.Dispose()
                    frmFigure.picFigure.Image = picked
                    txtFigurePath.Text = fd.FileName
                    frmFigure.Show()
                    btnFigure.Text = "Open"
                End If
            End With
        Else
            ' check btnFigure.text if = Open
            If btnFigure.Text = "Open" Then
                ' carry out the loading of the image here AND THEN load it if found
                Try
                    ' The stored path is used as it is; copied figures are stored as relative
                    ' paths such as image/12.jpg for QBankID 12.
                    frmFigure.picFigure.ImageLocation = txtFigurePath.Text
                    frmFigure.Show()
                Catch ex As Exception
                    MessageBox.Show("Image not found!", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    btnFigure.Text = "None"

                    Dim cnData As OleDbConnection = GetConnection()
                    Dim daData As New OleDbDataAdapter
                    Dim sTableName As String = "QuestionBank"
                    Dim strSQL As String = ""
                    Try
                        cnData.Open()

                        ' The box is set to None before the statement is built, so the box, the
                        ' stored value and btnFigure's caption all end up agreeing.
                        txtFigurePath.Text = "None"
                        strSQL = "UPDATE " & sTableName & " SET Figure = '" & txtFigurePath.Text & "' WHERE QBankID = " & currID
                        daData.InsertCommand = New OleDbCommand(strSQL, cnData)
                        daData.InsertCommand.ExecuteNonQuery()

                    Catch oExcpt As Exception
                        MessageBox.Show("Exception: btnFigure_Click()", "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        cnData.Close()
                        daData.Dispose()
                        cnData.Dispose()
                    End Try
                    'call questionmanager update the setiobox and datagrid
                    CallerFunction = "btnSave_Click"
                    LoadDatagrid()
                    SetButtons(CallerFunction)
                    SetIOBoxes(CallerFunction)

                End Try
            End If
        End If


    End Sub
    ''' <summary>
    ''' Marks the question as having no figure in the boxes only; the database changes when the edit
    ''' is saved.
    ''' </summary>
    Private Sub btnFigureReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFigureReset.Click
        txtFigurePath.Text = "None"
        btnFigure.Text = "None"
    End Sub
    Private Sub btnFigureReset_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFigureReset.MouseHover
        ToolTip1.SetToolTip(btnFigureReset, "Reset figure to None")
    End Sub
    ''' <summary>
    ''' The tooltip follows btnFigure's caption, which the grid selection, the figure choice and the
    ''' reset set to None or Open.
    ''' </summary>
    Private Sub btnFigure_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFigure.MouseHover
        If btnFigure.Text = "None" Then
            ToolTip1.SetToolTip(btnFigure, "This question currently has no figure.")
        Else
            ToolTip1.SetToolTip(btnFigure, "This question has a figure. Click to open.")
        End If
    End Sub
    Private Sub btnEditSubject_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditSubject.MouseHover
        ToolTip1.SetToolTip(btnEditSubject, "Open Subject Manager")
    End Sub
    Private Sub btnEditTopic_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditTopic.MouseHover
        ToolTip1.SetToolTip(btnEditTopic, "Open Topic Manager")
    End Sub
    Private Sub btnCharmap_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCharmap.MouseHover
        ToolTip1.SetToolTip(btnCharmap, "Insert special symbols or characters")
    End Sub
    Private Sub txtQuestion_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtQuestion.MouseDown
        ' To avoid the click into the question/solution/answer textbar will set btnFigure text become "None"
        If CallerFunction <> "btnAdd_Click" And CallerFunction <> "btnEdit_Click" Then
            txtFigurePath.Focus()
        End If
    End Sub
    Private Sub txtAnswer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtAnswer.MouseDown
        ' To avoid the click into the question/solution/answer textbar will set btnFigure text become "None"
        If CallerFunction <> "btnAdd_Click" And CallerFunction <> "btnEdit_Click" Then
            txtFigurePath.Focus()
        End If
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The printer chosen in btnPrintOptions_Click's dialog is used for this print.
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        ' Mono's preview leaves its own controller on the document, so a print after a preview would
        ' only make preview pages; printing takes the printer's controller back.
        PrintDocument1.PrintController = New StandardPrintController()
        PrintDocument1.Print()
    End Sub
    ''' <summary>
    ''' Applies the same digit filter as txtDuration_KeyPress to the question number, e.g. a 0 typed
    ''' first is refused while 10 is accepted.
    ''' </summary>
    Private Sub txtNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNo.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then   ' or use Char.IsNumber(e.KeyChar) 
            If txtNo.Text = "" Then
                If Asc(e.KeyChar) = 48 Then
                    MessageBox.Show("No cannot start with a zero.")
                    e.Handled = True
                End If
            Else
                e.Handled = False
            End If
        ElseIf Asc(e.KeyChar) = 8 Then                      '8 = backspace)
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' An empty or non-positive number becomes 1, the lowest QNo, so UpdateQNo gets 1 or more.
    ''' </summary>
    Private Sub txtNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.LostFocus
        If txtNo.Text = "" Then
            txtNo.Text = "1"
        Else
            If CInt(txtNo.Text) <= 0 Then
                txtNo.Text = "1"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets all paging state before each print or preview run, because PrintPage keeps its place
    ''' in form fields. Without this reset, a second preview would start with iLoadQuestion already
    ''' at the end and printonce1 set, and would draw no rows.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        pagecount = 0
        pagebalance = 0
        printonce1 = 0
        printonce2 = 0
        printonce3 = 0
        printonce4 = 0
        iLoadQuestion = 0
        iLoadQuestionEnd = 0
        yPos = 0
        i = 0
    End Sub
    ''' <summary>
    ''' Pages drawn so far in this run; each page shows this number centred on its bottom margin.
    ''' </summary>
    Private pagecount As Integer = 0
    ''' <summary>
    ''' Pages still owed. PrintPage adds one whenever a row or the sign box does not fit, and takes
    ''' one off each time it asks for another page.
    ''' </summary>
    Private pagebalance As Integer = 0
    ''' <summary>
    ''' Stays 0 until the title, the detail lines and the first column header are drawn, which
    ''' happens on the first page only.
    ''' </summary>
    Private printonce1 As Integer = 0
    ''' <summary>
    ''' Is 1 while the current page already has a column header. It is set to 0 when a row
    ''' overflows, so the next page draws a fresh header at its top.
    ''' </summary>
    Private printonce2 As Integer = 0
    ''' <summary>
    ''' Is 1 once the questions have been loaded into printTable, so later pages reuse them without
    ''' querying again.
    ''' </summary>
    Private printonce3 As Integer = 0
    ''' <summary>
    ''' Set to 1 when the last row is printed, and back to 0 when the sign box has to move to
    ''' another page.
    ''' </summary>
    Private printonce4 As Integer = 0
    ''' <summary>
    ''' Index of the next printTable row to print; it carries over from one page to the next.
    ''' </summary>
    Private iLoadQuestion As Integer = 0
    ''' <summary>
    ''' Row count of printTable; 0 means the topic had no questions or the load failed.
    ''' </summary>
    Private iLoadQuestionEnd As Integer = 0
    ''' <summary>
    ''' Vertical drawing position, set to the top margin at the start of each page.
    ''' </summary>
    Private yPos As Single = 0
    ''' <summary>
    ''' The topic's questions in QNo order, filled on the first page and read by column position.
    ''' </summary>
    Private printTable As DataTable
    Private i As Integer = 0

    ''' <summary>
    ''' Draws one page of the report each time it is called. The first page carries the title, lines
    ''' for date, user, institution, subject, topic and instructor, and a column header. A later
    ''' page starts with a column header only when a row was carried over to it. Rows are drawn from
    ''' iLoadQuestion until one would pass the bottom margin, and a Sign box follows the last row.
    ''' Anything that does not fit raises pagebalance, which sets HasMorePages.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono's printing places text in points, ignoring the page unit (1/100 inch) that lines
        ' follow, so text falls outside its boxes and is clipped away; points scaled by 0.72 fit both.
        ' Mono hands the same Graphics to every page, hence the reset.
        If Not PrintDocument1.PrintController.IsPreview AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ResetTransform() : e.Graphics.ScaleTransform(0.72!, 0.72!)

        Dim fontCaption, fontHeader, fontDetail As Font  'Font to be used for printing
        Dim xPos As Single = e.MarginBounds.Left    'MarginBounds property gives the area of the page 
        '   between the margins
        Dim rightPos As Single = e.MarginBounds.Right
        Dim topPos As Single = e.MarginBounds.Top
        Dim bottomPos As Single = e.MarginBounds.Bottom
        Dim PrintableWidth As Single = e.MarginBounds.Width
        Dim PrintableHeight As Single = e.MarginBounds.Height

        Dim loadlayout1 As New SizeF
        Dim loadlayout2 As New SizeF
        Dim loadlayout3 As New SizeF
        Dim loadlayout4 As New SizeF
        Dim loadlayout5 As New SizeF
        Dim loadlayout6 As New SizeF
        Dim loadlayout7 As New SizeF

        '3 strings are used to store the strings to be printed.
        Dim TmpH, stHeaderCaption, stReportTitle As String

        ' tempSize used to store the current rectangle size 
        Dim tempSize As SizeF

        ' tempSize1 used to store the temporary rectangle size for displayong the string
        Dim tempSize1 As SizeF
        Dim tempSize2 As SizeF
        Dim tempSize3 As SizeF

        'Note : There are 100 units per inch
        Dim preCount As Single
        Dim RectHeader1, rect1, rect4 As RectangleF

        ' The five narrow columns (No., Level, Dura., Fig. and Att.) are 40 units each, 200
        ' together, and Question and Answer share the rest. With a printable width of 650,
        ' Question gets (650 − 200) / 2 = 225 and Answer gets 650 − 225 − 200 = 225, so the
        ' columns fill the width exactly.
        loadlayout1.Width = 40
        loadlayout2.Width = 40
        loadlayout3.Width = 40
        loadlayout6.Width = 40
        loadlayout7.Width = 40

        loadlayout4.Width = (PrintableWidth - 200) / 2
        loadlayout5.Width = PrintableWidth - loadlayout4.Width - 200


        fontCaption = New Font("Arial", 10, FontStyle.Bold)
        fontHeader = New Font("Arial", 8, FontStyle.Regular)
        fontDetail = New Font("Arial", 8, FontStyle.Bold)
        ' Default format
        Dim sf1 As StringFormat = StringFormat.GenericTypographic
        Dim sf3 As StringFormat = StringFormat.GenericTypographic
        Dim sf4 As StringFormat = StringFormat.GenericTypographic
        'yPos var is the Y coordinate
        yPos = topPos
        Dim pageNo As RectangleF
        Dim sf2 As New StringFormat(StringFormatFlags.NoClip)
        ' Set format of string.
        pageNo = New RectangleF
        ' The page number box sits on the bottom margin line. tempSize1 is still zero here, so the
        ' box is only 2 units high, and NoClip lets the number show outside it.
        pageNo.X = xPos
        pageNo.Y = bottomPos
        pageNo.Width = PrintableWidth
        pageNo.Height = tempSize1.Height + 2
        sf2.LineAlignment = StringAlignment.Center
        sf2.Alignment = StringAlignment.Center
        sf2.FormatFlags = StringFormatFlags.NoClip
        sf2.Trimming = StringTrimming.None
        pagecount = pagecount + 1
        e.Graphics.DrawString(CStr(pagecount), fontHeader, Brushes.Black, pageNo, sf2)
        ' In the title block, each label sits in a 60-wide box at the left margin with its value
        ' after a colon to its right. Each line moves yPos down by the label font's height plus 2.
        If printonce1 = 0 Then
            sf1.LineAlignment = StringAlignment.Center
            sf1.Alignment = StringAlignment.Center
            sf1.FormatFlags = StringFormatFlags.LineLimit
            sf1.Trimming = StringTrimming.None
            stReportTitle = frmMainMenu.Text & " Question Manager Report"
            tempSize = e.Graphics.MeasureString(stReportTitle, fontCaption, New SizeF(PrintableWidth, PrintableHeight))
            tempSize1.Height = tempSize.Height + 2
            rect1.X = xPos

            rect1.Y = yPos
            rect1.Width = PrintableWidth
            rect1.Height = tempSize1.Height

            e.Graphics.DrawString(stReportTitle, fontCaption, Brushes.Black, rect1, sf1)


            sf3.LineAlignment = StringAlignment.Center
            sf3.Alignment = StringAlignment.Near
            sf3.FormatFlags = StringFormatFlags.LineLimit
            sf3.Trimming = StringTrimming.Word
            sf4.LineAlignment = StringAlignment.Near
            sf4.Alignment = StringAlignment.Near
            sf4.FormatFlags = StringFormatFlags.LineLimit
            sf4.Trimming = StringTrimming.Word

            stHeaderCaption = "Date"
            tempSize = e.Graphics.MeasureString(stHeaderCaption, fontHeader, New SizeF(PrintableWidth, PrintableHeight))
            tempSize1.Width = 60
            tempSize1.Height = tempSize.Height + 2

            ' Two line heights of space separate the title from the detail lines.
            yPos = yPos + tempSize1.Height * 2
            rect1.X = xPos
            rect1.Y = yPos
            rect1.Width = tempSize1.Width
            rect1.Height = tempSize1.Height

            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            ' The date is today's, in the short date format of the current regional settings.
            stHeaderCaption = ": " & FormatDateTime(DateTime.Now, DateFormat.ShortDate)
            rect1.X = xPos + 60
            rect1.Width = PrintableWidth - tempSize1.Width
            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = "Name"

            yPos = yPos + tempSize1.Height
            rect1.X = xPos
            rect1.Y = yPos
            rect1.Width = tempSize1.Width
            rect1.Height = tempSize1.Height

            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = ": " & frmMainMenu.lblUser.Text
            rect1.X = xPos + 60
            rect1.Width = PrintableWidth - tempSize1.Width
            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = "Matric ID"
            yPos = yPos + tempSize1.Height
            rect1.X = xPos
            rect1.Y = yPos
            rect1.Width = tempSize1.Width
            rect1.Height = tempSize1.Height

            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = ": " & frmMainMenu.lblID.Text
            rect1.X = xPos + 60
            rect1.Width = PrintableWidth - tempSize1.Width
            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = "Institution"
            yPos = yPos + tempSize1.Height
            rect1.X = xPos
            rect1.Y = yPos
            rect1.Width = tempSize1.Width
            rect1.Height = tempSize1.Height

            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = ": " & frmInfo.txtInstitution.Text
            rect1.X = xPos + 60
            rect1.Width = PrintableWidth - tempSize1.Width
            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = "Subject"
            yPos = yPos + tempSize1.Height
            rect1.X = xPos
            rect1.Y = yPos
            rect1.Width = tempSize1.Width
            rect1.Height = tempSize1.Height

            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = ": " & cboSubject.Text
            rect1.X = xPos + 60
            rect1.Width = PrintableWidth - tempSize1.Width
            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = "Topic"
            yPos = yPos + tempSize1.Height
            rect1.X = xPos
            rect1.Y = yPos
            rect1.Width = tempSize1.Width
            rect1.Height = tempSize1.Height

            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = ": " & cboTopic.Text

            rect1.X = xPos + 60
            rect1.Width = PrintableWidth - tempSize1.Width
            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            stHeaderCaption = "Instructor"
            yPos = yPos + tempSize1.Height
            rect1.X = xPos
            rect1.Y = yPos
            rect1.Width = tempSize1.Width
            rect1.Height = tempSize1.Height

            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)

            ' The instructor is read from the database again for each print run.
            stHeaderCaption = ": " & GetInstructor(cboSubject.Text)
            rect1.X = xPos + 60
            rect1.Width = PrintableWidth - tempSize1.Width
            e.Graphics.DrawString(stHeaderCaption, fontHeader, Brushes.Black, rect1, sf4)


            tempSize1.Height = tempSize.Height + 2

            yPos = yPos + tempSize1.Height * 2
            rect1.Y = yPos
            rect1.Height = tempSize1.Height
            RectHeader1.Y = rect1.Y + 1

            ' For the header cells, preCount is the running left edge of each column. Each text
            ' box starts 5 units in from that edge, and each border is drawn from the edge with
            ' the column's width.
            preCount = xPos
            rect1.X = preCount + 5
            rect1.Width = preCount
            TmpH = "No."
            RectHeader1.X = rect1.X
            RectHeader1.Width = rect1.Width
            RectHeader1.Height = rect1.Height
            e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
            e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout1.Width, rect1.Height)

            preCount = preCount + loadlayout1.Width
            rect1.X = preCount + 5
            rect1.Width = loadlayout4.Width

            TmpH = "Question"
            RectHeader1.X = rect1.X
            RectHeader1.Width = rect1.Width
            RectHeader1.Height = rect1.Height
            e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
            e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout4.Width, rect1.Height)

            preCount = preCount + loadlayout4.Width
            rect1.X = preCount + 5
            rect1.Width = loadlayout5.Width
            TmpH = "Answer"
            RectHeader1.X = rect1.X
            RectHeader1.Width = rect1.Width
            RectHeader1.Height = rect1.Height
            e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
            e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout5.Width, rect1.Height)

            preCount = preCount + loadlayout5.Width
            rect1.X = preCount + 5
            rect1.Width = loadlayout2.Width
            TmpH = "Level"
            RectHeader1.X = rect1.X
            RectHeader1.Width = rect1.Width
            RectHeader1.Height = rect1.Height
            e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
            e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout2.Width, rect1.Height)

            preCount = preCount + loadlayout2.Width
            rect1.X = preCount + 5
            rect1.Width = loadlayout3.Width
            TmpH = "Dura."
            RectHeader1.X = rect1.X
            RectHeader1.Width = rect1.Width
            RectHeader1.Height = rect1.Height
            e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
            e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout3.Width, rect1.Height)

            preCount = preCount + loadlayout3.Width
            rect1.X = preCount + 5
            rect1.Width = loadlayout6.Width

            TmpH = "Fig."
            RectHeader1.X = rect1.X
            RectHeader1.Width = rect1.Width
            RectHeader1.Height = rect1.Height
            e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
            e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout6.Width, rect1.Height)

            preCount = preCount + loadlayout6.Width
            rect1.X = preCount + 5
            rect1.Width = loadlayout7.Width
            TmpH = "Att."
            RectHeader1.X = rect1.X
            RectHeader1.Width = rect1.Width
            RectHeader1.Height = rect1.Height
            e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
            e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout7.Width, rect1.Height)
            yPos = yPos + tempSize1.Height

            printonce1 = printonce1 + 1
            printonce2 = 1
        End If
        Dim cnData As OleDbConnection = GetConnection()
        Dim daData As OleDbDataAdapter
        Dim dsData As New DataSet
        Dim sTableName As String
        Dim strSQL As String
        sTableName = "QuestionBank"
        Dim topicID As Integer

        ' GetTopicID runs on every page, even though the rows are fetched once, because the topic
        ' ID is a local.
        topicID = GetTopicID(cboTopic.Text)

        strSQL = "SELECT * FROM " & sTableName & " WHERE TopicID = " & topicID & " ORDER BY QNo"
        Try
            ' The query runs once per print run. If it fails, iLoadQuestionEnd stays 0 and the
            ' page reports that there are no questions.
            If printonce3 = 0 Then
                daData = New OleDbDataAdapter(strSQL, cnData)
                daData.Fill(dsData, sTableName)
                printTable = dsData.Tables(0)
                iLoadQuestionEnd = printTable.Rows.Count
                printonce3 = 1
            End If
        Catch oExcpt As Exception
        End Try
        Try

            If iLoadQuestionEnd <> 0 Then
                ' A page that follows an overflow starts with the column header at the top margin,
                ' sized from the detail font.
                If printonce2 = 0 Then
                    tempSize1.Height = e.Graphics.MeasureString("Font", fontDetail, New SizeF(PrintableWidth, PrintableHeight), sf4).Height + 2
                    yPos = topPos
                    rect1.Y = yPos
                    rect1.Height = tempSize1.Height
                    RectHeader1.Y = rect1.Y + 1

                    preCount = xPos
                    rect1.X = preCount + 5
                    rect1.Width = preCount
                    TmpH = "No."
                    RectHeader1.X = rect1.X
                    RectHeader1.Width = rect1.Width
                    RectHeader1.Height = rect1.Height
                    e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout1.Width, rect1.Height)

                    preCount = preCount + loadlayout1.Width
                    rect1.X = preCount + 5
                    rect1.Width = loadlayout4.Width

                    TmpH = "Question"
                    RectHeader1.X = rect1.X
                    RectHeader1.Width = rect1.Width
                    RectHeader1.Height = rect1.Height
                    e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout4.Width, rect1.Height)

                    preCount = preCount + loadlayout4.Width
                    rect1.X = preCount + 5
                    rect1.Width = loadlayout5.Width
                    TmpH = "Answer"
                    RectHeader1.X = rect1.X
                    RectHeader1.Width = rect1.Width
                    RectHeader1.Height = rect1.Height
                    e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout5.Width, rect1.Height)

                    preCount = preCount + loadlayout5.Width
                    rect1.X = preCount + 5
                    rect1.Width = loadlayout2.Width
                    TmpH = "Level"
                    RectHeader1.X = rect1.X
                    RectHeader1.Width = rect1.Width
                    RectHeader1.Height = rect1.Height
                    e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout2.Width, rect1.Height)

                    preCount = preCount + loadlayout2.Width
                    rect1.X = preCount + 5
                    rect1.Width = loadlayout3.Width
                    TmpH = "Dura."
                    RectHeader1.X = rect1.X
                    RectHeader1.Width = rect1.Width
                    RectHeader1.Height = rect1.Height
                    e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout3.Width, rect1.Height)

                    preCount = preCount + loadlayout3.Width
                    rect1.X = preCount + 5
                    rect1.Width = loadlayout6.Width

                    TmpH = "Fig."
                    RectHeader1.X = rect1.X
                    RectHeader1.Width = rect1.Width
                    RectHeader1.Height = rect1.Height
                    e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout6.Width, rect1.Height)

                    preCount = preCount + loadlayout6.Width
                    rect1.X = preCount + 5
                    rect1.Width = loadlayout7.Width
                    TmpH = "Att."
                    RectHeader1.X = rect1.X
                    RectHeader1.Width = rect1.Width
                    RectHeader1.Height = rect1.Height
                    e.Graphics.DrawString(TmpH, fontDetail, Brushes.Black, RectHeader1, sf3)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X - 5, rect1.Y, loadlayout7.Width, rect1.Height)
                    yPos = yPos + tempSize1.Height

                    printonce2 = 1
                End If

                ' Each row is as tall as the taller of its question and answer texts plus 5 units
                ' of padding. Both texts are measured at the Question column's inner width, which
                ' is 10 units less than the column.
                While iLoadQuestion < iLoadQuestionEnd
                    rect4.Width = loadlayout4.Width - 10
                    rect4.X = xPos + loadlayout1.Width + 5
                    Dim strQuestion, strAnswer, strAttempted, strLevel, strNo, strDuration, strFigure As String
                    ' Columns are read by their position in the QuestionBank table: 1 question, 2
                    ' answer, 5 level, 6 attempted, 7 duration, 8 figure and 9 number.
                    strQuestion = printTable.Rows(iLoadQuestion).Item(1)
                    strAnswer = printTable.Rows(iLoadQuestion).Item(2)
                    strNo = printTable.Rows(iLoadQuestion).Item(9)
                    strLevel = printTable.Rows(iLoadQuestion).Item(5)
                    strDuration = printTable.Rows(iLoadQuestion).Item(7)
                    strFigure = printTable.Rows(iLoadQuestion).Item(8)
                    strAttempted = printTable.Rows(iLoadQuestion).Item(6)

                    tempSize2 = e.Graphics.MeasureString(strQuestion, fontHeader, New SizeF(rect4.Width, PrintableHeight), sf4)
                    tempSize3 = e.Graphics.MeasureString(strAnswer, fontHeader, New SizeF(rect4.Width, PrintableHeight), sf4)

                    If tempSize2.Height > tempSize3.Height Then
                        tempSize.Height = tempSize2.Height
                    Else
                        tempSize.Height = tempSize3.Height
                    End If
                    rect4.Height = tempSize.Height + 2

                    rect1.X = xPos + loadlayout1.Width
                    rect1.Y = yPos
                    rect4.Y = rect1.Y + 2
                    rect1.Width = loadlayout4.Width
                    rect1.Height = rect4.Height + 3
                    ' A row that would end within 5 units of the bottom margin is left for the
                    ' next page. iLoadQuestion is not advanced, so that page begins with this row.
                    ' For example, with yPos at 980, a 30-unit row and the bottom margin at 1000,
                    ' 980 + 30 + 5 = 1015 is over 1000, so the row moves on.
                    If rect1.Bottom + 5 > bottomPos Then 'run out in page

                        pagebalance = pagebalance + 1
                        printonce2 = 0
                        Exit While
                    End If
                    e.Graphics.DrawString(strQuestion, fontHeader, Brushes.Black, rect4, sf4)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X, rect1.Y, rect1.Width, rect1.Height)
                    rect4.Width = loadlayout1.Width - 10
                    rect4.X = xPos + 5
                    rect1.X = xPos
                    rect1.Y = yPos
                    rect1.Width = loadlayout1.Width
                    e.Graphics.DrawString(strNo, fontHeader, Brushes.Black, rect4, sf4)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X, rect1.Y, rect1.Width, rect1.Height)
                    rect4.Width = loadlayout5.Width - 10
                    rect4.X = xPos + loadlayout1.Width + loadlayout4.Width + 5
                    rect1.X = xPos + loadlayout1.Width + loadlayout4.Width
                    rect1.Y = yPos
                    rect1.Width = loadlayout5.Width
                    e.Graphics.DrawString(strAnswer, fontHeader, Brushes.Black, rect4, sf4)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X, rect1.Y, rect1.Width, rect1.Height)

                    rect4.Width = loadlayout2.Width - 10
                    rect4.X = xPos + loadlayout1.Width + loadlayout4.Width + loadlayout5.Width + 5
                    rect1.X = xPos + loadlayout1.Width + loadlayout4.Width + loadlayout5.Width
                    rect1.Y = yPos
                    rect1.Width = loadlayout2.Width
                    e.Graphics.DrawString(strLevel, fontHeader, Brushes.Black, rect4, sf4)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X, rect1.Y, rect1.Width, rect1.Height)

                    rect4.Width = loadlayout3.Width - 10
                    rect4.X = xPos + loadlayout1.Width + loadlayout4.Width + loadlayout5.Width + loadlayout2.Width + 5
                    rect1.X = xPos + loadlayout1.Width + loadlayout4.Width + loadlayout5.Width + loadlayout2.Width
                    rect1.Y = yPos
                    rect1.Width = loadlayout3.Width
                    e.Graphics.DrawString(strDuration, fontHeader, Brushes.Black, rect4, sf4)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X, rect1.Y, rect1.Width, rect1.Height)
                    ' The Fig. column shows the question's QBankID when it has a figure, the same
                    ' number that names a copied figure file, and a blank otherwise.
                    If strFigure <> "None" Then
                        strFigure = printTable.Rows(iLoadQuestion).Item(0)
                    Else
                        strFigure = " "
                    End If
                    rect4.Width = loadlayout6.Width - 10
                    rect4.X = xPos + loadlayout1.Width + loadlayout4.Width + loadlayout5.Width + loadlayout2.Width + loadlayout3.Width + 5
                    rect1.X = xPos + loadlayout1.Width + loadlayout4.Width + loadlayout5.Width + loadlayout2.Width + loadlayout3.Width
                    rect1.Y = yPos
                    rect1.Width = loadlayout6.Width
                    e.Graphics.DrawString(strFigure, fontHeader, Brushes.Black, rect4, sf4)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X, rect1.Y, rect1.Width, rect1.Height)

                    rect4.Width = loadlayout7.Width - 10
                    rect4.X = xPos + loadlayout1.Width + loadlayout4.Width + loadlayout5.Width + loadlayout2.Width + loadlayout3.Width + loadlayout6.Width + 5
                    rect1.X = xPos + loadlayout1.Width + loadlayout4.Width + loadlayout5.Width + loadlayout2.Width + loadlayout3.Width + loadlayout6.Width
                    rect1.Y = yPos
                    rect1.Width = loadlayout7.Width
                    e.Graphics.DrawString(strAttempted, fontHeader, Brushes.Black, rect4, sf4)
                    e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X, rect1.Y, rect1.Width, rect1.Height)
                    ' The next row starts directly below this one.
                    yPos = yPos + rect1.Height

                    iLoadQuestion = iLoadQuestion + 1
                    If iLoadQuestion = iLoadQuestionEnd Then
                        printonce4 = 1
                    End If
                End While
                ' After the last row, a 60-high Sign box is placed 20 units below it. If the box
                ' would cross the bottom margin, one more page is requested. Because iLoadQuestion
                ' already equals the end and printonce2 stays 1, that page draws only the box, 20
                ' units below its top margin.
                If iLoadQuestion = iLoadQuestionEnd Then
                    rect4.Width = 200
                    rect4.X = xPos + 5
                    rect4.Height = 50
                    rect1.X = xPos
                    rect1.Y = yPos + 20
                    rect4.Y = rect1.Y + 2
                    rect1.Width = loadlayout4.Width
                    rect1.Height = 60
                    If rect1.Bottom + 5 > bottomPos Then 'run out in page
                        pagebalance = pagebalance + 1
                        printonce4 = 0
                    Else
                        e.Graphics.DrawString("Sign: ", fontHeader, Brushes.Black, rect4, sf4)
                        e.Graphics.DrawRectangle(New Pen(Color.Black, 1), rect1.X, rect1.Y, rect1.Width, rect1.Height)
                    End If
                End If

            Else
                ' The message appears on each page call that has nothing to print. LoadDatagrid
                ' disables the print buttons for a topic with no questions.
                MessageBox.Show("No questions at the moment. Please add questions.", "Attention!", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch oExcpt As Exception
        End Try
        cnData.Close()
        cnData.Dispose()

        ' One owed page is taken off as the next page is requested; when none are owed, the run
        ' ends.
        If pagebalance > 0 Then
            e.HasMorePages = True
            pagebalance = pagebalance - 1
        Else
            e.HasMorePages = False
        End If
    End Sub


    ''' <summary>
    ''' Sizes the preview to the whole primary screen at 100% zoom. The preview runs the same
    ''' BeginPrint and PrintPage handlers as printing does.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        PrintPreviewDialog1.Width = Screen.PrimaryScreen.Bounds.Width
        PrintPreviewDialog1.Height = Screen.PrimaryScreen.Bounds.Height
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.ShowDialog()
    End Sub
    Private Sub btnPrintOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintOptions.Click
        PrintDialog1.ShowDialog()
        ' On OK Mono's print dialog wraps the document's controller, and the preview would keep it.
        PrintDocument1.PrintController = New StandardPrintController()
    End Sub
    ''' <summary>
    ''' Opens the help pages in frmHelp's browser from the help folder next to db.kdb. The \bin
    ''' trimming is the same as in GetConnection.
    ''' </summary>
    Private Sub UsingQUATELIXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsingQUATELIXToolStripMenuItem.Click
        ' Need to do directory normalization because GetExecutablePath
        ' has behavior of including bin debug at end of App Path
        Dim frmHlp As New frmHelp
        Dim fname As String = Application.ExecutablePath
        fname = System.IO.Path.GetDirectoryName(fname)

        If fname.EndsWith("\bin") Then
            fname = fname.Substring(0, Len(fname) - 4)
        End If
        frmHlp.wbrHelp.Navigate(fname + "/help/p000.html")

        frmHlp.ShowDialog()
        frmHlp.Dispose()
    End Sub
End Class
