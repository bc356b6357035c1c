' Manages the topics of one subject in an OLE DB database: a combo box picks the subject, a grid
' lists its topics ordered by number, and buttons add, edit and delete them. Each database helper
' opens its own connection from GetConnection and closes it when done. The CallerFunction string
' records the current mode; SetButtons and SetIOBoxes turn it into enabled buttons and text-box
' states, and btnSave_Click reads it to choose between insert and update. Topic numbers (TNo) are
' kept in sequence within a subject: UpdateTNo shifts neighbours when a number is edited, and
' UpdateTNoAfterDelete closes the gap after a delete.
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports System.IO.Path

Public Class frmTopicManager
    ''' <summary>
    ''' Mode name set by every handler before it calls SetButtons and SetIOBoxes; btnSave_Click also
    ''' reads it to tell a save after Add from a save after Edit.
    ''' </summary>
    Dim CallerFunction As String
    ''' <summary>
    ''' TopicID of the topic being worked on, set from a grid pick or from txtParseTID; Edit and
    ''' Delete act on this row.
    ''' </summary>
    Dim currID As Integer
    ''' <summary>
    ''' Topic number the selected row had when it was picked, which UpdateTNo compares with the
    ''' newly entered number.
    ''' </summary>
    Dim InitialTNo As Integer


    ''' <summary>
    ''' Builds an unopened connection to db.kdb next to the program, or in the folder above when the
    ''' program runs from a "\bin" folder; callers open it themselves or let DataAdapter.Fill open
    ''' and close it.
    ''' </summary>
    Private Function GetConnection() As OleDbConnection
        Dim dataPath As String = System.Windows.Forms.Application.ExecutablePath
        dataPath = GetDirectoryName(dataPath)

        ' Example: "C:\Q\bin" is 8 characters long, so Substring(0, 4) leaves "C:\Q".
        If dataPath.EndsWith("\bin") Then
            dataPath = dataPath.Substring(0, Len(dataPath) - 4)
        End If

        Dim con As OleDbConnection

        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dataPath & "/db.kdb" & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

        Return con
    End Function

    ''' <summary>
    ''' Looks up a subject by name with a parameterised query and returns the first column of the
    ''' first matching row. If there is no match or the query fails, the user sees a message and the
    ''' function returns 0; btnSave_Click treats 0 as "no subject".
    ''' </summary>
    Private Function GetSubjectID(ByVal Subject As String) As Integer
        Dim con As OleDbConnection = GetConnection()
        Dim ds As DataSet
        Dim sql As String
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        Dim SubjectID As Integer

        Try
            ds = New DataSet
            sql = "SELECT * FROM Subject WHERE SubjectName = ?"

            da = New OleDbDataAdapter(sql, con)
            da.SelectCommand.Parameters.AddWithValue("@SubjectName", Subject)
            Try
                da.Fill(ds, Subject)
                dt = ds.Tables(0)
                If dt.Rows.Count <> 0 Then
                    ' If several subjects share a name, the first row returned wins.
                    SubjectID = dt.Rows(0)(0)
                Else
                    MessageBox.Show("ID for Subject does not exist. Please check.", "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("getSubjectID() Exception", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                da.Dispose()
            End Try
        Finally
            con.Close()
            con.Dispose()
        End Try
        GetSubjectID = SubjectID
    End Function

    ''' <summary>
    ''' Returns the highest TNo within a subject. When the subject has no topics, MAX gives DBNull;
    ''' converting that to Integer throws, the empty Catch swallows the error and the function
    ''' returns its default of 0, so the first topic is numbered 1.
    ''' </summary>
    Private Function GetMaxNo(ByVal SubjectID As Integer) As Integer
        Dim con As OleDbConnection = GetConnection()
        Dim cmd As New OleDbCommand("SELECT MAX(TNo) FROM Topic WHERE SubjectID = " & SubjectID, con)
        Dim Max As Integer
        Try
            con.Open()
            Max = cmd.ExecuteScalar
            GetMaxNo = Max
        Catch ex As Exception
        Finally
            con.Close()
            con = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills cboSubject with the second column (index 1) of every Subject row, sorted by name. The
    ''' combo is cleared only when rows come back, so with an empty table the old items stay and a
    ''' message is shown.
    ''' </summary>
    Private Function LoadCbo()
        Dim con As OleDbConnection = GetConnection()
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        Dim ds As New DataSet
        Dim SQL As String
        Dim t As String = "Subject"
        Dim f As String = "SubjectName"
        Dim i, num As Integer

        SQL = "SELECT * FROM " & t & " ORDER BY " & f
        Try
            da = New OleDbDataAdapter(SQL, con)
            Try
                da.Fill(ds, t)
                dt = ds.Tables(0)
                If dt.Rows.Count <> 0 Then
                    num = dt.Rows.Count
                    i = 0
                    cboSubject.Items.Clear()
                    Do While i < num
                        cboSubject.Items.Add(dt.Rows(i)(1))
                        i = i + 1
                    Loop
                Else
                    MessageBox.Show("No subjects at the moment. Please add subjects.", "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Exception: LoadCbo (1).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                da.Dispose()
            End Try
        Catch ex As Exception
            MessageBox.Show("Exception: LoadCbo (2).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        con.Close()
        con.Dispose()
    End Function

    ''' <summary>
    ''' Binds the grid to the Topic rows with TopicID 0 and applies the same four-column style as
    ''' LoadDatagrid. The grid therefore keeps its columns and caption when the selected subject has
    ''' no topics.
    ''' </summary>
    Private Function ClearDataGrid()
        Dim con As OleDbConnection = GetConnection()
        Dim ds As New DataSet
        Dim SQL As String
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        Dim ts As New DataGridTableStyle
        Dim cs As DataGridTextBoxColumn ' 1) ID, 2) Topic, 3) Subject ID
        Dim t As String
        Dim SID As Integer

        cs = New DataGridTextBoxColumn
        t = "Topic"
        SID = GetSubjectID(cboSubject.Text)

        ' The caption reports the count of whatever this query returns.
        SQL = "SELECT * FROM " & t & " WHERE TopicID = 0"

        Try
            da = New OleDbDataAdapter(SQL, con)
            Try
                da.Fill(ds, t)
                dt = ds.Tables(0)
                dgdTopic.SetDataBinding(ds, t)

                Dim n As Integer = dt.Rows.Count
                dgdTopic.CaptionText = "Total " & t & "s : " & n

                ts.MappingName = t

                ' Topic ID
                cs = New DataGridTextBoxColumn()
                cs.MappingName = "TopicID"
                cs.HeaderText = "Topic ID"
                ' Width 0 hides the ID column but keeps it in the style, so a grid pick can still
                ' read TopicID at column index 0.
                cs.Width = 0
                ts.GridColumnStyles.Add(cs)

                ' Topic Number
                cs = New DataGridTextBoxColumn()
                cs.MappingName = "TNo"
                cs.HeaderText = "No"
                cs.Width = 60
                ts.GridColumnStyles.Add(cs)

                ' Topic Name
                cs = New DataGridTextBoxColumn()
                cs.MappingName = "TopicName"
                cs.HeaderText = "Topic"
                cs.Width = 430
                ts.GridColumnStyles.Add(cs)

                ' Subject ID
                cs = New DataGridTextBoxColumn()
                cs.MappingName = "SubjectID"
                cs.HeaderText = "Subject ID"
                cs.Width = 0
                ts.GridColumnStyles.Add(cs)

                dgdTopic.TableStyles.Clear()
                dgdTopic.TableStyles.Add(ts)
            Catch ex As Exception
                MessageBox.Show("Exception: LoadDatagrid (1).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                da.Dispose()
            End Try
        Catch ex As Exception
            MessageBox.Show("Exception: LoadDatagrid (2).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        con.Close()
        con.Dispose()
    End Function

    ''' <summary>
    ''' Loads the grid in one of two modes. When txtParseTName is empty, it shows every topic of the
    ''' selected subject ordered by TNo. Otherwise it loads only the topic whose ID is in
    ''' txtParseTID, fills the edit boxes from that row and clears both parse boxes, so the next
    ''' reload falls back to listing the whole subject. An empty result is handed to ClearDataGrid.
    ''' </summary>
    Private Function LoadDatagrid()
        Dim con As OleDbConnection = GetConnection()
        Dim ds As New DataSet
        Dim SQL As String
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        Dim ts As New DataGridTableStyle
        Dim cs As DataGridTextBoxColumn ' 1) ID, 2) Topic, 3) Subject ID
        Dim t, f As String
        Dim SubjectID As Integer

        cs = New DataGridTextBoxColumn
        t = "Topic"
        f = "TNo"
        SubjectID = GetSubjectID(cboSubject.Text)

        ' Single-topic mode is chosen by the name box alone; txtParseTID must then hold a number,
        ' because it is converted to currID before the query runs.
        If txtParseTName.Text = "" Then
            SQL = "SELECT * FROM " & t & " WHERE SubjectID = " & SubjectID & " ORDER BY " & f
        Else
            SQL = "SELECT * FROM " & t & " WHERE TopicID = ?"

            currID = txtParseTID.Text
            txtTopic.Text = txtParseTName.Text
        End If

        Try
            da = New OleDbDataAdapter(SQL, con)
            If txtParseTName.Text <> "" Then
                da.SelectCommand.Parameters.AddWithValue("@TopicID", currID)
            End If
            Try
                da.Fill(ds, t)
                dt = ds.Tables(0)
                dgdTopic.SetDataBinding(ds, t)

                Dim n As Integer = dt.Rows.Count
                dgdTopic.CaptionText = "Total " & t & "s : " & n
                If dt.Rows.Count <> 0 Then
                    ' This is true only in single-topic mode, because txtTopic was just copied
                    ' from txtParseTName a few lines earlier.
                    If txtTopic.Text = txtParseTName.Text And txtParseTName.Text <> "" Then
                        txtNo.Text = dt.Rows(0)(12)
                        ' Its number before editing, which UpdateTNo reads; no grid pick sets it here.
                        InitialTNo = dt.Rows(0)(12)
                        txtParseTID.Text = ""
                        txtParseTName.Text = ""
                    End If

                    ts.MappingName = t

                    ' Topic ID
                    cs = New DataGridTextBoxColumn()
                    cs.MappingName = "TopicID"
                    cs.HeaderText = "Topic ID"
                    cs.Width = 0
                    ts.GridColumnStyles.Add(cs)

                    ' Topic Number
                    cs = New DataGridTextBoxColumn()
                    cs.MappingName = "TNo"
                    cs.HeaderText = "No"
                    cs.Width = 60
                    ts.GridColumnStyles.Add(cs)

                    ' Topic Name
                    cs = New DataGridTextBoxColumn()
                    cs.MappingName = "TopicName"
                    cs.HeaderText = "Topic"
                    cs.Width = 430
                    ts.GridColumnStyles.Add(cs)

                    ' Subject ID
                    cs = New DataGridTextBoxColumn()
                    cs.MappingName = "SubjectID"
                    cs.HeaderText = "Subject ID"
                    cs.Width = 0
                    ts.GridColumnStyles.Add(cs)

                    dgdTopic.TableStyles.Clear()
                    dgdTopic.TableStyles.Add(ts)
                Else
                    ' No rows for this subject: ClearDataGrid rebinds the grid and applies the
                    ' column styles again. It also runs GetSubjectID a second time.
                    ClearDataGrid()
                End If
            Catch ex As Exception
                MessageBox.Show("Exception: LoadDatagrid (1).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                da.Dispose()
            End Try
        Catch ex As Exception
            MessageBox.Show("Exception: LoadDatagrid (2).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        con.Close()
        con.Dispose()
    End Function

    ''' <summary>
    ''' Deletes the image files of the questions in one topic. It reads the QuestionBank rows whose
    ''' Figure is not 'None' and removes each matching file that exists. The path is relative, so it
    ''' resolves against the current working directory. It must run before those QuestionBank rows
    ''' are deleted.
    ''' </summary>
    Private Function Delete_Images(ByVal TopicID As Integer)
        Dim con As OleDbConnection = GetConnection()
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        Dim ds As New DataSet
        Dim t As String = "QuestionBank"
        Dim SQL As String
        Dim i As Integer
        Dim FigPath As String

        SQL = "SELECT * FROM " & t & " WHERE TopicID = " & TopicID & " AND Figure <> 'None'"

        Try
            da = New OleDbDataAdapter(SQL, con)
            Try
                da.Fill(ds, t)
                dt = ds.Tables(0)

                If dt.Rows.Count <> 0 Then
                    i = 0
                    FigPath = ""
                    Do Until i = dt.Rows.Count
                        ' Only the program's own copy image/<QBankID>.jpg is deleted, where it is
                        ' there; column 0 is the QBankID. A figure chosen on Add is the user's file.
                        FigPath = "image" + "/" + CStr(dt.Rows(i)(0)) + ".jpg"

                        If IO.File.Exists(FigPath) Then My.Computer.FileSystem.DeleteFile(FigPath)

                        i = i + 1
                    Loop
                End If
            Catch ex As Exception
                MessageBox.Show("Exception: Delete_Images (1).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                da.Dispose()
            End Try
        Catch ex As Exception
            MessageBox.Show("Exception: Delete_Images (2).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        con.Close()
        con.Dispose()
    End Function

    ''' <summary>
    ''' Maps a mode name to the enabled state of the five buttons. Picking a row allows only Edit
    ''' and Delete; Add and Edit allow only Save and Cancel; every other known mode allows only Add.
    ''' An unknown name leaves all buttons unchanged.
    ''' </summary>
    Private Function SetButtons(ByVal Caller As String)
        If Caller = "frmTopicManager_Load" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
            Exit Function
        ElseIf Caller = "dgdTopic_MouseUp" Then
            btnAdd.Enabled = False
            btnEdit.Enabled = True
            btnDelete.Enabled = True
            btnSave.Enabled = False
            btnCancel.Enabled = False
        ElseIf Caller = "cboSubject_SelectedIndexChanged" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
        ElseIf Caller = "btnAdd_Click" Then
            btnAdd.Enabled = False
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = True
            btnCancel.Enabled = True
        ElseIf Caller = "btnEdit_Click" Then
            btnAdd.Enabled = False
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = True
            btnCancel.Enabled = True
        ElseIf Caller = "btnDelete_Click" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
        ElseIf Caller = "btnSave_Click" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
        ElseIf Caller = "btnCancel_Click" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
        End If
    End Function

    ''' <summary>
    ''' Maps a mode name to the state of the number and topic boxes. "dgdTopic_MouseUp" has no
    ''' branch here, so after a grid pick the boxes keep the values the pick wrote into them.
    ''' </summary>
    Private Function SetIOBoxes(ByVal Caller As String)
        If Caller = "frmTopicManager_Load" Then
            txtNo.Enabled = False
            txtTopic.Enabled = False
        ElseIf Caller = "cboSubject_SelectedIndexChanged" Then
            txtNo.Enabled = False
            txtNo.Text = ""
            txtTopic.Enabled = False
            txtTopic.Text = ""
        ElseIf Caller = "btnAdd_Click" Then
            txtNo.Enabled = False
            ' The number is not typed on Add; btnSave_Click assigns MAX(TNo) + 1, so the box only
            ' shows "Auto" and stays disabled.
            txtNo.Text = "Auto"
            txtTopic.Enabled = True
            txtTopic.Text = ""

            txtTopic.Focus()
        ElseIf Caller = "btnEdit_Click" Then
            txtNo.Enabled = True
            txtTopic.Enabled = True

            txtTopic.Focus()
        ElseIf Caller = "btnDelete_Click" Then
            txtNo.Enabled = False
            txtNo.Text = ""
            txtTopic.Enabled = False
            txtTopic.Text = ""
        ElseIf Caller = "btnSave_Click" Then
            txtNo.Enabled = False
            txtNo.Text = ""
            txtTopic.Enabled = False
            txtTopic.Text = ""
        ElseIf Caller = "btnCancel_Click" Then
            txtNo.Enabled = False
            txtNo.Text = ""
            txtTopic.Enabled = False
            txtTopic.Text = ""
        End If
    End Function

    ''' <summary>
    ''' Shifts the other topics of a subject so that the edited topic can take number TNo. Example:
    ''' moving from 2 to 5 turns rows 3..5 into 2..4, and then btnSave_Click gives the edited row 5.
    ''' Moving from 5 to 2 turns rows 2..4 into 3..5. Both ranges exclude InitialTNo itself, so the
    ''' edited row is never shifted.
    ''' </summary>
    Private Function UpdateTNo(ByVal TNo As Integer, ByVal SubjectID As Integer)
        Dim cmd As OleDbCommand
        Dim con As OleDbConnection = GetConnection()

        If TNo > InitialTNo Then
            cmd = New OleDbCommand("UPDATE Topic SET TNo = TNo - 1 WHERE TNo > " & InitialTNo & " AND TNo <= " & TNo & " AND SubjectID = " & SubjectID, con)
        ElseIf TNo < InitialTNo Then
            cmd = New OleDbCommand("UPDATE Topic SET TNo = TNo + 1 WHERE TNo < " & InitialTNo & " AND TNo >= " & TNo & " AND SubjectID = " & SubjectID, con)
        ElseIf TNo = InitialTNo Then
            ' When the number is unchanged, the range "< n AND >= n" is empty and no row is
            ' changed.
            cmd = New OleDbCommand("UPDATE Topic SET TNo = TNo WHERE TNo < " & InitialTNo & " AND TNo >= " & TNo & " AND SubjectID = " & SubjectID, con)
        End If

        ' The three comparisons cover every ordering of the two numbers, so cmd is always assigned
        ' before it runs.
        con.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error: UpdateTNo")
        End Try
        con.Close()
        con = Nothing


    End Function

    Private Function UpdateTNoAfterDelete(ByVal TNo As Integer, ByVal SubjectID As Integer)
        Dim con As OleDbConnection = GetConnection()

        ' Closes the gap left by a deleted topic. Example: deleting number 3 of 6 turns 4..6 into
        ' 3..5.
        Dim cmd As OleDbCommand = New OleDbCommand("UPDATE Topic SET TNo = TNo - 1 WHERE TNo > " & TNo & " AND SubjectID = " & SubjectID, con)

        con.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error: UpdateQNoAfterDelete")
        End Try
        con.Close()
        con = Nothing
    End Function

    ''' <summary>
    ''' When txtParseTID already holds an ID, the form opens as if that topic had been picked in the
    ''' grid. Edit, Delete and Cancel are enabled and the topic box stays locked, and LoadDatagrid
    ''' then loads that single topic.
    ''' </summary>
    Private Sub frmTopicManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Topic Manager - " & frmMainMenu.Text

        If txtParseTID.Text = "" Then
            CallerFunction = "frmTopicManager_Load"
        Else
            CallerFunction = "dgdTopic_MouseUp"
        End If
        ' The subject list is filled before the grid is loaded, because LoadDatagrid looks up the
        ' subject from cboSubject.Text.
        LoadCbo()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)

        If txtParseTID.Text = "" Then
            btnCancel.Enabled = False
        Else
            txtTopic.Enabled = False
            btnCancel.Enabled = True
        End If


        LoadDatagrid()
    End Sub

    Private Sub cboSubject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubject.SelectedIndexChanged
        CallerFunction = "cboSubject_SelectedIndexChanged"
        ' A new subject reloads its topics and empties and locks the edit boxes, which drops any
        ' earlier selection.
        LoadDatagrid()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    ''' <summary>
    ''' Reads the picked row through the grid's column order set by the table style (0 TopicID, 1
    ''' TNo, 2 TopicName). It stores the ID and the starting number, which Edit and Delete use
    ''' later.
    ''' </summary>
    Private Sub dgdTopic_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgdTopic.CurrentCellChanged
        Dim r As Integer = dgdTopic.CurrentRowIndex
        Try
            currID = CType(dgdTopic.Item(r, 0), Integer)
            txtNo.Text = CType(dgdTopic.Item(r, 1), String)
            ' The number before any edit, which UpdateTNo later compares with the new one.
            InitialTNo = CType(txtNo.Text, Integer)
            txtTopic.Text = CType(dgdTopic.Item(r, 2), String)

            dgdTopic.Select(r)
        Catch ex As Exception
            MessageBox.Show("Exception:dgdTopic_CurrentCellChanged.", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs even after a read error, so Edit and Delete are enabled whenever the current
            ' cell changes.
            CallerFunction = "dgdTopic_MouseUp"
            SetButtons(CallerFunction)
            SetIOBoxes(CallerFunction)
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        CallerFunction = "btnAdd_Click"
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        CallerFunction = "btnEdit_Click"
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the topic row, renumbers the later topics, removes the question
    ''' image files and then deletes the questions. Whatever the answer, the grid is reloaded and
    ''' the buttons are reset afterwards.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim con As OleDbConnection = GetConnection()
        Dim da As New OleDbDataAdapter
        Dim t As String = ""
        Dim sql As String = ""
        Dim SubjectID As Integer
        Dim TNo As Integer

        Try
            If MessageBox.Show("Delete selected topic?", "Delete question", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                con.Open()
                t = "Topic"
                sql = "DELETE FROM " & t & " WHERE TopicID = " & currID
                da.DeleteCommand = New OleDbCommand(sql, con)
                da.DeleteCommand.ExecuteNonQuery()

                ' Update TNos after Delete
                SubjectID = GetSubjectID(cboSubject.Text)
                ' The number of the deleted topic comes from txtNo, which the grid pick filled,
                ' not from the deleted row.
                TNo = txtNo.Text
                UpdateTNoAfterDelete(TNo, SubjectID)

                ' Delete associated images in Questions.
                Delete_Images(currID)

                ' Delete all associated questions in Questions.
                t = "QuestionBank"
                sql = "DELETE FROM " & t & " WHERE TopicID = " & currID
                da.DeleteCommand = New OleDbCommand(sql, con)
                da.DeleteCommand.ExecuteNonQuery()

                MessageBox.Show("Topic deleted.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Exception: btnDelete_Click()", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            con.Close()
        End Try
        ' Reached after Yes, No or an error alike, so the grid is always refreshed from the
        ' database.
        CallerFunction = "btnDelete_Click"
        LoadDatagrid()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    ''' <summary>
    ''' Saves in the mode that CallerFunction recorded: a new topic after Add, or an update of
    ''' currID after Edit. Either way it then reloads the grid and returns the form to the Add-only
    ''' state.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim con As OleDbConnection = GetConnection()
        Dim da As New OleDbDataAdapter
        Dim t As String = "Topic"
        Dim sql As String = ""
        Dim SubjectID, MaxNo, TNo As Integer

        Try
            con.Open()
            SubjectID = GetSubjectID(cboSubject.Text)

            ' An empty name is replaced by a placeholder rather than being saved blank.
            If txtTopic.Text = "" Then
                txtTopic.Text = "[Please insert a topic]"
            End If
            ' CallerFunction records whether Save follows Add or Edit. Any other value, or a
            ' subject that GetSubjectID did not find (ID 0), saves nothing.
            If CallerFunction = "btnAdd_Click" And SubjectID <> 0 Then ' Add selected topic to Topic.
                MaxNo = GetMaxNo(SubjectID)
                ' Example: a subject whose topics run up to 4 gets the new topic numbered 5; an
                ' empty subject gets 1.
                TNo = MaxNo + 1
                sql = "INSERT INTO " & t & " (TopicName, SubjectID, TNo) " & _
                      "VALUES (?, " & SubjectID & ", " & TNo & ")"
                da.InsertCommand = New OleDbCommand(sql, con)
                da.InsertCommand.Parameters.AddWithValue("@TopicName", txtTopic.Text)
                da.InsertCommand.ExecuteNonQuery()
                MessageBox.Show("New Topic added.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf CallerFunction = "btnEdit_Click" And SubjectID <> 0 Then ' Edit existing topic in Topic.
                ' txtNo holds digits only, enforced by txtNo_KeyPress and by txtNo_LostFocus,
                ' which turns an empty box into "1".
                TNo = txtNo.Text

                ' The neighbours are shifted first, while the edited row still has its old number,
                ' which the shift ranges exclude; the UPDATE below then gives that row its new
                ' number.
                UpdateTNo(TNo, SubjectID)
                sql = "UPDATE " & t & " SET TopicName = ?, SubjectID = " & SubjectID & ", TNo = " & TNo & " WHERE TopicID = " & currID
                da.InsertCommand = New OleDbCommand(sql, con)
                da.InsertCommand.Parameters.AddWithValue("@TopicName", txtTopic.Text)
                da.InsertCommand.ExecuteNonQuery()
                MessageBox.Show("Selected Topic edited.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Exception: btnSave_Click()", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            con.Close()
        End Try
        ' Even an unknown mode or a missing subject ends here, and this leaves the form in the
        ' Add-only state.
        CallerFunction = "btnSave_Click"
        LoadDatagrid()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    ''' <summary>
    ''' Cancel discards the edits only by reloading the grid and resetting the buttons and boxes;
    ''' nothing is written to the database.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        CallerFunction = "btnCancel_Click"
        LoadDatagrid()
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    ''' <summary>
    ''' A typed double quote (34) or apostrophe (39) is replaced by the characters shown. Only
    ''' keystrokes pass through here.
    ''' </summary>
    Private Sub txtTopic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTopic.KeyPress
        If Asc(e.KeyChar) = 34 Then
            e.KeyChar = "ʺ"c
        ElseIf Asc(e.KeyChar) = 39 Then
            e.KeyChar = "ʹ"c
        End If
    End Sub

    Private Sub txtNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNo.KeyPress
        ' Accepts digits, refuses a zero when the box is empty, lets Backspace (8) through and
        ' swallows every other key. Example: typing "0" first is refused, while "10" is accepted
        ' because its zero comes second.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
            If txtNo.Text = "" Then
                If Asc(e.KeyChar) = 48 Then
                    MessageBox.Show("No cannot start with a zero.")
                    e.Handled = True
                End If
            Else
                e.Handled = False
            End If
        ElseIf Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.LostFocus
        ' An empty box or a value of 0 or less becomes "1", so the number always converts to a
        ' positive Integer on Save.
        If txtNo.Text = "" Then
            txtNo.Text = "1"
        ElseIf CType(txtNo.Text, Integer) <= 0 Then
            txtNo.Text = "1"
        End If
    End Sub
    Private Sub txtTopic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTopic.LostFocus
        If txtTopic.Text = "" Then
            txtTopic.Text = "[Please insert a topic]"
        End If

        ' Without a subject there is nothing to attach a topic to, so even the placeholder is
        ' cleared.
        If cboSubject.Text = "" Then
            txtTopic.Text = ""
        End If
    End Sub

    Private Sub UsingQUATELIXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsingQUATELIXToolStripMenuItem.Click
        Dim frmHelp As New frmHelp

        ' Finds the program folder the same way as GetConnection, then shows the first help page
        ' in a modal window and disposes that window once it is closed.
        Dim dataPath As String = System.Windows.Forms.Application.ExecutablePath
        dataPath = GetDirectoryName(dataPath)

        If dataPath.EndsWith("\bin") Then
            dataPath = dataPath.Substring(0, Len(dataPath) - 4)
        End If

        frmHelp.wbrHelp.Navigate(dataPath & "/help/p000.html")
        frmHelp.ShowDialog()
        frmHelp.Dispose()
    End Sub
End Class
