Imports System.Net

''' <summary>
''' The protocolN starts and the first-run record, through sysConnect as the program's start calls
''' it. The dialogs are answered by a timer, as a user would.
''' </summary>
Public Class ConnectTests

    ''' <summary>
    ''' A local stand-in for the vendor script: answers Answer and keeps each request (address and
    ''' body).
    ''' </summary>
    Private Class Service
        Implements IDisposable
        ''' <summary>
        ''' Read on the serving thread at each request, so a test can change it between runs.
        ''' </summary>
        Public Answer As String = ""
        ''' <summary>
        ''' One entry per request: the raw URL, a space, then the body. It is locked because the
        ''' serving thread adds entries while the test reads them.
        ''' </summary>
        Public ReadOnly Requests As New List(Of String)
        Public ReadOnly Url As String
        Private ReadOnly listener As New HttpListener()

        Public Sub New()
            ' Port 0 lets the system pick a free port. The probe is released before the
            ' HttpListener binds to that port.
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            ' Any path under the prefix reaches the listener; the program's queries and posts go
            ' to this one.
            Url = "http://127.0.0.1:" & port & "/jupiter.pl"
            listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            listener.Start()
            ' Serve runs on a pool thread, so it keeps answering while the test thread sits in a
            ' dialog's modal loop.
            Threading.Tasks.Task.Run(AddressOf Serve)
        End Sub

        Private Sub Serve()
            Try
                Do
                    ' Blocks until a request comes. Once Dispose closes the listener it throws,
                    ' and the empty Catch ends the loop.
                    Dim ctx = listener.GetContext()
                    Using reader As New StreamReader(ctx.Request.InputStream)
                        SyncLock Requests
                            ' A GET has an empty body, so an update check is stored as its query
                            ' URL with a trailing space; feedback shows its form-encoded body.
                            Requests.Add(ctx.Request.RawUrl & " " & reader.ReadToEnd())
                        End SyncLock
                    End Using
                    Dim body() As Byte = Text.Encoding.UTF8.GetBytes(Answer)
                    ctx.Response.OutputStream.Write(body, 0, body.Length)
                    ctx.Response.Close()
                Loop
            Catch
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Close()
        End Sub
    End Class

    ''' <summary>
    ''' Runs a protocol; each dialog it opens is handed to answer once, and its texts are returned.
    ''' </summary>
    Private Shared Function Run(protocol As String, answer As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)
        ' A Windows Forms timer ticks on the test thread. ShowDialog's modal loop keeps pumping
        ' messages, so ticks fire while runProtocol waits inside a dialog.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
            ' A closing dialog may still be listed for a moment, so handled makes each form get
            ' answered only once.
            Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal And Not handled.Contains(x))
            If f Is Nothing Then Exit Sub
            handled.Add(f)
            ' Records the texts of the form's own visible controls that have text, joined by " / "
            ' in control order.
            seen.Add(String.Join(" / ", f.Controls.Cast(Of Control)().Where(Function(c) c.Visible And c.Text <> "").Select(Function(c) c.Text)))
            answer(f)
        End Sub
        ' Started before runProtocol, because that call does not return until its dialogs close.
        tm.Start()
        ' True means the protocol was recognised; the call ends when its dialog closes.
        Assert.True(sysConnect.runProtocol(protocol))
        tm.Dispose()
        Return seen
    End Function

    ''' <summary>
    ''' Setting DialogResult on a modal form closes it with that result.
    ''' </summary>
    Private Shared ReadOnly Ok As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.OK

    <Fact>
    Public Sub VersionsCompareAsNumbers()
        ' "1.0.10" is newer because 10 > 9 in the third part; "1.0" and "1.0.0" tie because a
        ' missing part counts as 0.
        Assert.True(sysConnect.isNewerVersion("1.0.10", "1.0.9"))
        Assert.False(sysConnect.isNewerVersion("1.0.9", "1.0.10"))
        Assert.True(sysConnect.isNewerVersion("10", "9.9.9"))
        Assert.False(sysConnect.isNewerVersion("1.0", "1.0.0"))
    End Sub

    <Fact>
    Public Sub UpdateCheckRecordsWhatTheServiceAnswersForTheDashboard()
        Using place As New TestPlace(), service As New Service()
            sysSettings.sysProtocolScriptOnTheWeb = service.Url
            service.Answer = "99.0.0"
            ' The first dialog seen is the result message of the update check.
            Assert.Contains("99.0.0", Run("protocol1", Ok)(0))
            Assert.Equal(2, sysCore.whichUPDATEavailable())
            Assert.Contains("action=update", service.Requests(0))
            Assert.Contains("version=" & sysCore.getApplicationVersion(True), service.Requests(0))
            service.Answer = "99.0.0" & vbLf & "IMPORTANT"
            Run("protocol1", Ok)
            Assert.Equal(3, sysCore.whichUPDATEavailable())
            service.Answer = sysCore.getApplicationVersion(True)
            Run("protocol1", Ok)
            Assert.Equal(0, sysCore.whichUPDATEavailable())
            ' A service that cannot be reached leaves the last result.
            sysCore.sSave("UpdateAvailable", 2)
            ' Nothing listens on port 1, so the request fails and the catch branch runs without
            ' saving.
            sysSettings.sysProtocolScriptOnTheWeb = "http://127.0.0.1:1/jupiter.pl"
            Assert.Contains("could not be reached", Run("protocol1", Ok)(0))
            Assert.Equal(2, sysCore.whichUPDATEavailable())
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseAnswersUnpaidAndLeavesPROLocked()
        Using place As New TestPlace()
            Assert.False(sysConnect.askActivationService())
            Assert.Contains("PRO features stay locked", Run("protocol8", Ok)(0))
            Assert.False(sysCore.softwareActivated)
            ' The test runner was started without a protocol argument, and other words are no protocol.
            Assert.False(sysConnect.sysInitialization(Nothing))
            Assert.False(sysConnect.runProtocol("tray"))
        End Using
    End Sub

    <Fact>
    Public Sub FeedbackIsPostedToTheServiceWithItsText()
        Using place As New TestPlace(), service As New Service()
            sysSettings.sysProtocolScriptOnTheWeb = service.Url
            service.Answer = "OK"
            Run("protocol13", Sub(f)
                                             ' The feedback box gets its text and OK; any other
                                             ' form is closed.
                                             If TypeOf f Is sysMsgBox Then CType(f, sysMsgBox).textField.Text = "Nice & quick" : f.DialogResult = DialogResult.OK Else f.Close()
                                         End Sub)
            Assert.Contains("action=feedback", service.Requests(0))
            ' UploadValues form-encodes the fields: the spaces become "+" and "&" becomes "%26".
            Assert.Contains("text=Nice+%26+quick", service.Requests(0))
            ' Cancel sends nothing.
            Run("protocol13", Sub(f) f.DialogResult = DialogResult.Cancel)
            ' Cancel makes sendFeedback return before posting, so only the first request exists.
            Assert.Equal(1, service.Requests.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AboutBoxShowsVersionAndStaffWithTheirLinks()
        Using place As New TestPlace()
            Dim links As New List(Of String)
            Dim seen = Run("protocol10", Sub(f)
                                             links.AddRange(f.Controls.OfType(Of LinkLabel)().Select(Function(l) CStr(l.Tag)))
                                             f.DialogResult = DialogResult.OK
                                         End Sub)
            Assert.Contains(JupiterSettings.softwareTitle & " " & sysCore.getApplicationVersion(True), seen(0))
            Assert.Contains("Ahmet Sample - Turkish translation", seen(0))
            ' Records ending in "|" have an empty link and become plain labels; the others are
            ' expected as links, in their list order.
            Assert.Equal(sysSettings.namesOfStaff.Where(Function(s) Not s.EndsWith("|")).Select(Function(s) s.Split("|"c)(2)).ToArray(), links.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub FirstRunDayIsRecordedOnce()
        Using place As New TestPlace()
            Dim stats As String = sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "/stats.txt"
            sysConnect.postInitialization(Nothing)
            Assert.Equal(Date.Now.ToShortDateString(), sysCore.readINI("START", "DAY", stats))
            ' The stored time must fall within the last 60 seconds.
            Assert.InRange(CLng(sysCore.readINI("START", "DAY-UNIX", stats)), sysCore.getUnixTime(Date.UtcNow) - 60, sysCore.getUnixTime(Date.UtcNow))
            ' A day already present, written here by the test, keeps postInitialization from
            ' overwriting it.
            sysCore.writeINI("START", "DAY", "1/1/2020", stats)
            sysConnect.postInitialization(Nothing)
            Assert.Equal("1/1/2020", sysCore.readINI("START", "DAY", stats))
        End Using
    End Sub

End Class
