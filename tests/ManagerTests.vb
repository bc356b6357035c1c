Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>Subject, Topic and Question Managers (jobs 9 to 16 and 18), then the rules they rest on.</summary>
Public Class ManagerTests
    ''' <summary>Physics (Kinematics 1, Forces 2, Energy 3) and Chemistry (Acids 1); Forces holds
    ''' questions 1 to 3 (levels 1, 2, 1), Acids question 4.</summary>
    Private Shared Sub Seed()
        ' Topic IDs do not follow topic numbers: Forces has TopicID 1 but TNo 2. Lists that follow
        ' TNo therefore read Kinematics, Forces, Energy, which is what the later grid rows and
        ' combo items expect. Every seeded question has Figure 'None'. The seed never sets the
        ' Level1 and Level2 counts, so tests that read them see what the application writes, or
        ' the columns' starting value.
        UI.Exec("INSERT INTO Subject VALUES (1, 'Physics', 'Dr Lim'), (2, 'Chemistry', 'Dr Tan');" &
                "INSERT INTO Topic (TopicID, TopicName, SubjectID, TNo) VALUES (1, 'Forces', 1, 2), (2, 'Kinematics', 1, 1), (3, 'Energy', 1, 3), (4, 'Acids', 2, 1);" &
                "INSERT INTO QuestionBank (QBankID, Question, Answer, TopicID, SubjectID, QLevel, Duration, Figure, QNo) VALUES " &
                "(1, 'Unit of force?', 'Newton', 1, 1, 1, 2, 'None', 1), (2, 'F = ?', 'ma', 1, 1, 2, 3, 'None', 2)," &
                "(3, 'Friction opposes?', 'Motion', 1, 1, 1, 1, 'None', 3), (4, 'pH of water?', '7', 4, 2, 1, 1, 'None', 1)")
    End Sub

    ''' <summary>The Question Manager as the main menu opens it, with a subject and topic picked.</summary>
    Private Shared Function OpenQM(Optional subject As String = Nothing, Optional topic As String = Nothing) As frmQuestionManager
        ' The form is shown before anything is picked, as it is when opened from the menu.
        Dim qm As New frmQuestionManager
        qm.Show()
        ' Subject is set before topic, because the topic combo only offers the picked subject's
        ' topics: the third test sees it filled with Kinematics, Forces and Energy once Physics is
        ' picked.
        If subject IsNot Nothing Then qm.cboSubject.SelectedItem = subject
        If topic IsNot Nothing Then qm.cboTopic.SelectedItem = topic
        Return qm
    End Function

    ''' <summary>Clicks a button that opens a modal form of type T, acts on that form, closes it.</summary>
    Private Shared Sub InDialog(Of T As Form)(button As Button, act As Action(Of T))
        ' The handler is registered before the click because a modal ShowDialog does not return
        ' until its form closes. Closing the form inside the handler is what lets PerformClick
        ' below return to the test.
        UI.WhenShown(Of T)(Sub(f)
                               act(f)
                               f.Close()
                           End Sub)
        button.PerformClick()
    End Sub

    ''' <summary>Answers the next OpenFileDialog with a file. Under Mono the dialog is a modal form
    ''' of the non-public type CommonDialog+DialogForm, so it is matched by name; its file box and
    ''' Open button are private fields of the FileDialog.</summary>
    Private Shared Sub ChooseFile(file As String)
        UI.WhenShown(Of Form)(Sub(f)
                                  ' Type.Name of a nested type is only its own name, so
                                  ' "DialogForm" matches without the CommonDialog prefix; any
                                  ' other form shown is left alone.
                                  If f.GetType().Name <> "DialogForm" Then Return
                                  Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                                  ' The dialog form's private "owner" field holds the FileDialog,
                                  ' whose own private fields hold the file box and the Open
                                  ' button.
                                  Dim fd = f.GetType().GetField("owner", flags).GetValue(f)
                                  CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(fd), ComboBox).Text = file
                                  CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(fd), Button).PerformClick()
                              End Sub)
    End Sub

    ''' <summary>
    ''' Writes a blank 40 x 30 JPEG at the path and returns that path, so a call can stand in place
    ''' of the file name.
    ''' </summary>
    Private Shared Function Jpeg(file As String) As String
        ' GetFullPath is taken first because GetDirectoryName of a bare name such as "x.jpg" is an
        ' empty string, and CreateDirectory throws on that. Relative paths such as "image/2.jpg"
        ' resolve against the current directory, as the application's copies do.
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(file)))
        Using b As New Bitmap(40, 30)
            b.Save(file, Imaging.ImageFormat.Jpeg)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Returns the first column of each row as text, in the query's row order. That is why the
    ''' assertions that compare order use ORDER BY.
    ''' </summary>
    Private Shared Function Column(sql As String) As String()
        Return UI.Rows(sql).Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub SubjectManagerAddsEditsAndDeletesASubject()
        UI.Run(Sub()
                   ' Only Physics exists, so the grid holds one row until Chemistry is added.
                   UI.Exec("INSERT INTO Subject VALUES (1, 'Physics', 'Dr Lim')")
                   Dim qm = OpenQM(), caption As String = ""
                   InDialog(Of frmSubjectManager)(qm.btnEditSubject,
                       Sub(f)
                           f.btnAdd.PerformClick()
                           f.txtSubject.Text = "Chemistry" : f.txtInstructor.Text = "Dr Tan"
                           f.btnSave.PerformClick()
                           ' DataGridCell takes (row, column). The grid lists subjects by name, so
                           ' Chemistry is row 0 and Physics row 1.
                           f.dgdSubject.CurrentCell = New DataGridCell(1, 1)   ' Physics, after Chemistry
                           f.btnEdit.PerformClick()
                           f.txtInstructor.Text = "Prof Lim"
                           f.btnSave.PerformClick()
                           f.dgdSubject.CurrentCell = New DataGridCell(0, 1)
                           ' A queued Yes answers the "Delete selected subject?" box raised by
                           ' Delete. Without it the expected "Subject deleted." message would not
                           ' follow.
                           UI.Answers.Enqueue(DialogResult.Yes)
                           f.btnDelete.PerformClick()
                           ' The caption is read inside the handler because InDialog closes the
                           ' form right after.
                           caption = f.dgdSubject.CaptionText
                       End Sub)
                   Assert.Equal({"New Subject added.", "Selected Subject edited.", "Delete selected subject?", "Subject deleted."}, UI.Messages)
                   Assert.Equal("Total Subjects : 1", caption)
                   ' Physics keeps its edited instructor, and Chemistry is the row that was
                   ' deleted.
                   Assert.Equal({"Physics Prof Lim"}, Column("SELECT SubjectName || ' ' || Instructor FROM Subject"))
                   ' The Question Manager's subject list is expected to be reloaded once the
                   ' Subject Manager closes, with no stale Chemistry.
                   Assert.Equal({"Physics"}, qm.cboSubject.Items.Cast(Of String)())
               End Sub)
    End Sub

    <Fact>
    Public Sub TopicManagerAddsLastRenumbersOnEditAndClosesUpOnDelete()
        UI.Run(Sub()
                   Seed()
                   Dim qm = OpenQM("Physics")
                   InDialog(Of frmTopicManager)(qm.btnEditTopic,
                       Sub(f)
                           ' Physics has three topics, so Waves is expected to be stored as number
                           ' 4, last.
                           f.btnAdd.PerformClick()
                           f.txtTopic.Text = "Waves"
                           f.btnSave.PerformClick()
                           f.dgdTopic.CurrentCell = New DataGridCell(3, 1)   ' Waves, No 4
                           f.btnEdit.PerformClick()
                           ' Moving Waves from 4 to 1 pushes the topics in between down one:
                           ' Kinematics 1 to 2, Forces 2 to 3, Energy 3 to 4.
                           f.txtNo.Text = "1"
                           f.btnSave.PerformClick()
                           ' Row 2 in number order is now Forces. Deleting it should close the
                           ' gap, taking Energy from 4 to 3.
                           f.dgdTopic.CurrentCell = New DataGridCell(2, 1)   ' Forces, now No 3
                           UI.Answers.Enqueue(DialogResult.Yes)
                           f.btnDelete.PerformClick()
                           Assert.Equal("Total Topics : 3", f.dgdTopic.CaptionText)
                       End Sub)
                   Assert.Equal({"New Topic added.", "Selected Topic edited.", "Delete selected topic?", "Topic deleted."}, UI.Messages)
                   Assert.Equal({"1 Waves", "2 Kinematics", "3 Energy"}, Column("SELECT TNo || ' ' || TopicName FROM Topic WHERE SubjectID = 1 ORDER BY TNo"))
                   ' A subject name typed over the handed-over one names no subject: Save stores nothing.
                   InDialog(Of frmTopicManager)(OpenQM("Physics").btnEditTopic,
                       Sub(f)
                           ' "Physic" is typed over the subject the Question Manager handed in. No
                           ' subject has that name, so the Optics Save below must store nothing.
                           f.cboSubject.Text = "Physic"
                           f.btnAdd.PerformClick()
                           f.txtTopic.Text = "Optics"
                           f.btnSave.PerformClick()
                       End Sub)
                   Assert.Single(UI.Messages, "New Topic added.")
                   ' Four rows means the three Physics topics left above plus Acids, so Optics was
                   ' not inserted.
                   Assert.Equal(4, UI.Rows("SELECT * FROM Topic").Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub QuestionManagerShowsTheQuestionsOfThePickedTopic()
        UI.Run(Sub()
                   Seed()
                   Dim qm = OpenQM()
                   ' Text typed into the topic box with no subject picked does not count as a
                   ' topic, so Add below only raises the "Please select a topic" prompt.
                   qm.cboTopic.Text = "Forces"   ' a topic typed before any subject is wiped
                   qm.btnAdd.PerformClick()
                   Assert.Equal({"Please select a topic"}, UI.Messages)
                   qm.cboSubject.SelectedItem = "Physics"
                   ' The topics come in TNo order, not in TopicID or insertion order.
                   Assert.Equal({"Kinematics", "Forces", "Energy"}, qm.cboTopic.Items.Cast(Of String)())
                   qm.cboTopic.SelectedItem = "Forces"
                   Assert.Equal("Total questions : 3", qm.dgdQBank.CaptionText)
                   ' Item(row, column): row 0 is the question numbered 1, and column 2 holds its
                   ' text.
                   Assert.Equal("Unit of force?", qm.dgdQBank.Item(0, 2))
                   ' Print is enabled with three questions listed and disabled for Energy, which
                   ' has none.
                   Assert.True(qm.btnPrint.Enabled)
                   qm.cboTopic.SelectedItem = "Energy"
                   Assert.Equal("Total questions : 0", qm.dgdQBank.CaptionText)
                   Assert.False(qm.btnPrint.Enabled)
                   ' Picking a subject and topics raised no message beyond the earlier prompt.
                   Assert.Single(UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddingAQuestionNumbersItLastAndRecountsTheTopicLevels()
        UI.Run(Sub()
                   Seed()
                   Dim qm = OpenQM("Physics", "Forces")
                   qm.btnAdd.PerformClick()
                   ' Level 2 is used so that the level recount below changes the Level2 column.
                   qm.cboLevel.Text = "2" : qm.txtDuration.Text = "5"
                   qm.txtQuestion.Text = "Newton's first law?" : qm.txtAnswer.Text = "Inertia"
                   qm.btnSave.PerformClick()
                   Assert.Equal({"New Question added."}, UI.Messages)
                   Assert.Equal("Total questions : 4", qm.dgdQBank.CaptionText)
                   ' The new row gets the next free QBankID (5), QNo 4 (last after 1 to 3) and
                   ' Figure 'None'. The typed ASCII apostrophe is expected back as the modifier
                   ' prime character, as the quiz tests also use for stored answers.
                   Assert.Equal({"4 Newtonʹs first law? 2 5 None"}, Column("SELECT QNo || ' ' || Question || ' ' || QLevel || ' ' || Duration || ' ' || Figure FROM QuestionBank WHERE QBankID = 5"))
                   ' After the add, the levels of Forces are 1, 2, 1, 2, which counts 2 at level 1
                   ' and 2 at level 2.
                   Assert.Equal({"2 2"}, Column("SELECT Level1 || ' ' || Level2 FROM Topic WHERE TopicID = 1"))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditingAQuestionMovesItAndCopiesTheChosenFigure()
        UI.Run(Sub()
                   ' The chosen figure sits outside the application's image folder, so the byte
                   ' comparison below shows a copy was made.
                   Dim chosen = Jpeg(Path.Combine(Path.GetTempPath(), "quatelix-figure.jpg"))
                   Seed()
                   Dim qm = OpenQM("Physics", "Forces")
                   ' Row 2 holds question 3 (QNo 3). Moving it to 1 pushes questions 1 and 2 down
                   ' to 2 and 3.
                   qm.dgdQBank.CurrentCell = New DataGridCell(2, 1)   ' question 3
                   qm.btnEdit.PerformClick()
                   qm.txtNo.Text = "1"
                   ' The file is queued before the click, since the Figure button in edit mode
                   ' opens the file dialog modally.
                   ChooseFile(chosen)
                   qm.btnFigure.PerformClick()
                   Assert.Equal(chosen, qm.txtFigurePath.Text)
                   qm.btnSave.PerformClick()
                   Assert.Equal({"Selected Question edited."}, UI.Messages)
                   ' The copy is named after the QBankID, image/3.jpg, not after the question's
                   ' new number.
                   Assert.Equal({"3 image/3.jpg", "1 None", "2 None"}, Column("SELECT QBankID || ' ' || Figure FROM QuestionBank WHERE TopicID = 1 ORDER BY QNo"))
                   Assert.Equal(File.ReadAllBytes(chosen), File.ReadAllBytes("image/3.jpg"))
                   ' The copy is written relative to the current directory, so it is removed here
                   ' for the following tests.
                   File.Delete("image/3.jpg") : File.Delete(chosen)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletingAQuestionClosesTheGapAndRemovesItsFigure()
        UI.Run(Sub()
                   Seed()
                   ' Question 2's figure points at the application's copy path, which Jpeg creates
                   ' next.
                   UI.Exec("UPDATE QuestionBank SET Figure = 'image/2.jpg' WHERE QBankID = 2")
                   Jpeg("image/2.jpg")
                   Dim qm = OpenQM("Physics", "Forces")
                   qm.dgdQBank.CurrentCell = New DataGridCell(1, 1)
                   UI.Answers.Enqueue(DialogResult.Yes)
                   qm.btnDelete.PerformClick()
                   Assert.Equal({"Delete selected question?", "Question deleted."}, UI.Messages)
                   Assert.Equal("Total questions : 2", qm.dgdQBank.CaptionText)
                   ' Question 3 moves up from 3 to 2 to close the gap left by question 2.
                   Assert.Equal({"1 1", "3 2"}, Column("SELECT QBankID || ' ' || QNo FROM QuestionBank WHERE TopicID = 1 ORDER BY QNo"))
                   Assert.False(File.Exists("image/2.jpg"))
                   ' Levels left are 1 and 1, so Level1 is 2 and Level2 drops to 0.
                   Assert.Equal({"2 0"}, Column("SELECT Level1 || ' ' || Level2 FROM Topic WHERE TopicID = 1"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletingAQuestionWhoseFigureHasNoCopyStillClosesTheGap()
        UI.Run(Sub()
                   Seed()
                   ' This figure path is not under image/, and the test expects no copy there.
                   ' Delete must still go on to renumber.
                   UI.Exec("UPDATE QuestionBank SET Figure = '/tmp/chosen-on-add.jpg' WHERE QBankID = 2")
                   Dim qm = OpenQM("Physics", "Forces")
                   qm.dgdQBank.CurrentCell = New DataGridCell(1, 1)
                   UI.Answers.Enqueue(DialogResult.Yes)
                   qm.btnDelete.PerformClick()
                   Assert.Equal({"Delete selected question?", "Question deleted."}, UI.Messages)
                   Assert.Equal({"1 1", "3 2"}, Column("SELECT QBankID || ' ' || QNo FROM QuestionBank WHERE TopicID = 1 ORDER BY QNo"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ATopicNameOfTwoSubjectsIsTakenFromThePickedOne()
        UI.Run(Sub()
                   Seed()
                   ' A second topic named Forces, under Chemistry, with no questions.
                   UI.Exec("INSERT INTO Topic (TopicID, TopicName, SubjectID, TNo) VALUES (5, 'Forces', 2, 2)")
                   Dim qm = OpenQM("Chemistry", "Forces")
                   ' Zero questions shows the grid looked up Forces within Chemistry, not the
                   ' Physics Forces with its three questions.
                   Assert.Equal("Total questions : 0", qm.dgdQBank.CaptionText)
                   qm.btnAdd.PerformClick()
                   qm.cboLevel.Text = "2"
                   qm.btnSave.PerformClick()
                   ' The question goes to TopicID 5 and SubjectID 2 with QNo 1, the first in that
                   ' topic.
                   Assert.Equal({"5 2 1"}, Column("SELECT TopicID || ' ' || SubjectID || ' ' || QNo FROM QuestionBank WHERE QBankID = 5"))
                   ' Only TopicID 5 is recounted (one level-2 question). TopicID 1 keeps the 0 0
                   ' the seed leaves it with.
                   Assert.Equal({"0 0", "0 1"}, Column("SELECT Level1 || ' ' || Level2 FROM Topic WHERE TopicName = 'Forces' ORDER BY TopicID"))
               End Sub)
    End Sub

    <Fact>
    Public Sub FigureOpensResetsAndAMissingFileTurnsBackToNone()
        UI.Run(Sub()
                   Seed()
                   UI.Exec("UPDATE QuestionBank SET Figure = 'image/' || QBankID || '.jpg' WHERE QBankID IN (1, 2)")
                   Jpeg("image/1.jpg")
                   ' Makes sure question 2's figure file is absent, whatever an earlier test left
                   ' in image/.
                   File.Delete("image/2.jpg")
                   Dim qm = OpenQM("Physics", "Forces")
                   qm.dgdQBank.CurrentCell = New DataGridCell(0, 1)
                   ' Outside edit mode the Figure button opens the shared frmFigure viewer instead
                   ' of a file dialog.
                   qm.btnFigure.PerformClick()
                   Dim shown = QUATELIX.My.MyProject.Forms.frmFigure
                   Assert.True(shown.Visible AndAlso shown.picFigure.Image IsNot Nothing)
                   qm.btnEdit.PerformClick()
                   ' Reset in edit mode sets the figure back to None, and Save stores that.
                   qm.btnFigureReset.PerformClick()
                   Assert.Equal("None", qm.btnFigure.Text)
                   qm.btnSave.PerformClick()
                   qm.dgdQBank.CurrentCell = New DataGridCell(1, 1)   ' its file is gone
                   ' Question 2's figure file is missing, so the click is expected to report
                   ' "Image not found!" and turn the figure back to None, both on the button and
                   ' in the table.
                   qm.btnFigure.PerformClick()
                   Assert.Equal({"Selected Question edited.", "Image not found!"}, UI.Messages)
                   Assert.Equal("None", qm.btnFigure.Text)
                   Assert.Equal({"None", "None"}, Column("SELECT Figure FROM QuestionBank WHERE QBankID IN (1, 2)"))
                   File.Delete("image/1.jpg")
               End Sub)
    End Sub

    <Fact>
    Public Sub SymbolButtonStartsTheCharacterMap()
        Dim log = Path.Combine(Path.GetTempPath(), "quatelix-charmap.log")
        Dim oldPath = Environment.GetEnvironmentVariable("PATH"), oldLog = Environment.GetEnvironmentVariable("CHARMAP_LOG")
        File.Delete(log)
        Environment.SetEnvironmentVariable("CHARMAP_LOG", log)
        ' A stub directory is put first on PATH, so a "charmap" started by name is the stub.
        ' CHARMAP_LOG tells it where to write. The ":" separator is the Unix PATH separator.
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(UI.AppFolder, "../../../../stubs/bin")) & ":" & oldPath)
        Try
            UI.Run(Sub()
                       Seed()
                       Dim qm = OpenQM("Physics", "Forces")
                       qm.btnAdd.PerformClick()
                       qm.btnCharmap.PerformClick()
                       ' The process starts without blocking, so the test pumps UI messages for up
                       ' to ten seconds until the log appears.
                       Dim until = Date.Now.AddSeconds(10)
                       Do Until File.Exists(log) OrElse Date.Now > until
                           UI.Pump(100)
                       Loop
                       Assert.Empty(UI.Messages)
                   End Sub)
            ' Checked after UI.Run returns. The log is expected to hold the single line the stub
            ' writes when started as charmap.
            Assert.Equal({"charmap"}, File.ReadAllLines(log))
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
            Environment.SetEnvironmentVariable("CHARMAP_LOG", oldLog)
            File.Delete(log)
        End Try
    End Sub

    <Fact>
    Public Sub EditSubjectAndEditTopicHandOverTheCurrentOnesAndReloadTheLists()
        UI.Run(Sub()
                   Seed()
                   Dim qm = OpenQM("Physics", "Forces"), seen As String = ""
                   InDialog(Of frmSubjectManager)(qm.btnEditSubject,
                       Sub(f)
                           ' The Subject Manager is expected to open on the handed-over subject:
                           ' its name and instructor filled in and Edit enabled.
                           seen = f.dgdSubject.CaptionText & " " & f.txtSubject.Text & " " & f.txtInstructor.Text & " " & f.btnEdit.Enabled
                           f.btnEdit.PerformClick()
                           f.txtSubject.Text = "Mechanics"
                           f.btnSave.PerformClick()
                       End Sub)
                   Assert.Equal("Total Subjects : 1 Physics Dr Lim True", seen)
                   ' Renaming Physics reloads the Question Manager's list, sorted by name.
                   Assert.Equal({"Chemistry", "Mechanics"}, qm.cboSubject.Items.Cast(Of String)())
                   ' The renamed subject and its topic are picked again, because the old selection
                   ' named Physics.
                   qm.cboSubject.SelectedItem = "Mechanics"
                   qm.cboTopic.SelectedItem = "Forces"
                   InDialog(Of frmTopicManager)(qm.btnEditTopic,
                       Sub(f)
                           seen = f.dgdTopic.CaptionText & " " & f.cboSubject.Text & " " & f.txtNo.Text & " " & f.txtTopic.Text & " " & f.btnEdit.Enabled
                           f.btnEdit.PerformClick()
                           f.txtTopic.Text = "Dynamics"
                           f.btnSave.PerformClick()
                       End Sub)
                   Assert.Equal("Total Topics : 1 Mechanics 2 Forces True", seen)
                   ' Picking another subject and back forces the topic combo to reload.
                   qm.cboSubject.SelectedItem = "Chemistry"
                   qm.cboSubject.SelectedItem = "Mechanics"
                   Assert.Equal({"Kinematics", "Dynamics", "Energy"}, qm.cboTopic.Items.Cast(Of String)())
                   ' A rename keeps the topic's number, so Dynamics stays 2.
                   Assert.Equal({"1 Kinematics", "2 Dynamics", "3 Energy"}, Column("SELECT TNo || ' ' || TopicName FROM Topic WHERE SubjectID = 1 ORDER BY TNo"))
                   Assert.Equal({"Selected Subject edited.", "Selected Topic edited."}, UI.Messages)
               End Sub)
    End Sub

    ' ---- The rules the jobs rest on ----

    <Fact>
    Public Sub TopicNumbersMoveDownOrStayAndOnlyWithinTheirSubject()
        UI.Run(Sub()
                   Seed()
                   ' A second Chemistry topic shows that the Physics renumbering leaves
                   ' Chemistry's numbers alone.
                   UI.Exec("INSERT INTO Topic (TopicID, TopicName, SubjectID, TNo) VALUES (5, 'Bases', 2, 2)")
                   Dim tm As New frmTopicManager
                   ' The Topic Manager is opened directly, with the subject typed in before Show.
                   tm.cboSubject.Text = "Physics"
                   tm.Show()
                   ' "0 3" moves row 0 (Kinematics, No 1) to 3, which pulls Forces to 1 and Energy
                   ' to 2. "1 2" saves row 1 (Energy, now 2) at its own number. The list is
                   ' expected unchanged after that save.
                   For Each move In {"0 3", "1 2"}   ' Kinematics 1 to 3, then Energy (now 2) kept at 2
                       tm.dgdTopic.CurrentCell = New DataGridCell(CInt(move.Split(" "c)(0)), 1)
                       tm.btnEdit.PerformClick()
                       tm.txtNo.Text = move.Split(" "c)(1)
                       tm.btnSave.PerformClick()
                       Assert.Equal({"1 Forces", "2 Energy", "3 Kinematics"}, Column("SELECT TNo || ' ' || TopicName FROM Topic WHERE SubjectID = 1 ORDER BY TNo"))
                   Next
                   ' Row 0 is now Forces. Deleting it moves Energy to 1 and Kinematics to 2.
                   tm.dgdTopic.CurrentCell = New DataGridCell(0, 1)
                   UI.Answers.Enqueue(DialogResult.Yes)
                   tm.btnDelete.PerformClick()
                   Assert.Equal({"1 Energy", "2 Kinematics"}, Column("SELECT TNo || ' ' || TopicName FROM Topic WHERE SubjectID = 1 ORDER BY TNo"))
                   Assert.Equal({"1 Acids", "2 Bases"}, Column("SELECT TNo || ' ' || TopicName FROM Topic WHERE SubjectID = 2 ORDER BY TNo"))
               End Sub)
    End Sub

    <Fact>
    Public Sub QuestionNumbersMoveDownOrStayAndOnlyWithinTheirTopic()
        UI.Run(Sub()
                   Seed()
                   ' A second Acids question shows that renumbering in Forces leaves other topics
                   ' alone.
                   UI.Exec("INSERT INTO QuestionBank (QBankID, Question, Answer, TopicID, SubjectID, QLevel, Duration, Figure, QNo) VALUES (5, 'Acid pH?', 'Below 7', 4, 2, 1, 1, 'None', 2)")
                   Dim qm = OpenQM("Physics", "Forces")
                   ' "0 3" moves question 1 from 1 to 3, pulling questions 2 and 3 to 1 and 2. "1
                   ' 2" saves question 3 at its current number 2 and is expected to change
                   ' nothing.
                   For Each move In {"0 3", "1 2"}   ' question 1 from 1 to 3, then question 3 (now 2) kept at 2
                       qm.dgdQBank.CurrentCell = New DataGridCell(CInt(move.Split(" "c)(0)), 1)
                       qm.btnEdit.PerformClick()
                       qm.txtNo.Text = move.Split(" "c)(1)
                       qm.btnSave.PerformClick()
                       Assert.Equal({"2 1", "3 2", "1 3"}, Column("SELECT QBankID || ' ' || QNo FROM QuestionBank WHERE TopicID = 1 ORDER BY QNo"))
                   Next
                   ' Row 0 is question 2. Deleting it leaves question 3 at 1 and question 1 at 2.
                   qm.dgdQBank.CurrentCell = New DataGridCell(0, 1)
                   UI.Answers.Enqueue(DialogResult.Yes)
                   qm.btnDelete.PerformClick()
                   Assert.Equal({"3 1", "1 2"}, Column("SELECT QBankID || ' ' || QNo FROM QuestionBank WHERE TopicID = 1 ORDER BY QNo"))
                   Assert.Equal({"4 1", "5 2"}, Column("SELECT QBankID || ' ' || QNo FROM QuestionBank WHERE TopicID = 4 ORDER BY QNo"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletingATopicOrSubjectTakesItsQuestionsAndTheirFigureCopiesOnly()
        UI.Run(Sub()
                   Seed()
                   ' Questions 2 and 5 keep a figure chosen on Add (the user's own file); question 1's copy is gone.
                   Dim own = Jpeg(Path.Combine(Path.GetTempPath(), "quatelix-own.jpg"))
                   ' Questions 5 and 6 go under Kinematics. Questions 1, 3, 4 and 6 point at
                   ' application copies; 2 and 5 point at the user's own file, which must survive
                   ' every delete.
                   UI.Exec("INSERT INTO QuestionBank (QBankID, Question, Answer, TopicID, SubjectID, QLevel, Duration, Figure, QNo) VALUES (5, 'v = ?', 'd/t', 2, 1, 1, 1, 'None', 1), (6, 'a = ?', 'dv/dt', 2, 1, 1, 1, 'None', 2);" &
                           "UPDATE QuestionBank SET Figure = 'image/' || QBankID || '.jpg' WHERE QBankID IN (1, 3, 4, 6);" &
                           "UPDATE QuestionBank SET Figure = '" & own & "' WHERE QBankID IN (2, 5)")
                   ' Copies exist for 3, 4 and 6. Question 1's copy is removed, so the topic
                   ' delete has to cope with a missing file.
                   For Each id In {3, 4, 6}
                       Jpeg("image/" & id & ".jpg")
                   Next
                   File.Delete("image/1.jpg")
                   Dim tm As New frmTopicManager
                   tm.cboSubject.Text = "Physics"
                   tm.Show()
                   ' Row 1 in number order is Forces, holding questions 1 to 3.
                   tm.dgdTopic.CurrentCell = New DataGridCell(1, 1)   ' Forces
                   UI.Answers.Enqueue(DialogResult.Yes)
                   tm.btnDelete.PerformClick()
                   Assert.Equal({"4", "5", "6"}, Column("SELECT QBankID FROM QuestionBank ORDER BY QBankID"))
                   ' Only the deleted topic's existing copy, 3.jpg, is gone. The Acids and
                   ' Kinematics copies and the user's file stay.
                   Assert.Equal({False, True, True, True}, {File.Exists("image/3.jpg"), File.Exists("image/4.jpg"), File.Exists("image/6.jpg"), File.Exists(own)})
                   Dim sm As New frmSubjectManager
                   sm.Show()
                   ' Subjects are listed by name, so Physics is row 1.
                   sm.dgdSubject.CurrentCell = New DataGridCell(1, 1)   ' Physics, after Chemistry
                   UI.Answers.Enqueue(DialogResult.Yes)
                   sm.btnDelete.PerformClick()
                   Assert.Equal({"Chemistry"}, Column("SELECT SubjectName FROM Subject"))
                   Assert.Equal({"Acids"}, Column("SELECT TopicName FROM Topic"))
                   Assert.Equal({"4"}, Column("SELECT QBankID FROM QuestionBank"))
                   ' Deleting Physics takes its remaining topics and questions 5 and 6, with 6's
                   ' copy. The Chemistry copy 4.jpg and the user's file remain.
                   Assert.Equal({True, False, True}, {File.Exists("image/4.jpg"), File.Exists("image/6.jpg"), File.Exists(own)})
                   Assert.Equal({"Delete selected topic?", "Topic deleted.", "Delete selected subject?", "Subject deleted."}, UI.Messages)
                   File.Delete("image/4.jpg") : File.Delete(own)
               End Sub)
    End Sub

    <Fact>
    Public Sub NoAndDurationTakeDigitsAndBackspaceWithoutALeadingZeroAndFallBackToOne()
        UI.Run(Sub()
                   Seed()
                   Dim tm As New frmTopicManager, qm = OpenQM("Physics", "Forces")
                   tm.cboSubject.Text = "Physics"
                   tm.Show()
                   ' Each tuple is the owning form, the box, its handler name prefix, and the
                   ' field name used in the zero warning.
                   For Each box In {Tuple.Create(CType(tm, Form), tm.txtNo, "txtNo", "No"), Tuple.Create(CType(qm, Form), qm.txtNo, "txtNo", "No"), Tuple.Create(CType(qm, Form), qm.txtDuration, "txtDuration", "Duration")}
                       ' Messages are cleared for each box, so the single warning assertion holds
                       ' per box.
                       UI.Messages.Clear()
                       ' An empty box is the case where 0 would be a leading digit.
                       box.Item2.Text = ""
                       Dim refused = Function(c As Char)
                                         Dim e As New KeyPressEventArgs(c)
                                         ' The form's handler, such as txtNo_KeyPress, is called
                                         ' with the event args directly, so Handled can be read
                                         ' back as "refused".
                                         UI.Call_(box.Item1, box.Item3 & "_KeyPress", box.Item2, e)
                                         Return e.Handled
                                     End Function
                       ' In an empty box, 0 is refused with a warning and a letter is refused
                       ' silently. A digit and backspace (ChrW(8)) are let through.
                       Assert.Equal({True, True, False, False}, {refused("0"c), refused("a"c), refused("5"c), refused(ChrW(8))})
                       Assert.Equal({box.Item4 & " cannot start with a zero."}, UI.Messages)
                       box.Item2.Text = "3"
                       ' After "3", a 0 is no longer leading and is accepted, giving 30.
                       Assert.False(refused("0"c))
                       For Each typed In {"", "0", "30"}
                           box.Item2.Text = typed
                           UI.Call_(box.Item1, box.Item3 & "_LostFocus", box.Item2, EventArgs.Empty)
                           ' On losing focus, an empty box and a lone 0 both fall back to 1, while
                           ' 30 is kept.
                           Assert.Equal(If(typed = "30", "30", "1"), box.Item2.Text)
                       Next
                   Next
               End Sub)
    End Sub
End Class
