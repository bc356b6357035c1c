Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports Xunit

''' <summary>
''' Tests the main menu: the user and licensee labels, the sponsor boxes' pictures and tooltips, the
''' sponsor counter kept in UserT.binLog, and which addresses are handed to the browser. The
''' constructor puts stubs/bin first on PATH and points XDG_OPEN_LOG at a fresh temp file; Opened
''' then reads the addresses from that file, one per line. Online starts the sponsors program on a
''' free loopback port and routes WebRequest through it as a proxy. After the body runs, Online
''' restores the proxy, stops the program and puts back the cached thumbnails. Menu writes a counter
''' and opens a new menu, and Counter reads the counter back, so tests can check how a start moves
''' it.
''' </summary>
Public Class MainMenuTests
    Private Const Request As String = "Please take a moment to view our sponsor's website or ad. "
    ''' <summary>
    ''' Starts at the application folder and is walked upward in the constructor until it names the
    ''' stubs folder itself.
    ''' </summary>
    Private ReadOnly stubs As String = UI.AppFolder
    ''' <summary>
    ''' GetTempFileName creates the file empty, so Opened can read it before anything is logged.
    ''' xUnit builds a new instance for each test, so each test gets its own log.
    ''' </summary>
    Private ReadOnly openLog As String = Path.GetTempFileName()

    ''' <summary>stubs/bin (the browser stand-in) first on PATH; its log is a fresh temp file.</summary>
    Public Sub New()
        ' Climbs one parent at a time until a folder has a "stubs" child.
        Do Until Directory.Exists(Path.Combine(stubs, "stubs"))
            stubs = Path.GetDirectoryName(stubs)
        Loop
        stubs = Path.Combine(stubs, "stubs")
        Dim search = Environment.GetEnvironmentVariable("PATH")
        ' The prefix check stops PATH from growing by another entry each time a test instance is
        ' built in the same process. The ":" separator is the Unix one.
        If Not search.StartsWith(stubs) Then Environment.SetEnvironmentVariable("PATH", stubs & "/bin:" & search)
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", openLog)
    End Sub

    ''' <summary>The addresses handed to the browser, which runs as its own process: waits for
    ''' the number expected, then a little longer for any more.</summary>
    Private Function Opened(ByVal expected As Integer) As String()
        ' Waits until the file has the expected number of lines or 5 s have passed, then a little
        ' longer. Any extra, unexpected address then also appears in the result and fails the
        ' equality check.
        Dim until = Date.Now.AddSeconds(5)
        Do While File.ReadAllLines(openLog).Length < expected AndAlso Date.Now < until
            UI.Pump(50)
        Loop
        UI.Pump(300)
        Return File.ReadAllLines(openLog)
    End Function

    ''' <summary>Runs the body (through UI.Run) with the sponsor site stand-in on a free port of
    ''' 127.0.0.1 and the program's web requests sent to it; the thumbnail cache is put back after.</summary>
    Private Sub Online(ByVal body As Action)
        ' Port 0 makes the OS pick a free port. The listener is stopped right away so the sponsors
        ' program can bind that port.
        Dim free As New Sockets.TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        ' Passes the port first and the site folder second, matching the argument order
        ' Program.Main reads.
        Dim site = Process.Start(New ProcessStartInfo("dotnet", String.Format("{0}/sponsors/bin/Debug/net10.0/sponsors.dll {1} {0}/sponsors/site", stubs, port)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim direct = WebRequest.DefaultWebProxy
        ' Snapshot of every file in the spon folder. A refreshed start may overwrite thumbnails,
        ' and the finally block writes these bytes back so later tests see the same cache.
        Dim cache = Directory.GetFiles(Path.Combine(UI.AppFolder, "spon")).ToDictionary(Function(f) f, AddressOf File.ReadAllBytes)
        Try
            ' Main prints this line only after listener.Start, so no request is routed to the port
            ' before it accepts connections.
            site.StandardOutput.ReadLine() ' "Sponsor stand-in on ...", once it listens
            WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
            UI.Run(body)
        Finally
            WebRequest.DefaultWebProxy = direct
            site.Kill()
            For Each thumb In cache
                File.WriteAllBytes(thumb.Key, thumb.Value)
            Next
        End Try
    End Sub

    Private Shared Function Menu(ByVal counter As Integer) As QUATELIX.frmMainMenu
        ' The counter is written before the form is built, so the menu's start sees it.
        UI.Exec("UPDATE UserT SET binLog = " & counter & " WHERE ID = 1")
        Dim f As New QUATELIX.frmMainMenu()
        f.Show()
        Return f
    End Function

    Private Shared Function Counter() As Long
        ' Converted to Long so it compares with literals such as 6L.
        Return CLng(UI.Rows("SELECT binLog FROM UserT WHERE ID = 1")(0)(0))
    End Function

    <Fact>
    Public Sub StartShowsUserLicenseeAndSponsorBoxes()
        UI.Run(Sub()
                   UI.Exec("UPDATE UserT SET UserName = 'Aina Rahman', MatricID = 'B031' WHERE ID = 1")
                   ' The default instance is used here because other forms read it, for example
                   ' frmQuiz's title.
                   Dim menu = QUATELIX.My.MyProject.Forms.frmMainMenu
                   menu.Show()
                   UI.Pump(1000) ' any late load of a box's picture lands
                   Assert.Equal("Aina Rahman", menu.lblUser.Text)
                   Assert.Equal("B031", menu.lblID.Text)
                   ' Normalises line breaks so that LF and CRLF in the label both compare equal.
                   ' "a\nb" becomes "a\r\nb", and "a\r\nb" becomes "a\r\r\nb" and then "a\r\nb"
                   ' again.
                   Assert.Equal("Licensed to:" & vbCrLf & "QUATELIX Institute", menu.lblInstitution.Text.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
                   Assert.NotNull(menu.pbs1.Image)
                   Assert.NotNull(menu.pbs18.Image)
                   Assert.Equal("Sponsor 18", menu.ToolTip1.GetToolTip(menu.pbs18))
                   Assert.Empty(UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub RestingOnASponsorBoxShowsItsTip()
        UI.Run(Sub()
                   Dim m = Menu(5)
                   m.ToolTip1.ShowAlways = True ' Xvfb has no window manager to make the menu the active form
                   Cursor.Position = m.pbs5.PointToScreen(New Point(5, 5))
                   UI.Pump(1000)
                   ' The tooltip's visibility is only reachable through this non-public field.
                   Dim tip = CType(GetType(ToolTip).GetField("tooltip_window", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m.ToolTip1), Control)
                   Assert.True(tip.Visible)
                   Assert.Equal("Sponsor 5", tip.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub OnlineStartRefreshesTheCountersSlotAndAdvancesIt()
        Dim thumb = Path.Combine(UI.AppFolder, "spon", "sponsor5_thumb.jpg")
        ' Backdating the write time lets the later check prove that the start rewrote the
        ' thumbnail.
        File.SetLastWriteTime(thumb, New Date(2001, 1, 1))
        Online(Sub()
                   Dim m = Menu(5)
                   Assert.Equal("Sponsor 5 - Maple Street Pharmacy" & vbLf, m.ToolTip1.GetToolTip(m.pbs5))
                   Assert.True(CType(m.pbs5.Image, Bitmap).GetPixel(10, 10).G < 200) ' the site's tinted thumbnail
                   Assert.True(File.GetLastWriteTime(thumb) > Date.Now.AddMinutes(-1))
                   Dim row = UI.Rows("SELECT SDescription, SUrl FROM Sponsor WHERE SponID = 5")(0)
                   Assert.Equal("Sponsor 5 - Maple Street Pharmacy" & vbLf, row(0))
                   Assert.Equal("http://sponsors.example/s5.jpg" & vbLf, row(1))
                   Assert.Equal({"http://sponsors.example/s5.jpg"}, Opened(1))
                   ' An online start moves the counter from 5 to 6. The refreshed tooltip and row
                   ' carry the site's trailing LF.
                   Assert.Equal(6L, Counter())
                   Assert.StartsWith(Request, Assert.Single(UI.Messages))
               End Sub)
    End Sub

    <Fact>
    Public Sub ClickOnARefreshedSponsorBoxOpensItsUrl()
        Online(Sub()
                   Dim m = Menu(7)
                   UI.Call_(m, "pbs7_Click", m.pbs7, EventArgs.Empty)
                   ' Opened once by the start (the refresh) and once by the click.
                   Assert.Equal({"http://sponsors.example/s7.jpg", "http://sponsors.example/s7.jpg"}, Opened(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub CounterZeroAndNineteenOpenTheHomePageAndStoreOne()
        Online(Sub()
                   ' Both values reset the counter to 1 and open the home page. The log is emptied
                   ' before each round, and each menu is disposed. The two starts give the two
                   ' messages counted after the loop.
                   For Each start In {0, 19}
                       File.WriteAllText(openLog, "")
                       Menu(start).Dispose()
                       Assert.Equal({"http://sponsors.example/"}, Opened(1))
                       Assert.Equal(1L, Counter())
                   Next
                   Assert.Equal(2, UI.Messages.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub OfflineStartKeepsTheCounterAndShowsTheCache()
        UI.Run(Sub()
                   Dim clock = Stopwatch.StartNew()
                   Dim m = Menu(5)
                   ' These requests are not routed to the local site. The start must still finish
                   ' within 5 s, leave binLog at 5, keep the cached tooltip and open nothing.
                   Assert.True(clock.ElapsedMilliseconds < 5000)
                   Assert.Equal("Sponsor 5", m.ToolTip1.GetToolTip(m.pbs5))
                   Assert.Equal(5L, Counter())
                   Assert.Empty(Opened(0))
                   Assert.Empty(UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub OnlyHttpAndHttpsSponsorUrlsOpen()
        UI.Run(Sub()
                   ' Boxes 1 to 3 get ftp, https and http addresses, and every other box gets an
                   ' empty one. Only the https and http addresses should open.
                   UI.Exec("UPDATE Sponsor SET SUrl = CASE SponID WHEN 1 THEN 'ftp://files.example/' WHEN 2 THEN 'https://shop.example/' WHEN 3 THEN 'http://cafe.example/' ELSE '' END")
                   Dim m = Menu(5)
                   For Each box In {1, 2, 3, 4}
                       UI.Call_(m, "pbs" & box & "_Click", Nothing, EventArgs.Empty)
                   Next
                   ' Sorted before comparing, because each address is opened by its own process
                   ' and the two can be logged in either order.
                   Assert.Equal({"http://cafe.example/", "https://shop.example/"}, Opened(2).OrderBy(Function(url) url))
                   Assert.Empty(UI.Messages)
               End Sub)
    End Sub
End Class
