' Lists, adds, edits and deletes the rows of the Subject table in a Jet database file, using a
' DataGrid with Subject and Instructor text boxes and buttons. Each database call builds its own
' connection from GetConnection, runs one query or command, and then closes it. Two fields are
' shared across the handlers. CallerFunction holds the last user action: SetButtons and SetIOBoxes
' turn it into enabled controls, and btnSave_Click reads it to choose between insert and update.
' currID holds the SubjectID being worked on. A delete also removes the subject's topics, its
' questions and their copied image files.
Imports System.Data
Imports System.Data.OleDb

Public Class frmSubjectManager
    ''' <summary>
    ''' Name of the last action, such as "btnAdd_Click". It selects the control states in SetButtons
    ''' and SetIOBoxes and the insert or update branch in btnSave_Click, so its values must match
    ''' those methods' string tests exactly.
    ''' </summary>
    Dim CallerFunction As String
    ''' <summary>
    ''' SubjectID of the current subject. It is set by dgdSubject_CurrentCellChanged or by the
    ''' preselected path in LoadDatagrid, and read by btnDelete_Click and the update in
    ''' btnSave_Click.
    ''' </summary>
    Dim currID As Integer

    ''' <summary>
    ''' Returns a new, unopened connection that the caller must close and dispose. Each call gives a
    ''' separate connection object.
    ''' </summary>
    Private Function GetConnection() As OleDbConnection
        Dim appPath As String = Application.ExecutablePath

        appPath = System.IO.Path.GetDirectoryName(appPath)
        ' When the program runs from a bin folder, the parent folder is used instead. For example,
        ' C:\app\bin becomes C:\app, so the database is read from C:\app/db.kdb.
        If (appPath.EndsWith("\bin")) Then
            appPath = appPath.Substring(0, Len(appPath) - 4)
        End If

        Return New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & appPath & "/db.kdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
    End Function

    ''' <summary>
    ''' Binds the grid to the result of a SubjectID = 0 query and applies the same column styles as
    ''' LoadDatagrid. This keeps the headers and the "Total Subjects" caption when LoadDatagrid
    ''' finds no rows.
    ''' </summary>
    Private Function ClearDataGrid()
        Dim objConnection As OleDbConnection = GetConnection()
        Dim objAdapter As OleDbDataAdapter
        Dim objDataTable As DataTable
        Dim objDataSet As New DataSet()
        Dim tableName As String
        Dim objSql As String

        Dim objTableStyle As New DataGridTableStyle
        Dim objColumnStyle As DataGridTextBoxColumn
        objColumnStyle = New DataGridTextBoxColumn

        tableName = "Subject"
        objSql = "SELECT * FROM " & tableName & " WHERE SubjectID = 0"
        Try
            objAdapter = New OleDbDataAdapter(objSql, objConnection)
            ' The inner Try catches errors from Fill and styling, and its Finally disposes the
            ' adapter. The outer Try catches errors from building the adapter. The connection is
            ' closed after both, whichever path was taken.
            Try
                objAdapter.Fill(objDataSet, tableName)

                objDataTable = objDataSet.Tables(0)
                dgdSubject.SetDataBinding(objDataSet, tableName)

                Dim recordCount As Integer
                recordCount = objDataTable.Rows.Count
                dgdSubject.CaptionText = "Total " & tableName & "s : " & recordCount

                'show records
                objTableStyle.MappingName = tableName

                'SubjectID column
                objColumnStyle = New DataGridTextBoxColumn
                objColumnStyle.MappingName = "SubjectID"
                objColumnStyle.HeaderText = "ID"
                ' Width 0 hides the ID column but keeps it at index 0, which
                ' dgdSubject_CurrentCellChanged reads as the SubjectID.
                objColumnStyle.Width = 0
                objTableStyle.GridColumnStyles.Add(objColumnStyle)

                'SubjectName column
                objColumnStyle = New DataGridTextBoxColumn
                objColumnStyle.MappingName = "SubjectName"
                objColumnStyle.HeaderText = "Subject"
                objColumnStyle.Width = 300
                objTableStyle.GridColumnStyles.Add(objColumnStyle)

                'Instructor Column
                objColumnStyle = New DataGridTextBoxColumn
                objColumnStyle.MappingName = "Instructor"
                objColumnStyle.HeaderText = "Instructor"
                objColumnStyle.Width = 110
                objTableStyle.GridColumnStyles.Add(objColumnStyle)

                dgdSubject.TableStyles.Clear()
                dgdSubject.TableStyles.Add(objTableStyle)

            Catch e1 As Exception
                MessageBox.Show("Exception: LoadDatagrid (1).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                objAdapter.Dispose()
            End Try
        Catch e2 As Exception
            MessageBox.Show("Exception: LoadDatagrid (2).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        objConnection.Close()
        objConnection.Dispose()
    End Function

    ''' <summary>
    ''' Refills the grid from the Subject table. Normally it lists all subjects sorted by name. If
    ''' the hidden parse boxes hold a subject, it shows only rows with that exact name and loads
    ''' that subject into currID and the edit boxes.
    ''' </summary>
    Private Function LoadDatagrid(ByVal Caller As String)
        Dim objConnection As OleDbConnection = GetConnection()
        Dim objAdapter As OleDbDataAdapter
        Dim objDataTable As DataTable
        Dim objDataSet As New DataSet()
        Dim tableName, columnName As String

        Dim objSql As String
        Dim objTableStyle As New DataGridTableStyle
        Dim objColumnStyle As DataGridTextBoxColumn
        objColumnStyle = New DataGridTextBoxColumn

        tableName = "Subject"
        columnName = "SubjectName"

        ' The name is captured before the parse boxes are cleared below, because it is still
        ' needed as the query parameter.
        Dim parseName As String = txtParseSName.Text

        If txtParseSName.Text = "" Then
            objSql = "SELECT * FROM " & tableName & " ORDER BY " & columnName
        Else
            objSql = "SELECT * FROM " & tableName & " WHERE " & columnName & " = ?"
            ' The text is converted implicitly to Integer, so txtParseSID must hold a number
            ' whenever txtParseSName is filled.
            currID = txtParseSID.Text
            txtSubject.Text = txtParseSName.Text
            txtInstructor.Text = txtParseSInstruct.Text
        End If

        ' The parse boxes are cleared so that every later reload, such as after Save, Delete or
        ' Cancel, lists all subjects again.
        txtParseSID.Text = ""
        txtParseSName.Text = ""
        Try
            objAdapter = New OleDbDataAdapter(objSql, objConnection)
            If parseName <> "" Then
                ' OleDb parameters are positional. The "?" name is ignored, and this value fills
                ' the single placeholder in the WHERE clause.
                objAdapter.SelectCommand.Parameters.AddWithValue("?", parseName)
            End If
            Try
                objAdapter.Fill(objDataSet, tableName)

                'Retrieve data to be displayed by the datagrid
                objDataTable = objDataSet.Tables(0)
                dgdSubject.SetDataBinding(objDataSet, tableName)

                'set caption of datagrid : Total Number of rows
                Dim recordCount As Integer
                recordCount = objDataTable.Rows.Count
                dgdSubject.CaptionText = "Total " & tableName & "s : " & recordCount

                ' When nothing matches, ClearDataGrid rebinds and styles an empty grid, so the
                ' columns and caption still show.
                If Not (objDataTable.Rows.Count = 0) Then
                    'show records
                    objTableStyle.MappingName = tableName

                    'SubjectID column
                    objColumnStyle = New DataGridTextBoxColumn
                    objColumnStyle.MappingName = "SubjectID"
                    objColumnStyle.HeaderText = "ID"
                    objColumnStyle.Width = 0
                    objTableStyle.GridColumnStyles.Add(objColumnStyle)

                    'SubjectName column
                    objColumnStyle = New DataGridTextBoxColumn
                    objColumnStyle.MappingName = "SubjectName"
                    objColumnStyle.HeaderText = "Subject"
                    objColumnStyle.Width = 300
                    objTableStyle.GridColumnStyles.Add(objColumnStyle)

                    'Instructor Column
                    objColumnStyle = New DataGridTextBoxColumn
                    objColumnStyle.MappingName = "Instructor"
                    objColumnStyle.HeaderText = "Instructor"
                    objColumnStyle.Width = 110
                    objTableStyle.GridColumnStyles.Add(objColumnStyle)

                    dgdSubject.TableStyles.Clear()
                    dgdSubject.TableStyles.Add(objTableStyle)
                Else
                    ClearDataGrid()
                End If

            Catch e1 As Exception
                MessageBox.Show("Exception: LoadDatagrid (1).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                objAdapter.Dispose()
            End Try
        Catch e2 As Exception
            MessageBox.Show("Exception: LoadDatagrid (2).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        objConnection.Close()
        objConnection.Dispose()
    End Function

    ''' <summary>
    ''' Deletes the image copy of every question of the subject that has a figure; the question rows
    ''' themselves are left for the caller.
    ''' </summary>
    Private Function Delete_Images(ByVal SubjectID As Integer)
        ' Opens its own connection, separate from the one held open by btnDelete_Click.
        Dim objConnection As OleDbConnection = GetConnection()
        Dim objAdapter As OleDbDataAdapter
        Dim objDataTable As DataTable
        Dim objDataSet As New DataSet()
        Dim tableName As String

        Dim objSql As String

        tableName = "QuestionBank"
        ' Only rows whose Figure is not the text 'None' are read. SubjectID is an Integer, so it
        ' can be joined into the SQL text directly.
        objSql = "SELECT * FROM " & tableName & " WHERE SubjectID = " & SubjectID & " AND Figure <> 'None'"

        Try
            objAdapter = New OleDbDataAdapter(objSql, objConnection)
            Try
                objAdapter.Fill(objDataSet, tableName)

                objDataTable = objDataSet.Tables(0)

                If Not objDataTable.Rows.Count = 0 Then
                    Dim i As Integer
                    Dim ImagePath As String = ""

                    For i = 0 To objDataTable.Rows.Count - 1
                        ' Only the program's own copy image/<QBankID>.jpg is deleted, where it is
                        ' there; column 0 is the QBankID. A figure chosen on Add is the user's file.
                        ImagePath = "image" + "/" + CStr(objDataTable.Rows(i).Item(0)) + ".jpg"
                        ' The relative path resolves against the process's current directory. A
                        ' missing file is skipped without an error.
                        If IO.File.Exists(ImagePath) Then My.Computer.FileSystem.DeleteFile(ImagePath)
                    Next
                End If
            Catch e1 As Exception
                MessageBox.Show("Exception: Delete_Images (1).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                objAdapter.Dispose()
            End Try
        Catch e2 As Exception
            MessageBox.Show("Exception: Delete_Images (2).", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        objConnection.Close()
        objConnection.Dispose()
    End Function

    ''' <summary>
    ''' Maps an action name to the enabled state of the five buttons. In Add and Edit mode only Save
    ''' and Cancel are enabled. After a selection, Add, Edit and Delete are enabled. After Load,
    ''' Delete, Save or Cancel only Add is enabled. Any other name leaves the buttons unchanged.
    ''' </summary>
    Private Function SetButtons(ByVal Caller As String)
        If Caller = "frmSubjectManager_Load" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnSave.Enabled = False
            btnCancel.Enabled = False
        ElseIf Caller = "dgdSubject_MouseUp" Then
            btnAdd.Enabled = True
            btnEdit.Enabled = True
            btnDelete.Enabled = True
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
    ''' Maps an action name to the state of the two text boxes. Edit enables them and keeps the text
    ''' loaded from the selected row. Add enables and empties them. Delete, Save and Cancel disable
    ''' and empty them. Load only disables them and does not clear the text. A name not listed, such
    ''' as "dgdSubject_MouseUp", leaves them unchanged.
    ''' </summary>
    Private Function SetIOBoxes(ByVal Caller As String)
        If Caller = "frmSubjectManager_Load" Then
            txtSubject.Enabled = False
            txtInstructor.Enabled = False
        ElseIf Caller = "btnAdd_Click" Then
            txtSubject.Enabled = True
            txtInstructor.Enabled = True
            txtSubject.Text = ""
            txtInstructor.Text = ""
            txtSubject.Focus()
        ElseIf Caller = "btnEdit_Click" Then
            txtSubject.Enabled = True
            txtInstructor.Enabled = True
            txtSubject.Focus()
        ElseIf Caller = "btnDelete_Click" Then
            txtSubject.Enabled = False
            txtInstructor.Enabled = False
            txtSubject.Text = ""
            txtInstructor.Text = ""
            txtSubject.Focus()
        ElseIf Caller = "btnSave_Click" Then
            txtSubject.Enabled = False
            txtInstructor.Enabled = False
            txtSubject.Text = ""
            txtInstructor.Text = ""
            txtSubject.Focus()
        ElseIf Caller = "btnCancel_Click" Then
            txtSubject.Enabled = False
            txtInstructor.Enabled = False
            txtSubject.Text = ""
            txtInstructor.Text = ""
            txtSubject.Focus()
        End If
    End Function

    Private Sub frmSubjectManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Subject Manager - " & frmMainMenu.Text

        ' A filled txtParseSID means a subject was supplied before the form loaded. The form then
        ' starts in the selected-row state, and LoadDatagrid shows only that subject.
        If txtParseSID.Text = "" Then
            CallerFunction = "frmSubjectManager_Load"
        Else
            CallerFunction = "dgdSubject_MouseUp"
        End If

        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)

        If txtParseSID.Text = "" Then
            btnCancel.Enabled = False
        Else
            ' The boxes are disabled here because SetIOBoxes has no branch for
            ' "dgdSubject_MouseUp". Cancel is enabled so the user can go back to the full list,
            ' since Cancel calls LoadDatagrid after the parse boxes have been cleared.
            txtSubject.Enabled = False
            txtInstructor.Enabled = False
            btnCancel.Enabled = True
        End If

        LoadDatagrid(CallerFunction)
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
    ''' Deletes the subject in currID, then its Topic rows, image files and QuestionBank rows, and
    ''' then resets the form. The reset runs even when the user answers No or a statement fails.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objConnection As OleDbConnection = GetConnection()
        Dim objAdapter As New OleDbDataAdapter
        Dim tableName, objInsert As String

        tableName = ""
        objInsert = ""

        Try
            If MessageBox.Show("Delete selected subject?", "Delete question", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                objConnection.Open()

                tableName = "Subject"
                objInsert = "DELETE FROM " & tableName & " WHERE SubjectID = " & currID

                objAdapter.DeleteCommand = New OleDbCommand(objInsert, objConnection)
                objAdapter.DeleteCommand.ExecuteNonQuery()

                tableName = "Topic"
                objInsert = "DELETE FROM " & tableName & " WHERE SubjectID = " & currID

                objAdapter.DeleteCommand = New OleDbCommand(objInsert, objConnection)
                objAdapter.DeleteCommand.ExecuteNonQuery()

                ' This must run before the QuestionBank delete below, because Delete_Images finds
                ' the image files by reading those question rows.
                Delete_Images(currID)

                tableName = "QuestionBank"
                objInsert = "DELETE FROM " & tableName & " WHERE SubjectID = " & currID

                objAdapter.DeleteCommand = New OleDbCommand(objInsert, objConnection)
                ' If any statement throws, the remaining ones are skipped, and any delete that
                ' already ran stays applied.
                objAdapter.DeleteCommand.ExecuteNonQuery()

                MessageBox.Show("Subject deleted.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Exception: btnDelete_Click()", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally always closes the connection. Closing is harmless when the connection
            ' was never opened because the user answered No.
            objConnection.Close()
        End Try

        CallerFunction = "btnDelete_Click"
        LoadDatagrid(CallerFunction)
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    ''' <summary>
    ''' Writes the text boxes to the Subject table. CallerFunction still holds "btnAdd_Click" or
    ''' "btnEdit_Click", because Save is only enabled in those two states. Setting it to
    ''' "btnSave_Click" afterwards means a repeated Save matches neither branch and writes nothing.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim objConnection As OleDbConnection = GetConnection()
        Dim objAdapter As New OleDbDataAdapter
        Dim tableName As String = "Subject"
        Dim objInsert As String = ""

        Try
            objConnection.Open()

            If CallerFunction = "btnAdd_Click" Then
                objInsert = "INSERT INTO " & tableName & " (SubjectName, Instructor) VALUES (?, ?)"

                objAdapter.InsertCommand = New OleDbCommand(objInsert, objConnection)
                ' The parameters must be added in placeholder order: SubjectName first, then
                ' Instructor.
                objAdapter.InsertCommand.Parameters.AddWithValue("?", txtSubject.Text)
                objAdapter.InsertCommand.Parameters.AddWithValue("?", txtInstructor.Text)
                objAdapter.InsertCommand.ExecuteNonQuery()

                MessageBox.Show("New Subject added.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf CallerFunction = "btnEdit_Click" Then
                ' The update targets currID, the row last selected or preselected. Only the two
                ' text values are passed as parameters.
                objInsert = "UPDATE " & tableName & " SET SubjectName = ?, Instructor = ? WHERE SubjectID = " & currID

                ' The command is run directly with ExecuteNonQuery. The adapter's InsertCommand
                ' slot only holds the command object.
                objAdapter.InsertCommand = New OleDbCommand(objInsert, objConnection)
                objAdapter.InsertCommand.Parameters.AddWithValue("?", txtSubject.Text)
                objAdapter.InsertCommand.Parameters.AddWithValue("?", txtInstructor.Text)
                objAdapter.InsertCommand.ExecuteNonQuery()

                MessageBox.Show("Selected Subject edited.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Exception: btnSave_Click()", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objConnection.Close()
        End Try

        CallerFunction = "btnSave_Click"
        LoadDatagrid(CallerFunction)
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        CallerFunction = "btnCancel_Click"
        ' The grid is reloaded and the boxes are emptied, so any unsaved typing is discarded.
        LoadDatagrid(CallerFunction)
        SetButtons(CallerFunction)
        SetIOBoxes(CallerFunction)
    End Sub

    ''' <summary>
    ''' Copies the current row's columns 0 to 2 (ID, name, instructor) into currID and the edit
    ''' boxes, then highlights the whole row.
    ''' </summary>
    Private Sub dgdSubject_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgdSubject.CurrentCellChanged
        Dim i As Integer = dgdSubject.CurrentRowIndex
        Try
            ' The cell value is converted to Integer when assigned. A bad row index, for example
            ' in an empty grid, throws and only shows the error box.
            currID = dgdSubject.Item(i, 0)
            txtSubject.Text = dgdSubject.Item(i, 1)
            txtInstructor.Text = dgdSubject.Item(i, 2)
            dgdSubject.Select(i)
        Catch ex As Exception
            MessageBox.Show("Exception:dgdSubject_CurrentCellChanged.", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally always switches to the selected-row state, even when reading the row
            ' failed.
            CallerFunction = "dgdSubject_MouseUp"
            SetButtons(CallerFunction)
            SetIOBoxes(CallerFunction)
        End Try
    End Sub

    Private Sub txtSubject_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubject.KeyPress
        ' Typed double quotes (34) and apostrophes (39) are replaced with other Unicode
        ' characters, so neither ASCII character is entered by typing.
        If Asc(e.KeyChar) = 34 Then
            e.KeyChar = ChrW(698)
        ElseIf Asc(e.KeyChar) = 39 Then
            e.KeyChar = ChrW(697)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same quote replacement as txtSubject_KeyPress, so both fields behave the same way.
    ''' </summary>
    Private Sub txtInstructor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInstructor.KeyPress
        If Asc(e.KeyChar) = 34 Then
            e.KeyChar = ChrW(698)
        ElseIf Asc(e.KeyChar) = 39 Then
            e.KeyChar = ChrW(697)
        End If
    End Sub

    ''' <summary>
    ''' Opens the first help page in a modal dialog. The folder is found with the same bin-stripping
    ''' rule as GetConnection.
    ''' </summary>
    Private Sub UsingQUATELIXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsingQUATELIXToolStripMenuItem.Click
        Dim frmHelpBox As New frmHelp
        Dim appPath As String = Application.ExecutablePath
        appPath = System.IO.Path.GetDirectoryName(appPath)
        If (appPath.EndsWith("\bin")) Then
            appPath = appPath.Substring(0, Len(appPath) - 4)
        End If

        frmHelpBox.wbrHelp.Navigate(appPath & "/help/p000.html")
        frmHelpBox.ShowDialog()
        ' The dialog is disposed once ShowDialog returns, because a form shown modally is not
        ' disposed when it closes.
        frmHelpBox.Dispose()
    End Sub

End Class
