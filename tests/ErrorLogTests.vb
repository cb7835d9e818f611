Imports System.Diagnostics
Imports System.Reflection
Imports quaranex

' The error log dialog's Send, against the support server's stand-in (stubs/ErrorLogServer).
Public Class ErrorLogTests
    Implements IDisposable

    ''' <summary>
    ''' Random folder under the temp path, given to the server process as its upload folder. The
    ''' tests never create it themselves, and Dispose removes it only if it exists.
    ''' </summary>
    Private ReadOnly _uploads As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly _log As String = Application.StartupPath & StringResources.LookupString(-2049134068)
    Private _server As Process

    Public Sub New()
        ' A Windows Forms synchronization context sends the send worker's completion events back
        ' to this thread. They run while Send pumps messages.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        AppState.ErrorLogSent = False
        If File.Exists(_log) Then File.Delete(_log)
        ' Each test starts with a fresh log that holds one entry, and with ErrorLogSent cleared.
        DiagnosticLog.WriteDetailedLog("Test", "a logged error")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _server IsNot Nothing Then _server.Kill()
        If File.Exists(_log) Then File.Delete(_log)
        If Directory.Exists(_uploads) Then Directory.Delete(_uploads, True)
        ' Clearing the default proxy keeps later tests from going through a port this test used.
        Net.WebRequest.DefaultWebProxy = Nothing
    End Sub

    ' The program reaches the server through a proxy on this machine, as the start command's http_proxy does
    Private Sub UseProxyPort(ByVal port As Integer)
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & port)
    End Sub

    ''' <summary>
    ''' Binding to port 0 makes the system pick an unused loopback port, which is read back and
    ''' released. SendWithNoServerKeepsTheLog relies on nothing listening there afterwards.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    ' Presses Send, answers the message box it may show, and waits for the upload to end
    Private Shared Function Send() As Integer
        Dim form As fErrorLog = quaranex.My.MyProject.Forms.fErrorLog
        Dim shown As Integer = 0
        ' Every 50 ms, looks for open message boxes and answers each with OK, counting them.
        ' ToArray takes a snapshot because closing a box changes OpenForms.
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                                        shown += 1
                                        box.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        closer.Start()
        ' btnSend_Click is private, so it is called through reflection with the form as sender.
        form.GetType().GetMethod("btnSend_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {form, EventArgs.Empty})
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        ' AndAlso binds before OrElse. The loop runs while the worker is busy, or while the button
        ' is disabled and the form is still open, for at most 30 seconds.
        While (form.bwSend.IsBusy OrElse Not form.btnSend.Enabled AndAlso Not form.IsDisposed) AndAlso DateTime.Now < deadline
            Application.DoEvents()
        End While
        closer.Stop()
        Return shown
    End Function

    ' Starts the stand-in with these allowed users (USER:MAC:MESSAGE) and points the program at it
    Private Sub StartServer(ByVal ParamArray allowed() As String)
        Dim port As Integer = FreePort()
        Dim server As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "ErrorLogServer", "bin", "Debug", "net48", "ErrorLogServer.exe"))
        ' Runs the server under mono with the port, the upload folder, two fixed errorlog
        ' arguments and each allowed entry in quotes.
        _server = Process.Start(New ProcessStartInfo("mono", """" & server & """ " & port & " """ & _uploads & """ errorlog errorlog " & String.Join(" ", allowed.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the server prints its first line, so the proxy is set only after that.
        _server.StandardOutput.ReadLine()
        UseProxyPort(port)
    End Sub

    <Fact>
    Public Sub SendUploadsTheLogAndDeletesIt()
        StartServer()
        Dim logText As String = File.ReadAllText(_log)
        Assert.Equal(1, Send())
        ' The single uploaded file must hold the same text as the log had before sending.
        Assert.Equal(logText, File.ReadAllText(Directory.GetFiles(_uploads).Single()))
        Assert.False(File.Exists(_log))
        Assert.True(AppState.ErrorLogSent)
    End Sub

    <Fact>
    Public Sub AnAllowedUserGetsTheServersMessageAndKeepsTheLog()
        ' The allowed entry pairs the current user name with the first network interface's
        ' address.
        Dim mac As String = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress().ToString()
        StartServer(Environment.UserName & ":" & mac & ":Please write to us")
        Assert.Equal(1, Send())
        Assert.True(File.Exists(_log))
        ' For an allowed user nothing is uploaded, yet ErrorLogSent is still set.
        Assert.Empty(Directory.GetFiles(_uploads))
        Assert.True(AppState.ErrorLogSent)
    End Sub

    <Fact>
    Public Sub SendWithNoServerKeepsTheLog()
        ' The proxy points at a free port with no listener, so the upload cannot connect. No box
        ' is expected, and the Send button must be enabled again.
        UseProxyPort(FreePort())
        Assert.Equal(0, Send())
        Assert.True(File.Exists(_log))
        Assert.False(AppState.ErrorLogSent)
        Assert.True(quaranex.My.MyProject.Forms.fErrorLog.btnSend.Enabled)
    End Sub

End Class
