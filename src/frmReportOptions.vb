Imports System.Drawing.Printing
Imports System.Runtime.InteropServices


Public Class frmReportOptions
    Dim CallerFunction As String

    Dim currID As Integer

    Dim pubdataTable As DataTable

    ''' <summary>
    ''' pagebalance counts pages still owed. PrintPage raises it when a row or the score block does
    ''' not fit, and lowers it when it sets HasMorePages.
    ''' </summary>
    Dim pagecount As Integer = 0
    Dim pagebalance As Integer = 0
    ''' <summary>
    ''' printonce1 marks that the title and details block is done (first page only). printonce2
    ''' marks that the table heading is drawn on the current page. printonce3 marks that the topic
    ''' rows are loaded. printonce4 marks that every row is printed and the score block is due.
    ''' </summary>
    Dim printonce1 As Integer = 0
    Dim printonce2 As Integer = 0
    Dim printonce3 As Integer = 0
    Dim printonce4 As Integer = 0

    Dim iLoadQuestion As Integer = 0
    Dim iLoadQuestionEnd As Integer = 0
    Dim yPos As Single = 0
    Dim i As Integer = 0
    Dim dtTopic As DataTable
    Dim TotalLevel1 As Integer = 0
    Dim TotalLevel2 As Integer = 0
    Dim TotalAttempts As Integer = 0
    Dim TotalAverage As Integer = 0

    Private Function GetConnection() As System.Data.OleDb.OleDbConnection

        'Connection to database.
        Dim folderPath As String

        folderPath = Application.ExecutablePath
        folderPath = System.IO.Path.GetDirectoryName(folderPath)
        ' When the executable runs from a folder ending in "\bin", the database is looked for in
        ' the parent folder. For example, "...\App\bin" becomes "...\App".
        ' UsingQUATELIXToolStripMenuItem_Click repeats this rule for the help folder, so the two must
        ' be changed together.
        If folderPath.EndsWith("\bin") Then
            folderPath = folderPath.Substring(0, Len(folderPath) - 4)
        End If ' get location for file path
        ' The Jet 4.0 OLE DB provider is available only to 32-bit processes, so the program must
        ' run as 32-bit to open this file.
        GetConnection = New System.Data.OleDb.OleDbConnection _
            ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + folderPath + "/db.kdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")


    End Function

    Private Function LoadCboSubject()

        Dim cnSub As System.Data.OleDb.OleDbConnection = GetConnection()

        Dim daSub As System.Data.OleDb.OleDbDataAdapter
        Dim dtSub As DataTable
        Dim dsSub As New DataSet

        Dim tableName = "Subject"
        Dim fieldName = "SubjectName"

        Dim selectSQL = "SELECT * FROM " & tableName & " ORDER BY " & fieldName

        Try

            daSub = New System.Data.OleDb.OleDbDataAdapter(selectSQL, cnSub)

            Try
                ' Fill opens and closes the connection itself when it is closed, so the explicit
                ' Close below only matters for a connection left open.
                daSub.Fill(dsSub, tableName)

                dtSub = dsSub.Tables(0)

                If dtSub.Rows.Count <> 0 Then

                    Dim totalCount As Integer = dtSub.Rows.Count
                    Dim indexCount As Integer = 0

                    cboSubject.Items.Clear()

                    Do While indexCount < totalCount
                        ' Column 1 of Subject is the name shown, in SubjectName order. If there
                        ' are no rows, the existing items are left as they are.
                        cboSubject.Items.Add(dtSub.Rows(indexCount)(1))
                        indexCount += 1
                    Loop

                Else
                    MessageBox.Show("No subjects at the moment. Please add subjects.", "Attention!", MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)

                End If

            Catch ex1 As Exception
                MessageBox.Show("Exception: LoadCbo (1).", "Error!", MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
            Finally
                ' daSub is assigned before this inner Try, so it is never Nothing here.
                daSub.Dispose()
            End Try

        Catch ex2 As Exception
            MessageBox.Show("Exception: LoadCbo (2).", "Error!", MessageBoxButtons.OK, _
                   MessageBoxIcon.Error)
        End Try

        cnSub.Close()
        cnSub.Dispose()

    End Function

    Private Function GetSubjectID(ByVal Subject As String) As Integer

        Dim cnSubID As System.Data.OleDb.OleDbConnection = GetConnection()

        Dim daSubID As System.Data.OleDb.OleDbDataAdapter
        Dim dtSubID As DataTable
        Dim dsSubID As New DataSet

        Dim selectSQL As String

        Try

            selectSQL = "SELECT * FROM Subject WHERE SubjectName = ?"

            Dim cmdSubID As New System.Data.OleDb.OleDbCommand(selectSQL, cnSubID)
            ' OLE DB matches "?" placeholders by position, not by name. The value comes from
            ' cboSubject.Text, and the Subject argument only names the DataTable that Fill
            ' creates.
            cmdSubID.Parameters.AddWithValue("?", cboSubject.Text)

            daSubID = New System.Data.OleDb.OleDbDataAdapter(cmdSubID)

            Try
                daSubID.Fill(dsSubID, Subject)

                dtSubID = dsSubID.Tables(0)

                If dtSubID.Rows.Count <> 0 Then

                    ' Column 0 of Subject is read as the ID. If no row matches, the function
                    ' returns 0 after the message.
                    GetSubjectID = CType(dtSubID.Rows(0)(0), Integer)

                Else
                    MessageBox.Show("ID for Subject does not exist. Please check.", "Attention!", MessageBoxButtons.OK, _
                                        MessageBoxIcon.Information)

                End If

            Catch ex As Exception
                MessageBox.Show("getSubjectID() Exception", "Error!", MessageBoxButtons.OK, _
                       MessageBoxIcon.Error)
            Finally
                daSubID.Dispose()
            End Try

        Finally
            cnSubID.Close()
            cnSubID.Dispose()

        End Try

    End Function
    Private Function GetInstructor(ByVal Subject As String) As String

        Dim cnSubInstructor As System.Data.OleDb.OleDbConnection = GetConnection()

        Dim daSubInstructor As System.Data.OleDb.OleDbDataAdapter
        Dim dtSubInstructor As DataTable
        Dim dsSubInstructor As New DataSet
        Dim selectSQL As String
        Dim tempstr As String = ""

        Try

            selectSQL = "SELECT * FROM Subject WHERE SubjectName = ?"

            Dim cmdSubInstructor As New System.Data.OleDb.OleDbCommand(selectSQL, cnSubInstructor)
            cmdSubInstructor.Parameters.AddWithValue("?", cboSubject.Text)

            daSubInstructor = New System.Data.OleDb.OleDbDataAdapter(cmdSubInstructor)

            Try
                daSubInstructor.Fill(dsSubInstructor, Subject)

                dtSubInstructor = dsSubInstructor.Tables(0)

                If dtSubInstructor.Rows.Count <> 0 Then

                    ' Column 2 of Subject is read as the instructor. With no row, or on any error,
                    ' an empty string is returned and printed after ": ".
                    tempstr = CType(dtSubInstructor.Rows(0)(2), String)

                Else
                    MessageBox.Show("ID for Subject does not exist. Please check.", "Attention!", MessageBoxButtons.OK, _
                                        MessageBoxIcon.Information)

                End If

            Catch ex As Exception
                MessageBox.Show("getSubjectID() Exception", "Error!", MessageBoxButtons.OK, _
                       MessageBoxIcon.Error)
            Finally
                daSubInstructor.Dispose()
            End Try

        Finally
            cnSubInstructor.Close()
            cnSubInstructor.Dispose()

        End Try

        Return tempstr

    End Function

   
    Private Function ViewReport()

    End Function

    Private Function SetButtons(ByVal Caller As String)

        ' Only these two exact caller names change the buttons; any other value leaves them as
        ' they are.
        If Caller = "frmReport_Load" Then
            btnPrintReport.Enabled = False
            btnPreview.Enabled = False
            btnOptions.Enabled = False
        ElseIf Caller = "cboSubject_SelectedIndexChanged" Then
            btnPrintReport.Enabled = True
            btnPreview.Enabled = True
            btnOptions.Enabled = True
        End If

    End Function

    Private Sub releaseObject(ByVal obj As Object)
        Try
            Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub


    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "QUATELIX Report - " & frmMainMenu.Text
        CallerFunction = "frmReport_Load"

        LoadCboSubject()
        ' Print, Preview and Options stay disabled until a subject is picked, because the report
        ' queries by cboSubject.Text.
        SetButtons(CallerFunction)

    End Sub

    Private Sub cboSubject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubject.SelectedIndexChanged

        CallerFunction = "cboSubject_SelectedIndexChanged"

        SetButtons(CallerFunction)

    End Sub

    Private Sub cboSubject_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubject.TextChanged

        ' Typed text is cleared, so only a subject from the list is taken. Mono raises TextChanged
        ' for a pick from the list too, before SelectedIndexChanged, so a picked name is kept.
        If cboSubject.Text <> CStr(cboSubject.SelectedItem) Then cboSubject.Text = ""
        btnPrintReport.Enabled = False

    End Sub

    Private Sub btnPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintReport.Click

        ' These are the settings chosen through Options. If Options was never opened, the dialog's
        ' default printer settings are used.
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        ' Mono's preview leaves its own controller on the document, so a print after a preview would
        ' only make preview pages; printing takes the printer's controller back.
        PrintDocument1.PrintController = New StandardPrintController()
        PrintDocument1.Print()

    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click

        PrintDialog1.ShowDialog()
        ' On OK Mono's print dialog wraps the document's controller, and the preview would keep it.
        PrintDocument1.PrintController = New StandardPrintController()

    End Sub

    ''' <summary>
    ''' The counters and flags are form fields, so they carry state from one PrintPage call to the
    ''' next. Resetting them here makes each preview or print start again at page 1 with the first
    ''' topic and a zero score total.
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
        TotalLevel1 = 0
        TotalLevel2 = 0
        TotalAttempts = 0
        TotalAverage = 0
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Mono's printing places text in points, ignoring the page unit (1/100 inch) that lines
        ' follow, so text falls outside its boxes and is clipped away; points scaled by 0.72 fit both.
        ' Mono hands the same Graphics to every page, hence the reset.
        If Not PrintDocument1.PrintController.IsPreview AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ResetTransform() : e.Graphics.ScaleTransform(0.72!, 0.72!)

#Region "Constant and Variable Declarations"
        Const colPadding As Single = 200
        Const topicPadding As Single = 5

        Dim TNoCol As New SizeF ' Column's width in String format
        Dim textCol As New SizeF ' Column's width in String format
        Dim tableHeadRect As RectangleF ' Column's border rectangle
        Dim Level1Col As New SizeF ' Column's width in String format
        Dim Level2Col As New SizeF ' Column's width in String format
        Dim AttemptsCol As New SizeF ' Column's width in String format
        Dim AverageCol As New SizeF ' Column's width in String format

        Dim tableHead As RectangleF 'Table head area
        Dim texterRect As RectangleF 'Area using for print next string field
        Dim printArea As New RectangleF ' Area for printing


        Dim xPos As Single ' -= Local variable. Current x - position for printing erea.
        Dim xCol As Single ' Current x - position of the table heading column

        xPos = e.MarginBounds.Left
        Dim xPosRight As Single = (e.MarginBounds.Right)
        Dim yPosTop As Single = e.MarginBounds.Top
        Dim yPosBottom As Single = e.MarginBounds.Bottom
        Dim TableWidth As Single = e.MarginBounds.Width
        Dim TableHeight As Single = e.MarginBounds.Height

        TNoCol.Width = 40 ' Set column width
        Level1Col.Width = 50 ' Set column width
        Level2Col.Width = 50 ' Set column width
        AttemptsCol.Width = 40 ' Set column width
        AverageCol.Width = 40 ' Set column width
        ' The topic column takes the margin width less 200. For example, a margin width of 650
        ' gives a topic column of 450.
        textCol.Width = TableWidth - colPadding ' Set column width

        Dim TableHeadFont As New Font("Arial", 10, FontStyle.Bold)
        Dim headerfont As New Font("Arial", 8, FontStyle.Regular)
        Dim headerfontbold As New Font("Arial", 8, FontStyle.Bold)
#End Region

#Region "START PRINTING"

        ' Prepare string formating
        Dim strFormatTitle As StringFormat = StringFormat.GenericTypographic ' Define text format
        ' strFormat and strFormat3 get their alignment, flags and trimming only inside the
        ' first-page block. On later pages the rows and repeated heading use the
        ' GenericTypographic defaults.
        Dim strFormat As StringFormat = StringFormat.GenericTypographic ' Define text format
        Dim strFormat3 As StringFormat = StringFormat.GenericTypographic ' Define text format

        ' Every page starts at the top margin. The first page then moves down through the details
        ' block, and later pages move down through the repeated heading.
        yPos = yPosTop

        Dim strFormat2 As StringFormat = StringFormat.GenericDefault ' Define text format

        'Print page number on every page at the bottom.
        Dim pageHeadSize As Drawing.SizeF
        Dim rowSize As Drawing.SizeF

        strFormat2.LineAlignment = StringAlignment.Center
        strFormat2.Alignment = StringAlignment.Center
        strFormat2.FormatFlags = StringFormatFlags.NoClip
        strFormat2.Trimming = StringTrimming.None
        'Page number on bottom
        Dim rectPageNo As New RectangleF()

        rectPageNo.X = xPos
        rectPageNo.Y = yPosBottom
        rectPageNo.Width = TableWidth
        ' pageHeadSize has not been measured yet at this point, so the box is only 2 units tall
        ' and sits on the bottom margin line. NoClip in strFormat2 lets the number draw past the
        ' box.
        rectPageNo.Height = pageHeadSize.Height + 2

        ' The page number comes from pagecount, which BeginPrint resets. Without that reset, a
        ' print after a preview would continue the preview's numbering.
        pagecount += 1
        e.Graphics.DrawString(CType(pagecount, String), headerfont, Brushes.Black, rectPageNo, strFormat2)


        Dim pageHead As String

        If printonce1 = 0 Then

            strFormatTitle.LineAlignment = StringAlignment.Center
            strFormatTitle.Alignment = StringAlignment.Center
            strFormatTitle.FormatFlags = StringFormatFlags.LineLimit
            strFormatTitle.Trimming = StringTrimming.None

            pageHead = frmMainMenu.Text & " Overall Report"
            pageHeadSize = e.Graphics.MeasureString(pageHead, TableHeadFont, _
                             New SizeF(TableWidth, TableHeight), strFormatTitle)

            printArea.X = xPos
            printArea.Y = yPos
            printArea.Width = TableWidth
            printArea.Height = pageHeadSize.Height

            e.Graphics.DrawString(pageHead, TableHeadFont, Brushes.Black, printArea, strFormatTitle)

            ' Table heading format
            strFormat3.LineAlignment = StringAlignment.Center
            strFormat3.Alignment = StringAlignment.Near
            strFormat3.FormatFlags = StringFormatFlags.LineLimit
            strFormat3.Trimming = StringTrimming.Word

            ' Print current date and time
            'Label name (Date)
            strFormat.LineAlignment = StringAlignment.Near
            strFormat.Alignment = StringAlignment.Near
            strFormat.FormatFlags = StringFormatFlags.LineLimit
            strFormat.Trimming = StringTrimming.Word

            pageHead = "Date"
            pageHeadSize = e.Graphics.MeasureString(pageHead, headerfont, _
                            New SizeF(TableWidth, TableHeight), strFormat)
            'Continue with data
            rowSize.Width = 60
            'Prepare print area
            rowSize.Height = pageHeadSize.Height + 2
            ' Prepare table header area
            yPos += rowSize.Height * 2
            'Print name
            printArea.X = xPos
            printArea.Y = yPos
            printArea.Width = rowSize.Width 'print by pahead field width
            printArea.Height = rowSize.Height 'print single row
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)
            'Continue with data
            pageHead = ": " & FormatDateTime(Date.Now, DateFormat.ShortDate)
            printArea.X = xPos + 60
            printArea.Width = TableWidth - rowSize.Width 'change print area to data width.
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)

            ' Print current Name
            'Label name (Name)
            pageHead = "Name"
            ' Prepare table header area
            yPos += rowSize.Height
            'Print name
            printArea.X = xPos
            printArea.Y = yPos
            printArea.Width = rowSize.Width 'print by pahead field width
            printArea.Height = rowSize.Height 'print single row
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)
            'Continue with data
            pageHead = ": " & frmMainMenu.lblUser.Text
            printArea.X = xPos + 60
            printArea.Width = TableWidth - rowSize.Width 'change print area to data width.
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)

            ' Print current ID
            'Label name (ID)
            pageHead = "Matric ID"
            ' Prepare table header area
            yPos += rowSize.Height
            'Print name
            printArea.X = xPos
            printArea.Y = yPos
            printArea.Width = rowSize.Width 'print by pahead field width
            printArea.Height = rowSize.Height 'print single row
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)
            'Continue with data
            pageHead = ": " & frmMainMenu.lblID.Text
            printArea.X = xPos + 60
            printArea.Width = TableWidth - rowSize.Width 'change print area to data width.
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)

            ' Print current Institution
            'Label name (Institution)
            pageHead = "Institution"
            ' Prepare table header area
            yPos += rowSize.Height
            'Print name
            printArea.X = xPos
            printArea.Y = yPos
            printArea.Width = rowSize.Width 'print by pahead field width
            printArea.Height = rowSize.Height 'print single row
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)
            'Continue with data
            pageHead = ": " & frmInfo.txtInstitution.Text
            printArea.X = xPos + 60
            printArea.Width = TableWidth - rowSize.Width 'change print area to data width.
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)

            ' Print current Subject Name
            'Label name (Subject Name)
            pageHead = "Subject"
            ' Prepare table header area
            yPos += rowSize.Height
            'Print name
            printArea.X = xPos
            printArea.Y = yPos
            printArea.Width = rowSize.Width 'print by pahead field width
            printArea.Height = rowSize.Height 'print single row
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)
            'Continue with data
            pageHead = ": " & Me.cboSubject.Text
            printArea.X = xPos + 60
            printArea.Width = TableWidth - rowSize.Width 'change print area to data width.
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)

            'Label name (Instructor)
            pageHead = "Instructor"
            ' Prepare table header area
            yPos += rowSize.Height
            'Print name
            printArea.X = xPos
            printArea.Y = yPos
            printArea.Width = rowSize.Width 'print by pahead field width
            printArea.Height = rowSize.Height 'print single row
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)
            'Continue with data
            pageHead = ": " & Me.GetInstructor(Me.cboSubject.Text)
            printArea.X = xPos + 60
            printArea.Width = TableWidth - rowSize.Width 'change print area to data width.
            e.Graphics.DrawString(pageHead, headerfont, Brushes.Black, printArea, strFormat)

            ' The row height is taken again from the "Date" measurement, because pageHeadSize was
            ' last set there.
            rowSize.Height = pageHeadSize.Height + 2
            ' Prepare table header area
            yPos += rowSize.Height * 2


            'Prepare tabular headings and data area
            tableHead.Y = yPos
            tableHead.Height = rowSize.Height

            texterRect.Y = tableHead.Y + 1

            ' ROW ONE (Row number)
            ' =============
            xCol = xPos
            tableHeadRect = tableHead
            tableHeadRect.X = xCol + topicPadding
            tableHeadRect.Width = xCol
            pageHead = "No."
            texterRect.X = tableHeadRect.X
            texterRect.Width = tableHeadRect.Width
            texterRect.Height = tableHeadRect.Height
            ' Print text in th texterRect area with stringFormat
            e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
            'Border
            e.Graphics.DrawRectangle _
            (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, TNoCol.Width, tableHeadRect.Height)


            ' ROW TWO (Topic area)
            ' ===================
            xCol += TNoCol.Width
            tableHeadRect.X = xCol + topicPadding
            tableHeadRect.Width = textCol.Width
            pageHead = "Topic"
            texterRect.X = tableHeadRect.X
            texterRect.Width = tableHeadRect.Width
            texterRect.Height = tableHeadRect.Height
            e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
            'Border
            e.Graphics.DrawRectangle _
            (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, textCol.Width, tableHeadRect.Height)


            ' COLUMN THREE (Level1 area)
            ' ===================
            xCol += textCol.Width
            tableHeadRect.X = xCol + topicPadding
            tableHeadRect.Width = Level1Col.Width
            pageHead = "Lev. 1"
            texterRect.X = tableHeadRect.X
            texterRect.Width = tableHeadRect.Width
            texterRect.Height = tableHeadRect.Height
            e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
            'Border
            e.Graphics.DrawRectangle _
            (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, Level1Col.Width, tableHeadRect.Height)

            ' COLUMN FOUR (Level2 area)
            ' ===================
            xCol += Level1Col.Width
            tableHeadRect.X = xCol + topicPadding
            tableHeadRect.Width = Level2Col.Width
            pageHead = "Lev. 2"
            texterRect.X = tableHeadRect.X
            texterRect.Width = tableHeadRect.Width
            texterRect.Height = tableHeadRect.Height
            e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
            'Border
            e.Graphics.DrawRectangle _
            (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, Level2Col.Width, tableHeadRect.Height)


            ' COLUMN FIVE (Attempts area)
            ' ===================
            xCol += Level2Col.Width
            tableHeadRect.X = xCol + topicPadding
            tableHeadRect.Width = AttemptsCol.Width
            pageHead = "Att."
            texterRect.X = tableHeadRect.X
            texterRect.Width = tableHeadRect.Width
            texterRect.Height = tableHeadRect.Height
            e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
            'Border
            e.Graphics.DrawRectangle _
            (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, AttemptsCol.Width, tableHeadRect.Height)


            ' COLUMN SIX (Average area)
            ' ===================
            xCol += AttemptsCol.Width
            tableHeadRect.X = xCol + topicPadding
            tableHeadRect.Width = AverageCol.Width
            pageHead = "Avg."
            texterRect.X = tableHeadRect.X
            texterRect.Width = tableHeadRect.Width
            texterRect.Height = tableHeadRect.Height
            e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
            'Border
            e.Graphics.DrawRectangle _
            (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, AverageCol.Width, tableHeadRect.Height)

            ' JUMP TO (Next row down)
            ' =============
            yPos += rowSize.Height
            ' Setting printonce2 here stops the question section from drawing the heading a second
            ' time on the first page.
            printonce1 += 1
            printonce2 = 1
        End If

#Region "PRINT SOME IMPORTANT FIELD"

        'Retrieve topic table from Database
        Dim cn As System.Data.OleDb.OleDbConnection = GetConnection()
        Dim ds As New DataSet
        Dim da As System.Data.OleDb.OleDbDataAdapter

        Dim tableNameT = "Topic"

        ' Lookup repective subject key ID as referenced in topic table.
        Dim intID = GetSubjectID(cboSubject.Text)

        Dim selectTSQL = "SELECT * FROM " & tableNameT & " WHERE SubjectID = " _
                            & CType(intID, String) & " ORDER BY TNo"

        ' Only proceed if table is updated and not printonce
        Try

            ' The topic rows are read once per print job. Later pages reuse dtTopic and
            ' iLoadQuestionEnd, which keeps row order and numbering stable across pages.
            If printonce3 = 0 Then
                da = New System.Data.OleDb.OleDbDataAdapter(selectTSQL, cn)

                da.Fill(ds, tableNameT)

                dtTopic = ds.Tables(0)

                ' The row count drives both the row loop and the score denominator. If loading
                ' fails, it stays 0 and the "No questions" message is shown instead.
                iLoadQuestionEnd = dtTopic.Rows.Count

                printonce3 = 1

            End If

        Catch ex As Exception
            ' do nothing if exception is found
        End Try

#Region "Question section"

        Try

            If iLoadQuestionEnd <> 0 Then ' Proceed only list is not empty.

                ' printonce2 is still 0 only on pages after an overflow, because the first-page
                ' block sets it to 1. So the heading is drawn again only where rows continue.
                If printonce2 = 0 Then
                    ' Table heading on a following page
                    ' =======================
                    'Prepare next page header
                    pageHeadSize = e.Graphics.MeasureString("Font", headerfont, _
                                             New SizeF(TableWidth, TableHeight), strFormat)

                    ' Row height is the measured height of one line of headerfont plus 2, the same
                    ' as the first-page heading height.
                    rowSize.Height = pageHeadSize.Height + 2
                    ' Prepare table header area
                    yPos = yPosTop 'Return back from carret+table height
                    'Prepare tabular headings and data area
                    tableHead.Y = yPos
                    tableHead.Height = rowSize.Height

                    texterRect.Y = tableHead.Y + 1

                    ' ROW ONE (Row number)
                    ' =============
                    xCol = xPos
                    tableHeadRect = tableHead
                    tableHeadRect.X = xCol + topicPadding
                    tableHeadRect.Width = xCol
                    pageHead = "No."
                    texterRect.X = tableHeadRect.X
                    texterRect.Width = tableHeadRect.Width
                    texterRect.Height = tableHeadRect.Height
                    ' Print text in th texterRect area with stringFormat
                    e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
                    'Border
                    e.Graphics.DrawRectangle _
                    (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, TNoCol.Width, tableHeadRect.Height)


                    ' ROW TWO (Topic area)
                    ' ===================
                    xCol += TNoCol.Width
                    tableHeadRect.X = xCol + topicPadding
                    tableHeadRect.Width = textCol.Width
                    pageHead = "Topic"
                    texterRect.X = tableHeadRect.X
                    texterRect.Width = tableHeadRect.Width
                    texterRect.Height = tableHeadRect.Height
                    e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
                    'Border
                    e.Graphics.DrawRectangle _
                    (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, textCol.Width, tableHeadRect.Height)


                    ' COLUMN THREE (Level1 area)
                    ' ===================
                    xCol += textCol.Width
                    tableHeadRect.X = xCol + topicPadding
                    tableHeadRect.Width = Level1Col.Width
                    pageHead = "Lev. 1"
                    texterRect.X = tableHeadRect.X
                    texterRect.Width = tableHeadRect.Width
                    texterRect.Height = tableHeadRect.Height
                    e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
                    'Border
                    e.Graphics.DrawRectangle _
                    (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, Level1Col.Width, tableHeadRect.Height)

                    ' COLUMN FOUR (Level2 area)
                    ' ===================
                    xCol += Level1Col.Width
                    tableHeadRect.X = xCol + topicPadding
                    tableHeadRect.Width = Level2Col.Width
                    pageHead = "Lev. 2"
                    texterRect.X = tableHeadRect.X
                    texterRect.Width = tableHeadRect.Width
                    texterRect.Height = tableHeadRect.Height
                    e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
                    'Border
                    e.Graphics.DrawRectangle _
                    (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, Level2Col.Width, tableHeadRect.Height)


                    ' COLUMN FIVE (Attempts area)
                    ' ===================
                    xCol += Level2Col.Width
                    tableHeadRect.X = xCol + topicPadding
                    tableHeadRect.Width = AttemptsCol.Width
                    pageHead = "Att."
                    texterRect.X = tableHeadRect.X
                    texterRect.Width = tableHeadRect.Width
                    texterRect.Height = tableHeadRect.Height
                    e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
                    'Border
                    e.Graphics.DrawRectangle _
                    (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, AttemptsCol.Width, tableHeadRect.Height)


                    ' COLUMN SIX (Average area)
                    ' ===================
                    xCol += AttemptsCol.Width
                    tableHeadRect.X = xCol + topicPadding
                    tableHeadRect.Width = AverageCol.Width
                    pageHead = "Avg."
                    texterRect.X = tableHeadRect.X
                    texterRect.Width = tableHeadRect.Width
                    texterRect.Height = tableHeadRect.Height
                    e.Graphics.DrawString(pageHead, headerfontbold, Brushes.Black, texterRect, strFormat3)
                    'Border
                    e.Graphics.DrawRectangle _
                    (New Pen(Color.Black, 1I), tableHeadRect.X - topicPadding, tableHeadRect.Y, AverageCol.Width, tableHeadRect.Height)

                    ' JUMP TO (Next row down)
                    ' =============
                    yPos += rowSize.Height
                    printonce2 = 1
                End If

                'T/H styling done

                While iLoadQuestion < iLoadQuestionEnd

                    ' VIEWING EACH QUESTION, TOPIC and FONT (per row)
                    ' ===================================
                    ' = Left aligned (default)
                    ' = Line Trim (line move)

                    ' COLUMN TWO (Topic area measurement)
                    ' ======================
                    Dim sTopic As String
                    Dim qs As SizeF

                    ' The topic text is inset 5 from the column's left border and narrowed by 10,
                    ' so wrapped text stays inside the border on both sides.
                    texterRect.Width = textCol.Width - 10
                    texterRect.X = xPos + TNoCol.Width + 5
                    ' Topic columns are read by position from SELECT *: 1 topic text, 3 attempts,
                    ' 9 average, 10 and 11 the level values, 12 the number shown. Reordering the
                    ' table's columns changes what is printed.
                    sTopic = dtTopic.Rows(iLoadQuestion)(1)

                    'Topic area reserved to print data
                    qs = e.Graphics.MeasureString _
                        (sTopic, headerfont, New SizeF(texterRect.Width, TableHeight), strFormat)
                    pageHeadSize.Height = qs.Height
                    texterRect.Height = pageHeadSize.Height + 2

                    printArea.X = xPos + TNoCol.Width
                    printArea.Y = yPos
                    texterRect.Y = printArea.Y + 2

                    'Topic area reserved for border   
                    printArea.Width = textCol.Width
                    ' The row is 2 taller for the text offset and 3 more so the border encloses
                    ' the wrapped text. For example, a topic measuring 13 gives a text box of 15
                    ' and a row of 18.
                    printArea.Height = texterRect.Height + 3 'Fix the height to avoid overlay

                    ' CHECK IF ADEQUATE SPACE HAS BEEN ALLOCATED
                    ' ==========================================
                    If printArea.Bottom + 5.0! > yPosBottom Then
                        ' The row would cross the bottom margin. iLoadQuestion stays on this row
                        ' so the next page starts with it, and clearing printonce2 makes that page
                        ' draw the table heading again at the top.
                        pagebalance += 1
                        printonce2 = 0

                        Exit While
                    End If

                    ' Print string with wordwrap
                    e.Graphics.DrawString(sTopic, headerfont, Brushes.Black, texterRect, strFormat)
                    ' Border
                    e.Graphics.DrawRectangle _
                        (New Pen(Color.Black, 1I), printArea.X, printArea.Y, printArea.Width, printArea.Height)

                    ' COLUMN ONE (Number area)
                    ' ======================
                    Dim sTNo As String

                    texterRect.Width = TNoCol.Width - 10
                    texterRect.X = xPos + 5
                    printArea.X = xPos
                    printArea.Y = yPos
                    printArea.Width = TNoCol.Width
                    ' Print string with wordwrap
                    sTNo = CType(dtTopic.Rows(iLoadQuestion)(12), String)
                    e.Graphics.DrawString(sTNo, headerfont, Brushes.Black, texterRect, strFormat)
                    e.Graphics.DrawRectangle _
                     (New Pen(Color.Black, 1I), printArea.X, printArea.Y, printArea.Width, printArea.Height)

                    ' COLUMN THREE (Level1 area)
                    ' ======================
                    Dim sLevel1 As String

                    ' TotalLevel1 holds only the current row's value for printing. It is assigned,
                    ' not summed.
                    TotalLevel1 = dtTopic.Rows(iLoadQuestion)(10)

                    texterRect.Width = Level1Col.Width - 10
                    texterRect.X = xPos + TNoCol.Width + textCol.Width + 5
                    printArea.X = xPos + TNoCol.Width + textCol.Width
                    printArea.Y = yPos
                    printArea.Width = Level1Col.Width
                    ' Print string with wordwrap
                    sLevel1 = CType(TotalLevel1, String)
                    e.Graphics.DrawString(sLevel1, headerfont, Brushes.Black, texterRect, strFormat)
                    ' Border
                    e.Graphics.DrawRectangle _
                     (New Pen(Color.Black, 1I), printArea.X, printArea.Y, printArea.Width, printArea.Height)

                    ' COLUMN FOUR (Level2 area)
                    ' ======================
                    Dim sLevel2 As String

                    TotalLevel2 = dtTopic.Rows(iLoadQuestion)(11)

                    texterRect.Width = Level2Col.Width - 10
                    texterRect.X = xPos + TNoCol.Width + textCol.Width + Level1Col.Width + 5
                    printArea.X = xPos + TNoCol.Width + textCol.Width + Level1Col.Width
                    printArea.Y = yPos
                    printArea.Width = Level2Col.Width
                    ' Print string with wordwrap
                    sLevel2 = CType(TotalLevel2, String)
                    e.Graphics.DrawString(sLevel2, headerfont, Brushes.Black, texterRect, strFormat)
                    ' Border
                    e.Graphics.DrawRectangle _
                     (New Pen(Color.Black, 1I), printArea.X, printArea.Y, printArea.Width, printArea.Height)

                    ' COLUMN FIVE (Attempt area)
                    ' ======================
                    Dim sAttempts As String

                    TotalAttempts = dtTopic.Rows(iLoadQuestion)(3)

                    texterRect.Width = AttemptsCol.Width - 10
                    texterRect.X = xPos + TNoCol.Width + textCol.Width + Level1Col.Width + Level2Col.Width + 5
                    printArea.X = xPos + TNoCol.Width + textCol.Width + Level1Col.Width + Level2Col.Width
                    printArea.Y = yPos
                    printArea.Width = AttemptsCol.Width
                    ' Print string with wordwrap
                    sAttempts = CType(TotalAttempts, String)
                    e.Graphics.DrawString(sAttempts, headerfont, Brushes.Black, texterRect, strFormat)
                    e.Graphics.DrawRectangle _
                     (New Pen(Color.Black, 1I), printArea.X, printArea.Y, printArea.Width, printArea.Height)

                    ' COLUMN SIX (Average area)
                    ' ======================
                    Dim sAverage As String

                    ' TotalAverage is a field and is reset only in BeginPrint, so it accumulates
                    ' over every row on every page of the job. The score needs that total.
                    TotalAverage += dtTopic.Rows(iLoadQuestion)(9)

                    texterRect.Width = AverageCol.Width - 10
                    texterRect.X = xPos + TNoCol.Width + textCol.Width + Level1Col.Width + Level2Col.Width + AttemptsCol.Width + 5
                    printArea.X = xPos + TNoCol.Width + textCol.Width + Level1Col.Width + Level2Col.Width + AttemptsCol.Width
                    printArea.Y = yPos
                    printArea.Width = AverageCol.Width
                    ' Print string with wordwrap
                    sAverage = CType(dtTopic.Rows(iLoadQuestion)(9), String)
                    e.Graphics.DrawString(sAverage, headerfont, Brushes.Black, texterRect, strFormat)
                    e.Graphics.DrawRectangle _
                     (New Pen(Color.Black, 1I), printArea.X, printArea.Y, printArea.Width, printArea.Height)


                    ' JUMP TO (Next row down)
                    ' =============
                    yPos += printArea.Height
                    ' The row counter advances only after the whole row is drawn, so an overflow
                    ' never skips or repeats a row.
                    iLoadQuestion += 1
                End While

                ' Rows are all done only when the loop ran out rather than breaking on overflow.
                If iLoadQuestion = iLoadQuestionEnd Then
                    printonce4 = 1
                End If

                ' The score is the sum of the topic averages over ten times the topic count. For
                ' example, averages 7, 8 and 9 over three topics give 24 / 30 * 100 = 80. In VB
                ' "/" divides as floating point, so the integer operands are not truncated; the
                ' percent printed is rounded to a whole number, away from zero.
                If printonce4 = 1 Then
                    texterRect.Width = 200
                    texterRect.X = xPos + 5
                    texterRect.Height = 50
                    printArea.X = xPos

                    yPos += 10
                    printArea.Y = yPos
                    texterRect.Y = printArea.Y + 2
                    printArea.Width = 210
                    printArea.Height = 60 'Fix the height to avoid overlay

                    ' CHECK IF ADEQUATE SPACE HAS BEEN ALLOCATED
                    ' ==========================================
                    If printArea.Bottom + 5.0! > yPosBottom Then
                        ' The score and signature need a 60-unit box 10 below the last row. If it
                        ' does not fit, printonce4 is cleared and one more page is requested. On
                        ' that page the row loop does nothing, iLoadQuestion still equals
                        ' iLoadQuestionEnd, and the block is drawn near the top.
                        pagebalance += 1
                        printonce4 = 0

                    Else

                        ' Print string with wordwrap
                        e.Graphics.DrawString("Score: " & CType(Math.Round(((TotalAverage) / (iLoadQuestionEnd * 10)) * 100, MidpointRounding.AwayFromZero), String) & "%", New Font("Arial", 16), Brushes.Black, _
                                              texterRect, strFormat)

                        texterRect.Width = 200
                        texterRect.X = xPos + 5
                        texterRect.Height = 50
                        printArea.X = xPos

                        ' The signature box starts 40 below the score line's top, leaving room for
                        ' the 16-point score text.
                        yPos += 40
                        printArea.Y = yPos
                        texterRect.Y = printArea.Y + 2
                        printArea.Width = 210
                        printArea.Height = 60 'Fix the height to avoid overlay


                        ' Print string with wordwrap
                        e.Graphics.DrawString("Sign: ", headerfont, Brushes.Black, texterRect, strFormat)
                        ' Border
                        e.Graphics.DrawRectangle _
                        (New Pen(Color.Black, 1I), printArea.X, printArea.Y, printArea.Width, printArea.Height)
                    End If

                End If

            Else
                ' This message appears from inside PrintPage during preview or printing, and the
                ' page is then finished without a table.
                MessageBox.Show("No questions at the moment. Please add questions.", "Attention!", MessageBoxButtons.OK, _
                                                       MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' do nothing if exception is found
        End Try


#End Region

        cn.Close()
        cn.Dispose()

        ' More pages are requested only when an overflow on this page raised pagebalance.
        ' Decrementing it here brings it back to zero once the next page has taken the overflowed
        ' rows or the score block.
        If pagebalance > 0 Then
            e.HasMorePages = True
            pagebalance -= 1
        Else
            e.HasMorePages = False
        End If

#End Region

#End Region

    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        'we want to see the print preview window maximized. Therefore
        'we need to specify values that are equal to or higher than the 
        'screen's current values.
        PrintPreviewDialog1.Width = Screen.PrimaryScreen.Bounds.Width
        PrintPreviewDialog1.Height = Screen.PrimaryScreen.Bounds.Height
        ' Preview raises BeginPrint and PrintPage in the same way as printing, so both share the
        ' reset and paging logic.
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0

        PrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub UsingQUATELIXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsingQUATELIXToolStripMenuItem.Click

        Dim newForm As New frmHelp
        Dim folderPath As String

        folderPath = Application.ExecutablePath
        folderPath = System.IO.Path.GetDirectoryName(folderPath)
        If folderPath.EndsWith("\bin") Then
            folderPath = folderPath.Substring(0, Len(folderPath) - 4)
        End If ' get location for file path

        ' The help page path depends on the same parent-of-bin rule as the database path.
        newForm.wbrHelp.Navigate(folderPath + "/help/p000.html")

        newForm.ShowDialog()
        newForm.Dispose()

    End Sub

End Class
