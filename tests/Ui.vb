Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the windows as a user does: raises a control's own events, lets the program work, and
''' answers the dialogs it shows.
''' </summary>
Friend Module Ui

    ''' <summary>
    ''' The port of the stand-in server, which the program reaches through http_proxy.
    ''' </summary>
    Public ReadOnly ProxyPort As Integer = FreePort()

    Private Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
        Return port
    End Function

    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly mainThread As Thread = StartMainThread()

    ' Mono's windows answer to the thread that made the first of them, so every test runs on
    ' this one thread, as a program's main thread.
    Private Function StartMainThread() As Thread
        Dim main As New Thread(Sub()
                                   SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                   For Each test As Action In work.GetConsumingEnumerable()
                                       test()
                                   Next
                               End Sub)
        main.IsBackground = True
        main.SetApartmentState(ApartmentState.STA)
        main.Start()
        Return main
    End Function

    ''' <summary>
    ''' Runs the test on the main thread and waits for it.
    ''' </summary>
    Public Sub Run(ByVal test As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEvent(False)
        work.Add(Sub()
                     Try
                         test()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     End Try
                     done.Set()
                 End Sub)
        done.WaitOne()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Calls the control's protected On... method for the event, so that its handlers run as the
    ''' program wires them.
    ''' </summary>
    Public Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        target.GetType().GetMethod(method, flags, Nothing, New Type() {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>
    ''' Presses the mouse on the window at (10,10), moves it to (15,12) and lets go, then moves on.
    ''' </summary>
    Public Sub Drag(ByVal window As Form)
        Raise(window, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(window, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 15, 12, 0))
        Raise(window, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 15, 12, 0))
        Raise(window, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 40, 40, 0))
    End Sub

    ''' <summary>
    ''' Lets the program handle its messages until the condition holds; fails after 20 seconds.
    ''' </summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(20)
        Do Until condition()
            Assert.True(DateTime.Now < deadline, "timed out")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' The text of a message box that the program showed.
    ''' </summary>
    Public Function MessageText(ByVal box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
    End Function

    ''' <summary>
    ''' Starts the stand-in server on ProxyPort, with the update file where one is given.
    ''' </summary>
    Public Function StartServer(ByVal ParamArray zip() As String) As Process
        Dim server As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Server.exe")
        Dim info As New ProcessStartInfo("mono", """" & server & """ " & ProxyPort & " " & String.Join(" ", zip))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Dim started As Process = Process.Start(info)
        started.StandardOutput.ReadLine()
        Return started
    End Function

    ''' <summary>
    ''' The update window works beside the program that runs it (Application.StartupPath), which in
    ''' the test host is the host's own folder. So there this runs the named test of
    ''' UpdateWindowTests again in Tests.exe, beside App.exe, and gives what it printed; in Tests.exe
    ''' it gives Nothing, and the test goes on.
    ''' </summary>
    Public Function BesideApp(ByVal test As String) As String
        If Assembly.GetEntryAssembly() Is GetType(Ui).Assembly Then Return Nothing
        Dim tests As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Tests.exe")
        Dim info As New ProcessStartInfo("mono", """" & tests & """ " & test)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using child As Process = Process.Start(info)
            Dim output As Task(Of String) = child.StandardOutput.ReadToEndAsync()
            If Not child.WaitForExit(60000) Then child.Kill()
            Assert.True(child.WaitForExit(60000) AndAlso child.ExitCode = 0, output.Result)
            Return output.Result
        End Using
    End Function

    ''' <summary>
    ''' While it lives, answers each dialog that the program shows, on whatever thread, and keeps
    ''' the dialogs it answered.
    ''' </summary>
    Public Class Dialogs
        Implements IDisposable

        Public ReadOnly Answered As New List(Of Form)
        Private ReadOnly answer As DialogResult
        Private WithEvents ticker As New System.Windows.Forms.Timer With {.Interval = 50}

        Public Sub New(ByVal answer As DialogResult)
            Me.answer = answer
            ticker.Start()
        End Sub

        Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
            Dim open() As Form
            Try
                open = Application.OpenForms.Cast(Of Form)().ToArray()
            Catch ex As InvalidOperationException
                Return ' a dialog came or went on another thread meanwhile
            End Try
            For Each dialog As Form In open
                If dialog.Modal AndAlso dialog.Visible AndAlso Not Answered.Contains(dialog) Then
                    Answered.Add(dialog)
                    dialog.BeginInvoke(New MethodInvoker(Sub() dialog.DialogResult = answer))
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ticker.Dispose()
        End Sub
    End Class

End Module
