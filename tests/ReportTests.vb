Imports System.Drawing.Printing
Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

Public Class ReportTests
    Private Shared previewed As Integer, printer As String

    ''' <summary>
    ''' Answers the dialogs the reports open: the preview (its page count kept), Mono's print
    ''' dialog under Options (its printer kept); any other modal one, such as Mono asking for a file
    ''' to print to, is cancelled, so that a fault fails the test rather than hangs it.
    ''' </summary>
    Private Shared Sub Answer(ByVal d As Form)
        If TypeOf d Is PrintPreviewDialog Then
            Dim control = DirectCast(d, PrintPreviewDialog).PrintPreviewControl
            UI.Pump(300)
            previewed = CType(GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(control), Array).Length
            d.Close()
        ElseIf d.Text = "Print" Then
            printer = d.Controls(0).Controls.OfType(Of ComboBox)().First().Text
            CType(d.AcceptButton, Button).PerformClick()
        ElseIf d.Modal Then
            d.DialogResult = DialogResult.Cancel
        End If
    End Sub

    ''' <summary>Clicks the form's Preview button and gives the number of pages the preview shows.</summary>
    Private Shared Function PreviewedPages(ByVal preview As Button) As Integer
        previewed = 0
        preview.PerformClick()
        Return previewed
    End Function

    ''' <summary>
    ''' Prints through the form's own Print button, to a PostScript file as well as the printer,
    ''' and gives the strings drawn on each page, each run of text between "|".
    ''' </summary>
    Private Shared Function PrintedPages(ByVal dialog As PrintDialog, ByVal print As Button) As List(Of String)
        Dim ps As String = Path.Combine(UI.AppFolder, "report.ps")
        File.Delete(ps)
        dialog.PrinterSettings.PrintToFile = True
        dialog.PrinterSettings.PrintFileName = ps
        print.PerformClick()
        dialog.PrinterSettings.PrintToFile = False ' else Mono's preview asks for a file too
        ' Every page keeps the left margin where the first has it.
        Assert.Single(Regex.Matches(File.ReadAllText(ps), "%%PageBoundingBox: (\d+)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).Distinct())
        ' cairo shows a run of text as [(Str)-28(ing)]TJ or (String)Tj.
        Return File.ReadAllText(ps).Split({"%%Page:"}, StringSplitOptions.None).Skip(1).Select(
            Function(page) "|" & String.Join("|", Regex.Matches(page, "\[((?:\((?:\\.|[^\\)])*\)|[^\]])*)\]\s*TJ|(\((?:\\.|[^\\)])*\))\s*Tj").Cast(Of Match)().Select(
                Function(run) String.Concat(Regex.Matches(run.Groups(1).Value & run.Groups(2).Value, "\(((?:\\.|[^\\)])*)\)").Cast(Of Match)().Select(
                    Function(s) Regex.Replace(s.Groups(1).Value, "\\(.)", "$1"))))) & "|").ToList()
    End Function

    <Fact>
    Public Sub QuestionManagerReportOfATopic()
        UI.Run(Sub()
                   UI.Exec("UPDATE UserT SET UserName = 'Aina Rahman', MatricID = 'B031' WHERE ID = 1")
                   UI.Exec("INSERT INTO Subject (SubjectName, Instructor) VALUES ('Physics', 'Dr Lim')")
                   UI.Exec("INSERT INTO Topic (TopicName, SubjectID, TNo) VALUES ('Forces', 1, 1)")
                   UI.Exec("INSERT INTO QuestionBank (Question, Answer, TopicID, SubjectID, QLevel, Attempted, Duration, Figure, QNo) VALUES " &
                           "('What is a newton?', 'kg m/s2', 1, 1, 1, 3, 2, 'None', 1), ('State Hooke''s law.', 'F = kx', 1, 1, 2, 0, 5, 'x.jpg', 2)")
                   UI.WhenShown(Of Form)(AddressOf Answer)
                   ' Opened as the menu opens it, but modeless, so that a failure ends the test at once.
                   QUATELIX.My.MyProject.Forms.frmMainMenu.Show()
                   Dim f As New QUATELIX.frmQuestionManager
                   f.Show()
                   f.cboSubject.SelectedIndex = 0
                   f.cboTopic.SelectedIndex = 0
                   f.btnPrintOptions.PerformClick()
                   Assert.Equal(New PrinterSettings().PrinterName, printer)
                   Assert.Equal(1, PreviewedPages(f.btnPreview))
                   Dim pages = PrintedPages(f.PrintDialog1, f.btnPrint)
                   Assert.Equal(1, pages.Count)
                   For Each s In {"QUATELIX Institute 2012-1 Question Manager Report", "Aina Rahman", "B031", ": Physics", ": Forces", ": Dr Lim",
                                  "|What is a newton?|1|kg m/s2|1|2| |3|", "|State Hooke's law.|2|F = kx|2|5|2|0|", "|Sign:|"}
                       Assert.Contains(s, pages(0))
                   Next
                   Assert.Empty(UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub OverallReportOfASubject()
        UI.Run(Sub()
                   UI.Exec("INSERT INTO Subject (SubjectName, Instructor) VALUES ('Physics', 'Dr Lim'), ('Chemistry', 'Dr Tan')")
                   UI.Exec("INSERT INTO Topic (TopicName, SubjectID, Attempts, Average, Level1, Level2, TNo) VALUES ('Waves', 1, 1, 8, 2, 0, 2), ('Forces', 1, 4, 7, 3, 1, 1), ('Heat', 1, 2, 5, 1, 0, 3)")
                   UI.WhenShown(Of Form)(AddressOf Answer)
                   QUATELIX.My.MyProject.Forms.frmMainMenu.Show()
                   Dim f As New QUATELIX.frmReportOptions
                   f.Show()
                   Assert.False(f.btnPreview.Enabled)
                   f.cboSubject.SelectedIndex = 1
                   Assert.True(f.btnPrintReport.Enabled)
                   f.btnOptions.PerformClick()
                   Assert.Equal(1, PreviewedPages(f.btnPreview))
                   Dim physics = PrintedPages(f.PrintDialog1, f.btnPrintReport).Single()
                   f.cboSubject.SelectedIndex = 0
                   Dim chemistry = PrintedPages(f.PrintDialog1, f.btnPrintReport).Single()
                   For Each s In {"QUATELIX Institute 2012-1 Overall Report", ": Physics", ": Dr Lim", "|No.|Topic|Lev. 1|Lev. 2|Att.|Avg.|",
                                  "|Forces|1|3|1|4|7|Waves|2|2|0|1|8|Heat|3|1|0|2|5|", "|Score: 67%|Sign:|"}
                       Assert.Contains(s, physics)
                   Next
                   Assert.Contains(": Chemistry", chemistry)
                   Assert.DoesNotContain("Score", chemistry)
                   Assert.Equal({"No questions at the moment. Please add questions."}, UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub RowsThatOverflowGoOnWithTheHeadingAndTheClosingBlockToo()
        UI.Run(Sub()
                   UI.Exec("INSERT INTO Subject (SubjectName, Instructor) VALUES ('Physics', 'Dr Lim')")
                   UI.Exec("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 70) " &
                           "INSERT INTO Topic (TopicName, SubjectID, Average, TNo) SELECT 'T' || i, 1, 5, i FROM n")
                   UI.Exec("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 70) " &
                           "INSERT INTO QuestionBank (Question, Answer, TopicID, SubjectID, Figure, QNo) SELECT 'Q' || i, 'A', 1, 1, 'None', i FROM n")
                   UI.WhenShown(Of Form)(AddressOf Answer)
                   Dim qm As New QUATELIX.frmQuestionManager, overall As New QUATELIX.frmReportOptions
                   qm.Show() : overall.Show()
                   qm.cboSubject.SelectedIndex = 0 : qm.cboTopic.SelectedIndex = 0 : overall.cboSubject.SelectedIndex = 0
                   For Each report In {New With {.Dialog = qm.PrintDialog1, .Print = qm.btnPrint, .Preview = qm.btnPreview, .Row = "Q", .Cut = "DELETE FROM QuestionBank WHERE QNo > ",
                                                 .Heading = "|2|No.|Question|Answer|Level|Dura.|Fig.|Att.|Q", .Last = "|2|Sign:|"},
                                       New With {.Dialog = overall.PrintDialog1, .Print = overall.btnPrintReport, .Preview = overall.btnPreview, .Row = "T", .Cut = "DELETE FROM Topic WHERE TNo > ",
                                                 .Heading = "|2|No.|Topic|Lev. 1|Lev. 2|Att.|Avg.|T", .Last = "|2|Score: 50%|Sign:|"}}
                       Dim pages = PrintedPages(report.Dialog, report.Print)
                       Dim rows = pages.Select(Function(p) Regex.Matches(p, "\|" & report.Row & "(\d+)\|").Cast(Of Match)().Select(Function(m) CInt(m.Groups(1).Value)).ToList()).ToList()
                       ' Every row once, in order, the second page opening with the heading again.
                       Assert.Equal(Enumerable.Range(1, 70), rows.SelectMany(Function(r) r))
                       Assert.Equal(2, pages.Count)
                       Assert.StartsWith(report.Heading, pages(1))
                       Assert.Equal(2, PreviewedPages(report.Preview))
                       ' Exactly a page of rows: the closing block goes on alone to the next page (and it
                       ' prints after a preview, which under Mono leaves its own controller behind).
                       UI.Exec(report.Cut & rows(0).Count)
                       pages = PrintedPages(report.Dialog, report.Print)
                       Assert.Equal(2, pages.Count)
                       Assert.Equal(report.Last, pages(1))
                   Next
                   Assert.Empty(UI.Messages)
               End Sub)
    End Sub
End Class
