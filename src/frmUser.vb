' Loads and saves the single UserT row whose ID is 1. On load, LoadData fills the name and matric
' ID boxes from that row. Save writes both boxes back through a parameterized UPDATE and closes
' the form only if no exception was raised. Each method opens and disposes its own connection from
' GetConnection, so load and save share no connection. KeyPress handlers on both boxes swap typed
' straight quotes for other characters before the text is stored.
Imports System.Data.OleDb

''' <summary>
''' Edits the one UserT row (ID 1): the user's name and matric ID shown on the main menu.
''' </summary>
Public Class frmUser

    'Expression to get the database connection.
    Private Function GetConnection() As OleDbConnection
        ' The database file sits beside the executable, or one folder up when it runs from a bin
        ' folder. For example, C:\App\bin gives C:\App and then C:\App/db.kdb.
        Dim pPath As String = Application.ExecutablePath
        pPath = System.IO.Path.GetDirectoryName(pPath)
        'Remove the \bin from path if exists.
        If pPath.EndsWith("\bin") Then
            pPath = pPath.Substring(0, Len(pPath) - 4)
        End If
        Return New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                   pPath & "/db.kdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
    End Function

    'Expression to load the user's details into the text boxes.
    Private Sub LoadData()
        Dim pDbConnection As OleDbConnection = GetConnection()
        Dim pDbAdapter As OleDbDataAdapter
        Dim pDbTable As DataTable
        Dim pDbDataSet As New DataSet
        Dim sTableName As String = "UserT"
        Dim SQLString As String = "SELECT * FROM " & sTableName & " WHERE ID = 1"
        ' The outer Catch covers building the adapter and the inner one a failed Fill. Either way
        ' the form still opens, with the boxes left as they were.
        Try
            pDbAdapter = New OleDbDataAdapter(SQLString, pDbConnection)
            Try
                pDbAdapter.Fill(pDbDataSet, sTableName)
                pDbTable = pDbDataSet.Tables(0)
                ' With no row of ID 1, the boxes keep their designer text.
                If pDbTable.Rows.Count <> 0 Then
                    ' Columns by position: 1 is UserName, 2 is MatricID.
                    txtUserName.Text = pDbTable.Rows(0).Item(1).ToString()
                    txtMatricID.Text = pDbTable.Rows(0).Item(2).ToString()
                End If
            Catch ex As Exception
                MessageBox.Show("Exception: LoadData (1).", "Error!", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                pDbAdapter.Dispose()
            End Try
        Catch ex As Exception
            MessageBox.Show("Exception: LoadData (2).", "Error!", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs after both Try blocks, since every exception inside them is caught.
        pDbConnection.Close()
        pDbConnection.Dispose()
    End Sub

    Private Sub frmUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "User - " & frmMainMenu.Text
        LoadData()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim objConnection As OleDbConnection = GetConnection()
        Dim objCommand As OleDbCommand
        Dim objUpdate As String = "UPDATE UserT SET UserName = ?, MatricID = ? WHERE ID = 1"
        ' Set only once ExecuteNonQuery returns, so a failed save leaves the form open with the
        ' typed details for another try.
        Dim bSaved As Boolean = False

        Try
            objConnection.Open()
            objCommand = New OleDbCommand(objUpdate, objConnection)
            ' Name first, then matric ID, matching the ? order in the statement.
            objCommand.Parameters.AddWithValue("?", txtUserName.Text)
            objCommand.Parameters.AddWithValue("?", txtMatricID.Text)
            ' The returned row count is not checked, so an update that matches no row still counts
            ' as saved.
            objCommand.ExecuteNonQuery()
            bSaved = True
        Catch ex As Exception
            MessageBox.Show("Exception: btnSave_Click()", "Error!", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objConnection.Close()
            objConnection.Dispose()
        End Try

        If bSaved Then
            MessageBox.Show("User details saved.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtUserName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUserName.KeyPress
        ' Asc 34 is a double quote and 39 an apostrophe; replacing e.KeyChar changes the character
        ' that goes into the box. Pasted text does not pass through KeyPress and keeps its quotes.
        If Asc(e.KeyChar) = 34 Then
            e.KeyChar = ChrW(698)
        ElseIf Asc(e.KeyChar) = 39 Then
            e.KeyChar = ChrW(697)
        End If
    End Sub

    Private Sub txtMatricID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMatricID.KeyPress
        ' Same quote substitution as txtUserName_KeyPress.
        If Asc(e.KeyChar) = 34 Then
            e.KeyChar = ChrW(698)
        ElseIf Asc(e.KeyChar) = 39 Then
            e.KeyChar = ChrW(697)
        End If
    End Sub

End Class
