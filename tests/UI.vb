Imports System.Collections.Generic
Imports System.IO
Imports System.Threading
Imports Mono.Data.Sqlite

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: every test body runs on one UI thread; a timer on that thread answers each
''' message box (recording its text) and acts on the modal forms a test expects; each test gets a
''' fresh db.kdb, made from src/db.sql, beside the running executable where the forms look for it.
''' </summary>
Public Module UI
    Private host As Form
    Private ReadOnly handlers As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly handled As New List(Of Form)
    Private handlerFailure As Exception
    ''' <summary>Texts of the message boxes shown, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next message boxes; OK when empty.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)

    Public ReadOnly Property AppFolder As String
        Get
            Return Path.GetDirectoryName(Application.ExecutablePath)
        End Get
    End Property

    Private Sub StartHost()
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                Try
                                    host = New Form()
                                    Dim handle = host.Handle
                                    Dim timer As New System.Windows.Forms.Timer() With {.Interval = 50}
                                    AddHandler timer.Tick, AddressOf Answer
                                    timer.Start()
                                Finally
                                    ready.Set()
                                End Try
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs a test body on the UI thread with a fresh database; rethrows its failure.</summary>
    Public Sub Run(ByVal body As Action)
        If host Is Nothing Then StartHost()
        Dim failure As Exception = Nothing
        host.Invoke(Sub()
                        FreshDatabase()
                        Messages.Clear() : Answers.Clear() : handlers.Clear() : handled.Clear() : handlerFailure = Nothing
                        Try
                            body()
                            failure = handlerFailure
                        Catch ex As Exception
                            failure = If(handlerFailure, ex)
                        Finally
                            ' Closed dialogs too: one left to Mono's finalizer fails the run at exit.
                            handled.AddRange(Application.OpenForms.Cast(Of Form)())
                            For Each f As Form In handled
                                If f IsNot host Then f.Dispose()
                            Next
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>When a form of type T is shown (modal or not), act on it once; the newest such
    ''' action acts first.</summary>
    Public Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        handlers.Insert(0, New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(DirectCast(f, T))))
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If Not f.Visible OrElse handled.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                handled.Add(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            Else
                For Each h In handlers
                    If h.Key.IsInstanceOfType(f) Then
                        handled.Add(f)
                        ' Posted, not run in this Tick: Mono's timer does not tick again while its
                        ' handler runs, and the action may raise message boxes of its own.
                        Dim act = h.Value, shown = f
                        host.BeginInvoke(Sub()
                                             Try
                                                 act.Invoke(shown)
                                             Catch ex As Exception
                                                 ' Closed, else the dialog waits for ever.
                                                 If handlerFailure Is Nothing Then handlerFailure = ex
                                                 shown.Close()
                                             End Try
                                         End Sub)
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>Lets the UI thread process its messages (timers, painting) for a while.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do While Date.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Calls a form's private handler or function by name.</summary>
    Public Function Call_(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Function

    Private Function Connect() As SqliteConnection
        Dim cn As New SqliteConnection("Data Source=" & Path.Combine(AppFolder, "db.kdb") & ";Version=3")
        cn.Open()
        Return cn
    End Function

    Private Sub FreshDatabase()
        SqliteConnection.ClearAllPools()
        File.Delete(Path.Combine(AppFolder, "db.kdb"))
        Exec(File.ReadAllText(Path.Combine(AppFolder, "db.sql")))
    End Sub

    ''' <summary>Runs SQL on the test database.</summary>
    Public Sub Exec(ByVal sql As String)
        Using cn = Connect(), cmd As New SqliteCommand(sql, cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The rows of a query on the test database.</summary>
    Public Function Rows(ByVal sql As String) As DataRowCollection
        Using cn = Connect(), da As New SqliteDataAdapter(sql, cn)
            Dim table As New DataTable()
            da.Fill(table)
            Return table.Rows
        End Using
    End Function
End Module
