Imports System.IO
Imports Xunit

''' <summary>
''' Drives the program's screens on the UI thread that UI.Run provides, and checks what each dialog
''' shows and what it leaves on the main menu and in the database. Before each click, Dialog
''' registers an action with UI.WhenShown; the helper's timer finds the dialog the click opened and
''' runs the action on it while the click is still waiting. The click returns only once that action
''' has closed the dialog, as with a modal dialog. The test then compares what the action saw, the
''' message box texts in UI.Messages, and the dialog's disposal. OpensHelp builds on Dialog to check
''' the help window from any screen's menu.
''' </summary>
Public Class ScreensTests
    ''' <summary>The main menu as the program starts it (offline: no sponsor site here).</summary>
    Private Shared Function Menu() As QUATELIX.frmMainMenu
        ' The program's default instance of the menu, not a new one, so the test works on the same
        ' form the program itself would use.
        Dim f = QUATELIX.My.MyProject.Forms.frmMainMenu
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Each call makes and shows a separate new form, so each help check below starts on a freshly
    ''' loaded screen.
    ''' </summary>
    Private Shared Function Shown(Of T As {Form, New})() As T
        Dim f As New T()
        f.Show()
        Return f
    End Function

    ''' <summary>Clicks, lets act work the dialog of type T that the click shows, and returns
    ''' whether the program disposed the dialog once it had closed.</summary>
    Private Shared Function Dialog(Of T As Form)(ByVal click As Action, ByVal act As Action(Of T)) As Boolean
        ' Set only by the handler, so it stays Nothing unless a form of type T was shown.
        Dim opened As Form = Nothing
        UI.WhenShown(Of T)(Sub(f)
                               opened = f
                               act(f)
                           End Sub)
        ' A modal dialog keeps pumping messages, so the timer's posted action runs inside this
        ' call. If no T appears before the click returns, opened stays Nothing and the NotNull
        ' check fails.
        click()
        Assert.NotNull(opened)
        ' Read after the click has returned and the dialog has closed, so it shows whether the
        ' program itself disposed the dialog.
        Return opened.IsDisposed
    End Function

    <Fact>
    Public Sub EditUserShowsTheChangeOnTheMenu()
        UI.Run(Sub()
                   Dim m = Menu()
                   Dim loaded As String = Nothing
                   Dim disposed = Dialog(Of QUATELIX.frmUser)(AddressOf m.btnEdit.PerformClick,
                                               Sub(f)
                                                   ' Captured before any edit, so it holds what the
                                                   ' form loaded from the database UI.Run rebuilt for
                                                   ' this test.
                                                   loaded = f.txtUserName.Text & " " & f.txtMatricID.Text
                                                   f.txtUserName.Text = "Aina Rahman"
                                                   f.txtMatricID.Text = "B031"
                                                   f.btnSave.PerformClick()
                                               End Sub)
                   Assert.Equal("New Student M000001", loaded)
                   ' The license reminder comes first and the save confirmation second; any other
                   ' message box would break the equality.
                   Assert.Equal({"Please read the license agreement from the Help menu before using this software.", "User details saved."}, UI.Messages)
                   Assert.Equal("Aina Rahman", m.lblUser.Text)
                   Assert.Equal("B031", m.lblID.Text)
                   ' Checks that the save reached the database, not only the menu labels.
                   Dim row = UI.Rows("SELECT UserName, MatricID FROM UserT WHERE ID = 1")(0)
                   Assert.Equal({"Aina Rahman", "B031"}, {row(0), row(1)})
                   ' Disposed by the program: left to Mono's finalizer, it takes the program down.
                   Assert.True(disposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub MakePasswordMakesANewOneOfTheChosenLengthEachClick()
        UI.Run(Sub()
                   Dim m = Menu()
                   Dim made As New List(Of String)
                   Dialog(Of QUATELIX.frmMakePassword)(AddressOf m.btnMakePassword.PerformClick,
                                                       Sub(f)
                                                           ' The length is set before the first click, so both
                                                           ' passwords should have 12 characters.
                                                           f.nudLength.Value = 12
                                                           f.btnMake.PerformClick()
                                                           made.Add(f.txtPassword.Text)
                                                           f.btnMake.PerformClick()
                                                           made.Add(f.txtPassword.Text)
                                                           f.btnClose.PerformClick()
                                                       End Sub)
                   Assert.Matches("^[A-Za-z0-9]{12}$", made(0))
                   Assert.Matches("^[A-Za-z0-9]{12}$", made(1))
                   ' Two clicks on the same open dialog must give different passwords, so Make
                   ' cannot return a cached value.
                   Assert.NotEqual(made(0), made(1))
                   ' Closing the password dialog must leave the menu showing.
                   Assert.True(m.Visible)
               End Sub)
    End Sub

    ''' <summary>Clicks and checks that the help window opens on help/p000.html beside the exe.
    ''' Mono's WebBrowser without an engine keeps no address (Url stays Nothing, no Navigating
    ''' event); where one is kept, it must be that page.</summary>
    Private Shared Sub OpensHelp(ByVal click As Action)
        ' Built from the folder of the running executable, where the program is expected to find
        ' its help pages.
        Dim page = Path.Combine(UI.AppFolder, "help", "p000.html")
        Dim title As String = Nothing, url As Uri = Nothing
        Dialog(Of QUATELIX.frmHelp)(click, Sub(f)
                                               title = f.Text
                                               url = f.wbrHelp.Url
                                               ' Closing inside the action ends the dialog's modal
                                               ' loop, which lets the click return.
                                               f.Close()
                                           End Sub)
        Assert.Equal("Using QUATELIX", title)
        Assert.True(File.Exists(page))
        ' The address is compared only when the browser keeps one; a missing address passes.
        If url IsNot Nothing Then Assert.Equal(page, url.LocalPath)
    End Sub

    <Fact>
    Public Sub UsingQuatelixOpensTheHelpPage()
        UI.Run(Sub() OpensHelp(AddressOf Menu().mnuUsingQuatelix.PerformClick))
    End Sub

    <Fact>
    Public Sub EveryScreensHelpMenuOpensTheHelpPage()
        UI.Run(Sub()
                   OpensHelp(AddressOf Shown(Of QUATELIX.frmSubjectManager)().UsingQUATELIXToolStripMenuItem.PerformClick)
                   OpensHelp(AddressOf Shown(Of QUATELIX.frmTopicManager)().UsingQUATELIXToolStripMenuItem.PerformClick)
                   OpensHelp(AddressOf Shown(Of QUATELIX.frmQuestionManager)().UsingQUATELIXToolStripMenuItem.PerformClick)
                   OpensHelp(AddressOf Shown(Of QUATELIX.frmQuizOption)().UsingQUATELIXToolStripMenuItem.PerformClick)
                   OpensHelp(AddressOf Shown(Of QUATELIX.frmReportOptions)().UsingQUATELIXToolStripMenuItem.PerformClick)
                   ' The quiz screen opens on the quiz that Start copied into Quiz.
                   UI.Exec("INSERT INTO Quiz (QBankID, Question, Answer, QLevel, Duration, YourAnswer, FigurePath) VALUES (1, 'Q', 'A', 1, 1, '', 'None')")
                   ' The form is shown after the insert, so it finds a quiz row when it loads.
                   OpensHelp(AddressOf Shown(Of QUATELIX.frmQuiz)().UsingQUATELIXToolStripMenuItem.PerformClick)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersion()
        UI.Run(Sub()
                   Dim seen As String() = Nothing
                   Dialog(Of QUATELIX.frmAbout)(AddressOf Menu().AboutToolStripMenuItem.PerformClick,
                                                Sub(f)
                                                    seen = {f.Text, f.lblName.Text, f.lblVersion.Text}
                                                    f.btnOK.PerformClick()
                                                End Sub)
                   ' Taken from the program's own assembly, so the expected text follows whatever
                   ' version the build stamps.
                   Dim version = GetType(QUATELIX.frmAbout).Assembly.GetName().Version.ToString()
                   Assert.Equal({"About QUATELIX", "QUATELIX", "Version " & version}, seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub LicenseShowsTheAgreementReadOnly()
        UI.Run(Sub()
                   Dim text As String = Nothing
                   Dim locked As Boolean
                   Dialog(Of QUATELIX.frmLicense)(AddressOf Menu().mnuLicense.PerformClick,
                                                  Sub(f)
                                                      text = f.txtLicense.Text
                                                      ' Read while the dialog is still open, before Close
                                                      ' disposes its controls.
                                                      locked = f.txtLicense.ReadOnly
                                                      f.btnClose.PerformClick()
                                                  End Sub)
                   Assert.StartsWith("QUATELIX LICENSE AGREEMENT", text)
                   Assert.Contains("without warranty", text)
                   Assert.True(locked)
               End Sub)
    End Sub
End Class
