Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>Every test class runs in this one collection, one test at a time, beside the stand-ins.</summary>
<CollectionDefinition("device")>
Public Class DeviceCollection
    Implements ICollectionFixture(Of StandIns)
End Class

''' <summary>The server stand-ins over the tests' own data, for the whole run.</summary>
Public Class StandIns
    Implements IDisposable

    ''' <summary>
    ''' Database file handed to the TDS server process; each run gets its own GUID-named file, and
    ''' Dispose deletes it only after the process has exited.
    ''' </summary>
    Private ReadOnly dbfile As String

    Public Sub New()
        dbfile = Path.Combine(Path.GetTempPath(), "brilevik-tests-" & Guid.NewGuid().ToString("N") & ".db")
        ' Start refuses to run if port 1433 already answers, and returns only once the new process
        ' accepts connections there. Both paths are quoted so a temp folder or root containing
        ' spaces still reaches the process as one argument. Tests reach the process through
        ' Device.database to kill and restart it.
        database = Start("dotnet", """" & Root & "/stubs/TdsStandIn/bin/Debug/net10.0/TdsStandIn.dll"" """ & dbfile & """", 1433)
        ' The HTTP server comes up after the database is listening; both live for the whole test
        ' run.
        WebUp()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill and wait before deleting, so the process no longer has the database file open.
        database.Kill()
        database.WaitForExit()
        File.Delete(dbfile)
        WebDown()
    End Sub
End Class

''' <summary>
''' Runs each test as the program runs on the device: on a UI thread of its own (so My.Forms hands
''' it new forms), in a new device folder, with the server stand-ins over the tests' own data. It
''' answers the program's message boxes, keeping their texts, and its input boxes.
''' </summary>
Friend Module Device
    ''' <summary>
    ''' Four levels up from the test assembly's base directory; "src/cabxpress.sql",
    ''' "tests/data.sql" and "tests/web" are all resolved from here.
    ''' </summary>
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    ''' <summary>
    ''' Texts of the message boxes Answer closed, oldest first; Run clears it, so tests can assert
    ''' on Last, Single or Count.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Every stderr line from both child processes, which includes the HTTP server's request log.
    ''' Lines are added from stream-reading threads, so each access holds the list's lock.
    ''' </summary>
    Public ReadOnly WebRequests As New List(Of String)
    ''' <summary>
    ''' Text Answer types into any input box. Run does not reset it, so a value set by one test
    ''' carries into later ones.
    ''' </summary>
    Public InputAnswer As String = ""
    Friend database As Process
    Private web As Process

    ''' <summary>
    ''' The program's My.Forms collection, seen from whichever thread reads it; inside Run that is
    ''' the new UI thread.
    ''' </summary>
    ReadOnly Property Forms As My.MyProject.MyForms
        Get
            Return My.MyProject.Forms
        End Get
    End Property

    Sub Run(ByVal body As Action)
        ' Rebuilds the database before every test: drops the six tables, then replays the schema
        ' and the test rows in one batch, so each test starts from the same data whatever earlier
        ' tests changed.
        Sql("DROP TABLE IF EXISTS Settings; DROP TABLE IF EXISTS Cats; DROP TABLE IF EXISTS MainApps; DROP TABLE IF EXISTS AppComments; DROP TABLE IF EXISTS Comments; DROP TABLE IF EXISTS Brokenlink; " & File.ReadAllText(Path.Combine(Root, "src/cabxpress.sql")) & File.ReadAllText(Path.Combine(Root, "tests/data.sql")))
        ' The program keeps its connection, datasets, paging counters and keys in shared fields
        ' that outlive a test, so each one is reset here. Clearing the pools keeps a connection
        ' opened before the database process was restarted from being reused.
        cabxpress = New SqlConnection
        SqlConnection.ClearAllPools()
        table_cats = New DataSet
        table_apps = New DataSet
        table_appcomments = New DataSet
        fullv = False
        p_cats = 0
        p_apps = 0
        kyg = Nothing
        installid = Nothing
        tablename = Nothing
        ' A fresh device folder per Run, made the current directory, so the program's relative
        ' file paths and ReadFile all land in it.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "brilevik-device-" & Guid.NewGuid().ToString("N"))
        ' Also creates the backslash-named child under which the tests' "\/first.cab" and
        ' "\/Storage" paths are placed.
        Directory.CreateDirectory(Path.Combine(folder, "\"))
        Environment.CurrentDirectory = folder
        Messages.Clear()
        SyncLock WebRequests
            WebRequests.Clear()
        End SyncLock
        ' An exception on the UI thread is caught and kept, so it can be rethrown on the test
        ' thread once the UI thread has finished.
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 ' A Windows Forms timer only ticks while the UI thread pumps
                                 ' messages, which it does inside modal loops and Pump. Every 20
                                 ' ms it answers whatever dialog is open, so a body blocked in a
                                 ' message box or input box carries on.
                                 Dim responder As New System.Windows.Forms.Timer With {.Interval = 20}
                                 AddHandler responder.Tick, AddressOf Answer
                                 responder.Start()
                                 Try
                                     body()
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                                 ' Cleanup runs even after a failure; OpenForms is copied first
                                 ' because disposing a form removes it from that collection.
                                 responder.Dispose()
                                 For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     open.Dispose()
                                 Next
                             End Sub)
        ' Windows Forms controls, among them the WebBrowser on titles, need a single-threaded
        ' apartment.
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        ' The working directory is moved out of the device folder before that folder is deleted.
        Environment.CurrentDirectory = Root
        Directory.Delete(folder, True)
        ' Capture keeps the original stack trace, so the failing assertion is reported as it
        ' happened.
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Closes a message box, keeping its text; fills in and accepts an input box.</summary>
    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        ' Copied first because closing a form changes OpenForms.
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' A message box shows up as a form whose type is named MessageBoxForm; its text is
            ' read from the non-public msgbox_text field before closing.
            If open.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                open.Close()
            ElseIf open.Modal AndAlso open.AcceptButton IsNot Nothing Then
                open.Controls.OfType(Of TextBox)().First().Text = InputAnswer
                CType(open.AcceptButton, Button).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>Taps a control as the user does: its Click handlers run.</summary>
    Sub Tap(ByVal control As Control)
        ' OnClick is protected, so it is called by reflection. This raises Click for controls
        ' without PerformClick, such as PictureBox and Label.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs a private event handler that nothing public reaches, such as a timer's tick.</summary>
    Sub Fire(ByVal target As Object, ByVal handler As String)
        ' The named method must be a non-public instance method declared on the target's own type
        ' and taking (sender, EventArgs); sender is passed as Nothing.
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>Lets the forms' own timers and painting run until the condition holds.</summary>
    Function Pump(ByVal condition As Func(Of Boolean)) As Boolean
        ' Waits up to 10 seconds and returns the condition's last value for the caller to assert.
        ' Pump(Function() False) therefore simply pumps for the full 10 seconds.
        Dim deadline As Date = Now.AddSeconds(10)
        While Not condition() AndAlso Now < deadline
            ' DoEvents lets queued messages run, including the program's timer ticks and the
            ' responder above.
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return condition()
    End Function

    ''' <summary>Connects the way the user does, from startup's connect picture.</summary>
    Sub Connect()
        Forms.startup.Show()
        Tap(Forms.startup.PictureBox2)
    End Sub

    ''' <summary>
    ''' Opens a new connection per call and returns the first column of the first row, or Nothing
    ''' when the batch returns no rows.
    ''' </summary>
    Function Sql(ByVal statement As String) As Object
        Using connection As New SqlConnection("Data Source=catalogdb.0000000.dbhost.example; Initial Catalog=cabxpress; User ID=test; Password=test;")
            connection.Open()
            Return New SqlCommand(statement, connection).ExecuteScalar()
        End Using
    End Function

    Function ReadFile(ByVal name As String) As String()
        ' Relative to the current device folder, so it reads what the program wrote during this
        ' Run.
        Return File.ReadAllLines(Path.Combine(Environment.CurrentDirectory, name))
    End Function

    Sub WebUp()
        web = Start("python3", "-u -m http.server 80 --bind 127.0.0.1 --directory """ & Root & "/tests/web""", 80)
    End Sub

    Sub WebDown()
        ' Tests call this to take the web server away and WebUp to bring it back.
        web.Kill()
        web.WaitForExit()
    End Sub

    Function Start(ByVal program As String, ByVal arguments As String, ByVal port As Integer) As Process
        ' Without this check, the polling loop below would succeed against the old listener and
        ' hide a failed start.
        If Listening(port) Then Throw New InvalidOperationException("port " & port & " is taken: stop the start command's stand-ins first")
        ' Redirection needs UseShellExecute False.
        Dim info As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        Dim started As Process = Process.Start(info)
        AddHandler started.ErrorDataReceived, Sub(s, e)
                                                  SyncLock WebRequests
                                                      ' Data is Nothing once the stream ends, so that call
                                                      ' adds nothing.
                                                      If e.Data IsNot Nothing Then WebRequests.Add(e.Data)
                                                  End SyncLock
                                              End Sub
        started.BeginErrorReadLine()
        ' Standard output is drained even though nothing reads the lines, which keeps a full pipe
        ' from blocking the child.
        started.BeginOutputReadLine()
        ' Polls every 100 ms and gives up after 20 seconds.
        Dim deadline As Date = Now.AddSeconds(20)
        While Not Listening(port)
            If Now > deadline Then Throw New InvalidOperationException(program & " did not listen on port " & port)
            Thread.Sleep(100)
        End While
        Return started
    End Function

    Private Function Listening(ByVal port As Integer) As Boolean
        Try
            ' A TCP connect to localhost succeeds only if something listens on the port; a refused
            ' connection raises SocketException and gives False.
            Using probe As New TcpClient("localhost", port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function
End Module
