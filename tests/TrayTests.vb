Imports System.Reflection

''' <summary>
''' The tray agent's jobs, through the Tray form as the program loads it and its own menu and timer.
''' A Tray is never closed here: its HandleDestroyed ends the process.
''' </summary>
Public Class TrayTests
    Implements IDisposable

    Private tray As Tray

    ''' <summary>
    ''' The icon goes while the test's thread still runs messages; left to its finalizer it hangs
    ''' the runner's unload.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If tray Is Nothing Then Exit Sub
        tray.NotifyIcon1.Visible = False
        tray.NotifyIcon1.Dispose()
        tray.Hide()
    End Sub

    ''' <summary>
    ''' A detected plugin "Test App" watching cstest.exe: group 1 (selected) deletes a.log,
    ''' group 2 (not selected by default) b.log; and "Quiet", which watches nothing.
    ''' </summary>
    Private Function StartTray(place As TestPlace) As Tray
        Directory.CreateDirectory(place.Root & "/data")
        IO.File.WriteAllText(place.Root & "/data/a.log", New String("x"c, 1000))
        IO.File.WriteAllText(place.Root & "/data/b.log", New String("x"c, 500))
        For Each name As String In {"app", "quiet"}
            place.Plugin(name, "[GENERAL]", "TITLE=" & If(name = "app", "Test App", "Quiet"), "UID=" & name.ToUpper(), "GROUPS-COUNT=2", "DETECTION-RULES-COUNT=1",
                "[DETECTION-RULES]", "RULE-1-PARAMETER-COMMAND=FOLDX", "RULE-1-PARAMETER-P1=" & place.Root & "/data",
                "RULE-1-PARAMETER-EXE-TRAYMONITORING=" & If(name = "app", "cstest.exe", ""),
                "[GROUP-1]", "TITLE=Logs", "ONDELETE-1=FILE " & place.Root & "/data/a.log",
                "[GROUP-2]", "TITLE=Kept", "SELECTED-BY-DEFAULT=NO", "ONDELETE-1=FILE " & place.Root & "/data/b.log")
            IO.File.Copy(Detection.imagesFolder & "/logo120.png", Detection.pluginsFolder & "/" & name & ".png")
        Next
        sysCore.sSave("Detected", "app.ini|quiet.ini|", "Apps Detection")
        sysCore.sSave("DetectedTime", "1", "Apps Detection")
        Dim t As New Tray()
        tray = t
        t.Show()
        t.runningApps.Enabled = False
        t.refreshInstalledAppsArray.Enabled = False
        Return t
    End Function

    Private Shared Function Tray_(t As Tray, method As String, ParamArray args() As Object) As Object
        Return GetType(Tray).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, args)
    End Function

    ''' <summary>
    ''' Clicks the plugin's sub-menu item whose tag starts with the action code, as the menu does.
    ''' </summary>
    Private Shared Sub ClickPluginItem(t As Tray, title As String, action As String)
        Tray_(t, "ReBuildPopupMenu")
        Dim nested = t.ContextMenuStrip1.Items.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = title)
        Dim item = nested.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) ("" & i.Tag).StartsWith(action))
        Tray_(t, "SubMenu_Click", nested, New ToolStripItemClickedEventArgs(item))
    End Sub

    ''' <summary>
    ''' Waits for the balloon (workers show theirs through the form's thread) and gives title | text.
    ''' </summary>
    Private Shared Function Balloon(t As Tray) As String
        Dim until As Date = Now.AddSeconds(30)
        While t.NotifyIcon1.BalloonTipText = "" And Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return t.NotifyIcon1.BalloonTipTitle & " | " & t.NotifyIcon1.BalloonTipText
    End Function

    Private Shared Function MenuItem(t As Tray, code As String) As ToolStripItem
        Return t.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().FirstOrDefault(Function(i) i.Text = sysCore.getTranslation(code))
    End Function

    <Fact>
    Public Sub MenuListsDetectedPluginsWithTheirJobsAndGreysTurnOff()
        Using place As New TestPlace()
            sysCore.sSave("DisableTurnOff", "Yes")
            Dim t As Tray = StartTray(place)
            Tray_(t, "ReBuildPopupMenu")
            Dim plugins = t.ContextMenuStrip1.Items.OfType(Of ToolStripMenuItem)().Where(Function(i) i.HasDropDownItems).ToList()
            Assert.Equal({"Test App", "Quiet"}, plugins.Select(Function(i) i.Text).ToArray())
            Dim tags = plugins(0).DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) Left(CStr(i.Tag), 4)).Where(Function(s) s <> "").ToArray()
            Assert.Equal({"ACT2", "ACT4", "ACT1", "ACT3"}, tags)
            ' A plugin with no program to watch offers a disabled line instead of the two options.
            Dim quiet = plugins(1).DropDownItems.Cast(Of ToolStripItem)().Last()
            Assert.Equal(sysCore.getTranslation("186"), quiet.Text)
            Assert.False(quiet.Enabled)
            Assert.False(MenuItem(t, "204").Enabled)
            Assert.NotNull(MenuItem(t, "C010"))
            sysCore.sSave("DisableTurnOff", "")
            Tray_(t, "ReBuildPopupMenu")
            Assert.True(MenuItem(t, "204").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MeasuringOnePluginShowsItsBytesAndDeletesNothing()
        Using place As New TestPlace()
            Dim t As Tray = StartTray(place)
            ClickPluginItem(t, "Test App", "ACT2")
            Assert.Equal("1 000 bytes | of traces found in Test App.", Balloon(t))
            Assert.True(IO.File.Exists(place.Root & "/data/a.log"))
            ' A running program named by an earlier rule forbids it, whatever a later rule finds.
            Dim plugin As String = Detection.pluginsFolder & "/app.ini"
            sysCore.writeINI("CLOSE-BEFORE-CLEANUP", "RULE-1", "UNAVAILABLE IFEXE cstest.exe", plugin)
            sysCore.writeINI("CLOSE-BEFORE-CLEANUP", "RULE-2", "UNAVAILABLE IFEXE absent.exe", plugin)
            IO.File.Copy("/bin/sleep", place.Root & "/cstest.exe")
            Using p As Process = Process.Start(New ProcessStartInfo(place.Root & "/cstest.exe", "60") With {.UseShellExecute = False})
                Threading.Thread.Sleep(300)
                t.NotifyIcon1.BalloonTipText = ""
                ClickPluginItem(t, "Test App", "ACT2")
                Assert.Equal("Test App | " & sysCore.getTranslation("192"), Balloon(t))
                p.Kill()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DeletingOnePluginRemovesOnlyItsSelectedGroups()
        Using place As New TestPlace()
            Dim t As Tray = StartTray(place)
            ClickPluginItem(t, "Test App", "ACT4")
            Assert.Equal("Test App - 1 000 bytes | " & sysCore.getTranslation("194"), Balloon(t))
            Assert.False(IO.File.Exists(place.Root & "/data/a.log"))
            Assert.True(IO.File.Exists(place.Root & "/data/b.log"))
        End Using
    End Sub

    ''' <summary>
    ''' Runs a copy of sleep named cstest.exe, lets the tray's timer see it running, ends it, and
    ''' lets the timer see it closed.
    ''' </summary>
    Private Shared Sub WatchedProgramRunsAndCloses(t As Tray, place As TestPlace)
        IO.File.Copy("/bin/sleep", place.Root & "/cstest.exe")
        Dim p As Process = Process.Start(New ProcessStartInfo(place.Root & "/cstest.exe", "60") With {.UseShellExecute = False})
        Threading.Thread.Sleep(300)
        Tray_(t, "runningApps_Tick", Nothing, EventArgs.Empty)
        p.Kill()
        p.WaitForExit()
        Tray_(t, "runningApps_Tick", Nothing, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub NotificationMeasuresWhenTheWatchedProgramCloses()
        Using place As New TestPlace()
            Dim t As Tray = StartTray(place)
            ClickPluginItem(t, "Test App", "ACT1")
            Assert.Equal("Yes", sysCore.sGet("Notification-APP", "Tray"))
            WatchedProgramRunsAndCloses(t, place)
            ' No wait set: it is stored as 0 minutes and the report comes at once.
            Assert.Equal("Test App - 1 000 bytes | " & sysCore.getTranslation("187").Replace("<ycms1>", "0").Replace("<ycms2>", "0"), Balloon(t))
            Assert.Equal("0", sysCore.sGet("Mins2pass-SinceClosedApp"))
            Assert.True(IO.File.Exists(place.Root & "/data/a.log"))
            ClickPluginItem(t, "Test App", "ACT1")
            Assert.Equal("", sysCore.sGet("Notification-APP", "Tray"))
        End Using
    End Sub

    <Fact>
    Public Sub AutoCleanDeletesWhenTheWatchedProgramClosesAndTurnsNotificationOff()
        Using place As New TestPlace()
            Dim t As Tray = StartTray(place)
            ClickPluginItem(t, "Test App", "ACT1")
            ClickPluginItem(t, "Test App", "ACT3")
            Assert.Equal("Yes", sysCore.sGet("AutoClean-APP", "Tray"))
            Assert.Equal("", sysCore.sGet("Notification-APP", "Tray"))
            WatchedProgramRunsAndCloses(t, place)
            Assert.Equal("Test App - 1 000 bytes | " & sysCore.getTranslation("194"), Balloon(t))
            Assert.False(IO.File.Exists(place.Root & "/data/a.log"))
        End Using
    End Sub

    <Fact>
    Public Sub MeasureAllAddsUpEveryPlugin()
        Using place As New TestPlace()
            Dim t As Tray = StartTray(place)
            Tray_(t, "ReBuildPopupMenu")
            MenuItem(t, "200").PerformClick()
            ' Both plugins measure the same a.log.
            Assert.Equal("2 000 bytes | " & sysCore.getTranslation("199"), Balloon(t))
            Assert.True(IO.File.Exists(place.Root & "/data/a.log"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAllCleansEveryPlugin()
        Using place As New TestPlace()
            Dim t As Tray = StartTray(place)
            Tray_(t, "ReBuildPopupMenu")
            MenuItem(t, "201").PerformClick()
            Assert.Equal("Deleted 1 000 bytes | " & sysCore.getTranslation("202"), Balloon(t))
            Assert.False(IO.File.Exists(place.Root & "/data/a.log"))
            Assert.True(IO.File.Exists(place.Root & "/data/b.log"))
        End Using
    End Sub

    <Fact>
    Public Sub StartupRunWithShowAppOnStartupCleansAtOnce()
        Using place As New TestPlace()
            sysCore.sSave("ShowAppOnStartup", "Yes")
            Dim t As Tray = StartTray(place)
            Assert.Equal("Deleted 1 000 bytes | " & sysCore.getTranslation("202"), Balloon(t))
            Assert.False(IO.File.Exists(place.Root & "/data/a.log"))
        End Using
    End Sub

End Class
