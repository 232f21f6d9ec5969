' Runs a hidden form whose only visible part is a notification-area icon with a context menu built
' from the plugin INI files listed in stored settings. One timer reloads the plugin list when its
' stored detection time changes. Another timer polls running processes against the executables
' that plugins mark for tray monitoring; when a watched executable stops, background workers
' measure or clean that plugin's groups and report the total in a balloon tip. supportedPlugins
' feeds both the menu and the watch list, monitoredEXES and its two parallel arrays hold one entry
' per watched rule, and onlineApps records when each watched executable was first seen running.
' Each plugin menu item carries a four-character action code followed by the plugin path in its
' Tag, which SubMenu_Click splits apart.
Imports System.Threading
Imports System.ComponentModel
Imports System.Diagnostics.Process
Imports System.Drawing

Public Class Tray

    Private Declare Function ExitWindowsEx Lib "user32" (ByVal dwOptions As Integer, ByVal dwReserved As Integer) As Integer
    ''' <summary>
    ''' Full INI paths built from the "Detected" setting. Declared with bound -1 so it starts as an
    ''' empty array and For Each loops over it do nothing until it is loaded.
    ''' </summary>
    Dim supportedPlugins(-1) As String
    ''' <summary>
    ''' Upper-cased main module names of the processes seen at the last runningApps tick, rebuilt
    ''' from scratch on every tick.
    ''' </summary>
    Dim runningEXES(-1) As String
    ''' <summary>
    ''' The same index in monitoredEXES, monitoredEXESfileNames and monitoredEXESuids describes one
    ''' monitoring rule: the upper-cased executable, the plugin INI path and the plugin UID. A
    ''' plugin with several such rules has one entry per rule.
    ''' </summary>
    Dim monitoredEXES(-1) As String
    Dim monitoredEXESfileNames(-1) As String
    Dim monitoredEXESuids(-1) As String
    ''' <summary>
    ''' Entries have the form "EXE,unixtime" and are added on the first tick an executable is seen
    ''' running. When it closes, the entry is overwritten with "-,time" so it can no longer match
    ''' any executable name.
    ''' </summary>
    Dim onlineApps(-1) As String
    ''' <summary>
    ''' Starts as Nothing, so the first getInstalledApps2array call never equals the loaded time
    ''' ("NA" or a stored value) and always loads the list.
    ''' </summary>
    Dim lastTimeDetectedAppsWasRetreivedFromRegistry As String

    ''' <summary>
    ''' Disposing the icon removes it from the notification area before End stops the whole process.
    ''' </summary>
    Private Sub Tray_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        NotifyIcon1.Dispose()
        End
    End Sub

    ''' <summary>
    ''' Carries one job to bw_processOnAppClose: minutes is the minute count shown in the report
    ''' text, and deleteNow chooses cleaning (True) over measuring (False).
    ''' </summary>
    Private Class ArgumentType
        ''' <summary>
        ''' Full INI path of the plugin to run, taken from monitoredEXESfileNames or from a menu
        ''' item's Tag.
        ''' </summary>
        Public pluginPath As String
        Public minutes As Integer
        Public deleteNow As Boolean
    End Class

    Private Sub Tray_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The form is shrunk to 1x1 and placed just past the primary screen's working area, so
        ' only the tray icon is visible.
        Me.Width = 1
        Me.Height = 1
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width + 10
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height + 10

        ' Reports the bitness of this process, not of the operating system.
        Dim arch As String : If Environment.Is64BitProcess = True Then arch = "64bit" Else arch = "32bit"
        Dim adminStatus As String : If sysCore.isRunningAsAdministrator = True Then adminStatus = " / " & sysCore.getTranslation("167") Else adminStatus = ""

        Me.Text = softwareTitle & " " & sysCore.getApplicationVersion(True) & " / " & arch & adminStatus

        ' Both folders must be known before the menu is built, because menu images come from
        ' imagesFolder and plugin paths are prefixed with pluginsFolder.
        detectImagesFolder()
        detectPluginsfolder()

        NotifyIcon1.Visible = True
        NotifyIcon1.Text = softwareTitle & " " & sysCore.getApplicationVersion(True) & " / " & arch & adminStatus
        NotifyIcon1.Icon = My.Resources.trayIdle
        ' supportedPlugins has to be filled before getListOfMonitoredExes reads it, so this order
        ' matters.
        getInstalledApps2array()
        getListOfMonitoredExes()
        refreshInstalledAppsArray.Enabled = True

        ReBuildPopupMenu()
        ' With ShowAppOnStartup set to "Yes", every plugin is cleaned synchronously during load
        ' and a summary balloon is shown. AndThenQuit then ends the process after the wait below.
        If sGet("ShowAppOnStartup", "") = "Yes" Then
            DelAllPlugins()
            If sGet("AndThenQuit", "") = "Yes" Then
                ' Waits 10 seconds after the result balloon is shown before the icon is hidden and
                ' the process ends; messages are let through meanwhile, so the balloon is drawn.
                For w = 1 To 200 : Application.DoEvents() : System.Threading.Thread.Sleep(50) : Next
                NotifyIcon1.Visible = False
                Me.Dispose()
                End
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a second, argument-less instance of this same executable.
    ''' </summary>
    Private Sub startAnApp()
        System.Diagnostics.Process.Start(Application.ExecutablePath)
    End Sub

    ''' <summary>
    ''' Yes creates a Startup-folder shortcut that runs cleanspace.exe with the "tray" argument, so
    ''' the agent comes back at logon. No deletes that shortcut if it exists. Either way the icon is
    ''' hidden and the process ends.
    ''' </summary>
    Private Sub exitTRAY()
        If MsgBox(getTranslation("168"), MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            createAppShortcut(System.Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Clean Space Tray Agent.lnk", Application.StartupPath, "cleanspace.exe", "tray")
        Else
            If sysCore.checkFile(System.Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Clean Space Tray Agent.lnk") = True Then
                Global.Microsoft.VisualBasic.FileSystem.Kill(System.Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\Clean Space Tray Agent.lnk")
            End If
        End If
        NotifyIcon1.Visible = False
        Me.Dispose()
        End
    End Sub

    ''' <summary>
    ''' This and the next two launchers pass a "protocolN" argument to a new instance of this
    ''' executable, which does the actual work.
    ''' </summary>
    Private Sub startUpdatesCheck()
        System.Diagnostics.Process.Start(Application.ExecutablePath, "protocol1")
    End Sub

    Private Sub startAboutWindow()
        System.Diagnostics.Process.Start(Application.ExecutablePath, "protocol10")
    End Sub

    Private Sub startActivationCheck()
        System.Diagnostics.Process.Start(Application.ExecutablePath, "protocol8")
    End Sub

    ''' <summary>
    ''' Called on every icon click, so changes to settings, activation state or the plugin list show
    ''' up the next time the menu opens. Backslashes in image paths are turned into forward slashes
    ''' before loading.
    ''' </summary>
    Private Sub ReBuildPopupMenu()
        ContextMenuStrip1.Items.Clear()
        ContextMenuStrip1.Items.Clear()
        ContextMenuStrip1.Items.Add(getTranslation("169"), Image.FromFile((imagesFolder & "\menu-minus.png").Replace("\", "/")), AddressOf exitTRAY)

        ContextMenuStrip1.Items.Add(getTranslation("C009"), Image.FromFile((imagesFolder & "\menu-about.png").Replace("\", "/")), AddressOf startAboutWindow)
        ContextMenuStrip1.Items.Add(getTranslation("C008"), Image.FromFile((imagesFolder & "\menu-updates.png").Replace("\", "/")), AddressOf startUpdatesCheck)

        ' The activation entry is shown only while softwareActivated is False.
        If softwareActivated = False Then ContextMenuStrip1.Items.Add(getTranslation("C010"), Image.FromFile((imagesFolder & "\menu-pro.png").Replace("\", "/")), AddressOf startActivationCheck)

        ContextMenuStrip1.Items.Add("-")
        Dim pluginUID, pluginTitle As String
        Dim pluginGroupsCount As Integer
        Dim pluginICON As Image
        Dim detectionRulesCount As Integer
        For Each plugin As String In supportedPlugins
            pluginUID = readINI("GENERAL", "UID", plugin, "")
            pluginTitle = readINI("GENERAL", "TITLE", plugin, "")
            ' The INI value is read as text and converted implicitly to Integer, with "0" as the
            ' default when the key is missing.
            pluginGroupsCount = readINI("GENERAL", "GROUPS-COUNT", plugin, "0")
            pluginICON = Nothing
            Try
                ' The plugin's icon is a PNG with the same base name next to its INI file. A
                ' missing or unreadable image leaves pluginICON as Nothing, which hides the
                ' plugin.
                pluginICON = Image.FromFile(plugin.Replace(".ini", ".png").Replace("\", "/"))
            Catch ex As Exception
            End Try
            ' A plugin gets a submenu only if it has a title, a loadable icon and at least one
            ' group.
            If Len(pluginTitle) > 0 And pluginICON IsNot Nothing And Int(pluginGroupsCount) > 0 Then
                Dim nested As New ToolStripMenuItem(pluginTitle, pluginICON)

                nested.DropDownItems.Add(getTranslation("190").Replace("<ycms1>", pluginTitle), Image.FromFile((imagesFolder & "\menu-search.png").Replace("\", "/")))
                ' The Tag is "ACT2" followed by the full INI path; SubMenu_Click reads the first
                ' four characters as the action and the rest as the path.
                nested.DropDownItems(nested.DropDownItems.Count - 1).Tag = "ACT2" & plugin

                nested.DropDownItems.Add(getTranslation("195").Replace("<ycms1>", pluginTitle), Image.FromFile((imagesFolder & "\menu-delete.png").Replace("\", "/")))
                nested.DropDownItems(nested.DropDownItems.Count - 1).Tag = "ACT4" & plugin

                nested.DropDownItems.Add("-")
                detectionRulesCount = readINI("GENERAL", "DETECTION-RULES-COUNT", plugin, "0")
                ' Set when any detection rule names an executable for tray monitoring. Only then
                ' are the notification and auto-clean toggles offered; otherwise a disabled item
                ' with the plugin icon is shown.
                Dim traymonitor As Boolean = False
                If detectionRulesCount > 0 Then
                    For i = 1 To detectionRulesCount

                        Dim app2Monitor As String
                        app2Monitor = readINI("DETECTION-RULES", "RULE-" & i & "-PARAMETER-EXE-TRAYMONITORING", plugin, "")
                        If Len(app2Monitor) > 0 Then traymonitor = True
                    Next
                End If
                If traymonitor = True Then
                    nested.DropDownItems.Add(getTranslation("185") & " " & pluginTitle)
                    nested.DropDownItems(nested.DropDownItems.Count - 1).Tag = "ACT1" & plugin
                    ' Each toggle's check mark mirrors its stored setting in the "Tray" section,
                    ' where "Yes" means on.
                    If sGet("Notification-" & pluginUID, "Tray") = "Yes" Then CType(nested.DropDownItems(nested.DropDownItems.Count - 1), ToolStripMenuItem).Checked = True Else CType(nested.DropDownItems(nested.DropDownItems.Count - 1), ToolStripMenuItem).Checked = False

                    nested.DropDownItems.Add(getTranslation("193") & " " & pluginTitle)
                    nested.DropDownItems(nested.DropDownItems.Count - 1).Tag = "ACT3" & plugin
                    If sGet("AutoClean-" & pluginUID, "Tray") = "Yes" Then CType(nested.DropDownItems(nested.DropDownItems.Count - 1), ToolStripMenuItem).Checked = True Else CType(nested.DropDownItems(nested.DropDownItems.Count - 1), ToolStripMenuItem).Checked = False
                Else
                    nested.DropDownItems.Add(getTranslation("186"), pluginICON)
                    CType(nested.DropDownItems(nested.DropDownItems.Count - 1), ToolStripMenuItem).Enabled = False
                End If

                ContextMenuStrip1.Items.Add(nested)
                ' nested is created anew on each rebuild, so each new submenu gets exactly one
                ' handler.
                AddHandler nested.DropDownItemClicked, AddressOf SubMenu_Click
            End If
        Next

        ContextMenuStrip1.Items.Add("-")
        ' When DisableTurnOff is "Yes", the clean-and-shut-down entry is still listed but
        ' disabled.
        If sGet("DisableTurnOff", "") = "Yes" Then
            ContextMenuStrip1.Items.Add(getTranslation("204"), Image.FromFile((imagesFolder & "\menu-off.png").Replace("\", "/"))).Enabled = False
        Else
            ContextMenuStrip1.Items.Add(getTranslation("204"), Image.FromFile((imagesFolder & "\menu-off.png").Replace("\", "/")), AddressOf DellAllPluginsAndOff)
        End If
        ContextMenuStrip1.Items.Add(getTranslation("201"), Image.FromFile((imagesFolder & "\menu-delete.png").Replace("\", "/")), AddressOf DelAllPlugins)
        ContextMenuStrip1.Items.Add(getTranslation("200"), Image.FromFile((imagesFolder & "\menu-search.png").Replace("\", "/")), AddressOf CalcAllPlugins)
        ContextMenuStrip1.Items.Add("-")
        ' The last entry shows the window title and opens the full application.
        ContextMenuStrip1.Items.Add(Me.Text, My.Resources.trayIdle.ToBitmap, AddressOf startAnApp)

        NotifyIcon1.ContextMenuStrip = ContextMenuStrip1
        NotifyIcon1.ContextMenuStrip = ContextMenuStrip1
    End Sub

    ''' <summary>
    ''' Reloads supportedPlugins only when the stored DetectedTime has changed. An empty time counts
    ''' as "NA", so repeated ticks with no stored time return early after the first load.
    ''' </summary>
    Private Sub getInstalledApps2array()
        Dim apps As String
        Dim lasttime As String = sGet("DetectedTime", "Apps Detection")
        If Len(lasttime) = 0 Then lasttime = "NA"
        If lasttime = lastTimeDetectedAppsWasRetreivedFromRegistry Then
            Exit Sub
        Else
            lastTimeDetectedAppsWasRetreivedFromRegistry = lasttime
        End If
        Array.Clear(supportedPlugins, 0, supportedPlugins.Length)
        apps = sGet("Detected", "Apps Detection")
        If Len(apps) = 0 Then Exit Sub
        ' The setting holds plugin file names separated by "|". For example, "a.ini|b.ini" becomes
        ' pluginsFolder\a.ini and pluginsFolder\b.ini.
        supportedPlugins = Split(apps, "|")
        For n = 0 To supportedPlugins.Length - 1
            supportedPlugins(n) = pluginsFolder & "\" & supportedPlugins(n)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the menu before it opens, so it reflects the current settings.
    ''' </summary>
    Private Sub NotifyIcon1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        ReBuildPopupMenu()
    End Sub

    Private Sub refreshInstalledAppsArray_Tick(sender As Object, e As EventArgs) Handles refreshInstalledAppsArray.Tick
        getInstalledApps2array()
    End Sub

    ''' <summary>
    ''' Rebuilt at load and after each toggle in SubMenu_Click, so the watch list follows the
    ''' current Notification and AutoClean settings.
    ''' </summary>
    Private Sub getListOfMonitoredExes()
        Array.Clear(monitoredEXES, 0, monitoredEXES.Length)
        Array.Clear(monitoredEXESfileNames, 0, monitoredEXESfileNames.Length)
        Array.Clear(monitoredEXESuids, 0, monitoredEXESuids.Length)
        Dim detectionRulesCount As Integer
        For Each plugin As String In supportedPlugins
            Dim pUID As String : pUID = readINI("GENERAL", "UID", plugin, "000")
            ' Only plugins with notification or auto-clean set to "Yes" add rules. A plugin
            ' without a UID is looked up as "000".
            If sGet("Notification-" & pUID, "Tray") = "Yes" Or sGet("AutoClean-" & pUID, "Tray") = "Yes" Then
                detectionRulesCount = readINI("GENERAL", "DETECTION-RULES-COUNT", plugin, "0")
                If detectionRulesCount > 0 Then
                    For i = 1 To detectionRulesCount
                        Dim app2Monitor As String
                        app2Monitor = readINI("DETECTION-RULES", "RULE-" & i & "-PARAMETER-EXE-TRAYMONITORING", plugin, "")
                        If Len(app2Monitor) > 0 Then
                            ' Each array grows by one slot per matching rule, and all three grow
                            ' together so their indices stay aligned.
                            ReDim Preserve monitoredEXES(monitoredEXES.Length)
                            ' Upper-cased so the comparison in runningApps_Tick matches the
                            ' upper-cased module names.
                            monitoredEXES(monitoredEXES.Length - 1) = app2Monitor.ToUpper
                            ReDim Preserve monitoredEXESfileNames(monitoredEXESfileNames.Length)
                            monitoredEXESfileNames(monitoredEXESfileNames.Length - 1) = plugin
                            ReDim Preserve monitoredEXESuids(monitoredEXESuids.Length)
                            monitoredEXESuids(monitoredEXESuids.Length - 1) = pUID
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each tick takes a fresh snapshot of processes and compares it with the watch list to detect
    ''' starts and stops of watched executables.
    ''' </summary>
    Private Sub runningApps_Tick(sender As Object, e As EventArgs) Handles runningApps.Tick
        ReDim runningEXES(-1)
        Dim processList() = System.Diagnostics.Process.GetProcesses()
        For Each theProcess As System.Diagnostics.Process In processList
            Try
                ' The slot is added before MainModule is read. If reading throws, the slot stays
                ' empty and never equals a watched name, because only non-empty names are checked.
                ReDim Preserve runningEXES(runningEXES.Length)
                runningEXES(runningEXES.Length - 1) = theProcess.MainModule.ModuleName.ToUpper
            Catch ex As Exception

            End Try
            ' Releases the handle held by each Process object from the snapshot.
            theProcess.Dispose()
        Next

        For i = 0 To monitoredEXES.Length - 1
            Dim app2monitor As String = monitoredEXES(i)
            If Len(app2monitor) > 0 Then
                Dim processFound As Boolean = False
                For Each p As String In runningEXES
                    If app2monitor = p Then processFound = True
                Next
                Dim onlineAppstring As String = ""
                For Each o As String In onlineApps
                    ' Matches only entries that begin with the name plus a comma. For example,
                    ' "APP.EXE,1000" matches "APP.EXE" but not "MYAPP.EXE".
                    If InStr(o, app2monitor & ",") = 1 Then onlineAppstring = o
                Next
                ' Running with no entry records the first-seen time. No longer running with an
                ' entry counts as a close and triggers the actions below once.
                If processFound = True Then
                    If Len(onlineAppstring) = 0 Then
                        ReDim Preserve onlineApps(onlineApps.Length)
                        onlineApps(onlineApps.Length - 1) = app2monitor & "," & getUnixTime(Date.UtcNow).ToString
                    End If
                Else
                    If Len(onlineAppstring) > 0 Then
                        For n = 0 To onlineApps.Length - 1
                            ' Overwriting the entry makes the close fire once per run; the next
                            ' start adds a fresh entry.
                            If InStr(onlineApps(n), app2monitor & ",") = 1 Then onlineApps(n) = "-," & getUnixTime(Date.UtcNow).ToString
                        Next

                        Dim puid As String = monitoredEXESuids(i)
                        If sGet("Notification-" & puid, "Tray") = "Yes" Then
                            ' A missing or non-numeric minimum is stored as "0", which makes every
                            ' close produce a report.
                            If sGet("Mins2pass-SinceClosedApp", "") = "" Or Not IsNumeric(sGet("Mins2pass-SinceClosedApp", "")) = True Then
                                sSave("Mins2pass-SinceClosedApp", "0", "")
                            End If
                            ' Converts the configured minutes to seconds; for example, "5" becomes
                            ' 300.
                            Dim mins2pass As Integer = Int(sGet("Mins2pass-SinceClosedApp", "") * 60)

                            ' The text after "EXE," is the time the executable was first seen, so
                            ' this is its observed run time. For "APP.EXE,1000", reading starts at
                            ' position 9 and gives "1000"; 1000 seconds later this is 1000
                            ' seconds, printed as 16 minutes.
                            Dim secsOffline As Long = Int(getUnixTime(Date.UtcNow) - Mid(onlineAppstring, Len(app2monitor) + 2, 16))
                            Dim mins2print As Long = Int(secsOffline / 60)
                            ' A measuring report runs only when the observed run time reaches the
                            ' configured minimum.
                            If secsOffline >= mins2pass Then
                                Dim bw2 = New BackgroundWorker()
                                bw2.WorkerSupportsCancellation = True
                                AddHandler bw2.DoWork, AddressOf bw_processOnAppClose

                                Dim args = New ArgumentType()
                                args.pluginPath = monitoredEXESfileNames(i)
                                args.minutes = mins2print
                                args.deleteNow = False
                                bw2.RunWorkerAsync(args)
                            End If
                        End If

                        ' Auto-clean starts a cleaning worker on every close, whatever the run
                        ' time.
                        If sGet("AutoClean-" & puid, "Tray") = "Yes" Then
                            Dim bw2 = New BackgroundWorker()
                            bw2.WorkerSupportsCancellation = True
                            AddHandler bw2.DoWork, AddressOf bw_processOnAppClose

                            Dim args = New ArgumentType()
                            args.pluginPath = monitoredEXESfileNames(i)
                            args.deleteNow = True
                            bw2.RunWorkerAsync(args)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns -1 when the pre-processing rules refuse the plugin. Otherwise it returns the sum of
    ''' Item3 over each group that is selected for this UID and has no reported problems, which is 0
    ''' when the plugin has no groups. deleteNow chooses cleaning over measuring.
    ''' </summary>
    Private Function run_plugin(deleteNow As Boolean, path2plugin As String, progressLabel As Label) As Long

        Dim totalcleanup As Long = 0
        Dim groupsCount As Integer : groupsCount = readINI("GENERAL", "GROUPS-COUNT", path2plugin, "0")
        Dim puid As String = readINI("GENERAL", "UID", path2plugin, "000")
        Dim mayItBeProcessed As Boolean = True
        mayItBeProcessed = runRulesBeforeCalcAndCleanup_returnsMayItBeProcessed(path2plugin, deleteNow, False, False, False)
        If mayItBeProcessed = False Then Return -1
        If mayItBeProcessed = True And groupsCount > 0 Then
            For n = 1 To groupsCount
                ' A group counts only if its checkbox is selected and the problem check returns an
                ' empty string.
                If isCheckBoxSelected(puid, n, path2plugin) And Len(isAny_PROBLEMS_ForProcessingOfThisGroup(n, path2plugin)) = 0 Then
                    Application.DoEvents()

                    Dim foldersize As Tuple(Of String, String, Long, Long, Long) = processingONDELETEgroupX(deleteNow, progressLabel, Nothing, path2plugin, n)
                    totalcleanup = totalcleanup + foldersize.Item3
                End If
            Next
        End If
        Return totalcleanup
    End Function

    ''' <summary>
    ''' Measures one plugin on a worker thread. A result of -1 gives a warning balloon titled with
    ''' the plugin name instead of a size.
    ''' </summary>
    Private Sub bw_BackgroundCalc(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim PathToPlugin As String = e.Argument
        Dim totalcleanup As Long = run_plugin(False, PathToPlugin, Nothing)
        If totalcleanup > -1 Then
            NotifyIcon1.BalloonTipTitle = giveNiceNumber(totalcleanup) & " " & getTranslation("189")
            NotifyIcon1.BalloonTipText = getTranslation("191").Replace("<ycms1>", readINI("GENERAL", "TITLE", PathToPlugin, ""))
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
        Else
            NotifyIcon1.BalloonTipTitle = readINI("GENERAL", "TITLE", PathToPlugin, "")
            NotifyIcon1.BalloonTipText = getTranslation("192")
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Warning
        End If
        ' A worker thread has no message loop to show the balloon in, so the form's thread shows it.
        Me.Invoke(Sub() NotifyIcon1.ShowBalloonTip(30000))
    End Sub

    ''' <summary>
    ''' Used both when a watched executable closes and for the menu's clean action; deleteNow in the
    ''' argument decides which one runs.
    ''' </summary>
    Private Sub bw_processOnAppClose(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim args = CType(e.Argument, ArgumentType)
        Dim PathToPlugin As String = args.pluginPath
        Dim deleteNow As Boolean = args.deleteNow
        Dim totalcleanup As Long = run_plugin(deleteNow, PathToPlugin, Nothing)
        If totalcleanup > -1 Then
            NotifyIcon1.BalloonTipTitle = readINI("GENERAL", "TITLE", PathToPlugin, "") & " - " & giveNiceNumber(totalcleanup) & " " & getTranslation("189")
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
        Else
            NotifyIcon1.BalloonTipTitle = readINI("GENERAL", "TITLE", PathToPlugin, "")
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Warning
        End If

        ' The report text gets the configured minutes and args.minutes. The clean text needs neither
        ' value.
        If deleteNow = False Then
            NotifyIcon1.BalloonTipText = getTranslation("187").Replace("<ycms1>", sGet("Mins2pass-SinceClosedApp", "")).Replace("<ycms2>", CStr(args.minutes))
        Else
            NotifyIcon1.BalloonTipText = getTranslation("194")
        End If
        Me.Invoke(Sub() NotifyIcon1.ShowBalloonTip(30000))
    End Sub

    ''' <summary>
    ''' Items without a Tag, or with a Tag shorter than six characters, are ignored. For "ACT2"
    ''' followed by a path, Mid from position 5 gives the path.
    ''' </summary>
    Private Sub SubMenu_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        If Len(e.ClickedItem.Tag) < 6 Then Exit Sub
        Dim plugin As String = Mid(e.ClickedItem.Tag, 5, Len(e.ClickedItem.Tag))
        Dim pUID = readINI("GENERAL", "UID", plugin, "000")
        ' ACT1 toggles notification. Turning it on clears auto-clean, so at most one of the two is
        ' set through the menu, and the watch list is rebuilt right away.
        If Mid(e.ClickedItem.Tag, 1, 4) = "ACT1" Then
            Dim sVALUE As String : sVALUE = sGet("Notification-" & pUID, "Tray")
            If Len(sVALUE) = 0 Then
                sSave("Notification-" & pUID, "Yes", "Tray")
                sSave("AutoClean-" & pUID, "", "Tray")
            Else
                sSave("Notification-" & pUID, "", "Tray")
            End If
            getListOfMonitoredExes()
        End If

        ' ACT2 measures the plugin on a background worker, so the menu returns immediately.
        If Mid(e.ClickedItem.Tag, 1, 4) = "ACT2" Then
            Dim bw = New BackgroundWorker()
            bw.WorkerSupportsCancellation = True
            AddHandler bw.DoWork, AddressOf bw_BackgroundCalc
            bw.RunWorkerAsync(plugin)
        End If

        ' ACT3 mirrors ACT1: turning auto-clean on clears notification, and the watch list is
        ' rebuilt.
        If Mid(e.ClickedItem.Tag, 1, 4) = "ACT3" Then
            Dim sVALUE As String : sVALUE = sGet("AutoClean-" & pUID, "Tray")
            If Len(sVALUE) = 0 Then
                sSave("AutoClean-" & pUID, "Yes", "Tray")
                sSave("Notification-" & pUID, "", "Tray")
            Else
                sSave("AutoClean-" & pUID, "", "Tray")
            End If
            getListOfMonitoredExes()
        End If

        If Mid(e.ClickedItem.Tag, 1, 4) = "ACT4" Then
            Dim bw = New BackgroundWorker()
            bw.WorkerSupportsCancellation = True
            AddHandler bw.DoWork, AddressOf bw_processOnAppClose

            ' Cleaning from the menu reuses the on-close worker with deleteNow True. minutes stays 0
            ' because the clean text does not use it.
            Dim args = New ArgumentType()
            args.pluginPath = plugin
            args.deleteNow = True
            bw.RunWorkerAsync(args)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the calling thread, one plugin after another. Plugins that return -1 are left out of
    ''' the total.
    ''' </summary>
    Private Sub CalcAllPlugins()
        Dim totalCleanup, pluginBytes As Long
        For Each plugin In supportedPlugins
            pluginBytes = run_plugin(False, plugin, Nothing)
            If pluginBytes > -1 Then totalCleanup = totalCleanup + pluginBytes
        Next
        NotifyIcon1.BalloonTipTitle = giveNiceNumber(totalCleanup) & " " & getTranslation("189")
        NotifyIcon1.BalloonTipText = getTranslation("199")
        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
        NotifyIcon1.ShowBalloonTip(30000)
    End Sub

    ''' <summary>
    ''' Same loop as CalcAllPlugins, but cleans instead of measuring.
    ''' </summary>
    Private Sub DelAllPlugins()
        Dim totalCleanup, pluginBytes As Long
        For Each plugin In supportedPlugins
            pluginBytes = run_plugin(True, plugin, Nothing)
            If pluginBytes > -1 Then totalCleanup = totalCleanup + pluginBytes
        Next
        NotifyIcon1.BalloonTipTitle = getTranslation("203") & " " & giveNiceNumber(totalCleanup) & " " & getTranslation("189")
        NotifyIcon1.BalloonTipText = getTranslation("202")
        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
        NotifyIcon1.ShowBalloonTip(30000)
    End Sub

    ''' <summary>
    ''' Cleans every plugin, shows the total, waits, then asks the system to shut down.
    ''' </summary>
    Private Sub DellAllPluginsAndOff()
        Dim totalCleanup, pluginBytes As Long
        For Each plugin In supportedPlugins
            pluginBytes = run_plugin(True, plugin, Nothing)
            If pluginBytes > -1 Then totalCleanup = totalCleanup + pluginBytes
        Next
        NotifyIcon1.BalloonTipTitle = getTranslation("203") & " " & giveNiceNumber(totalCleanup) & " " & getTranslation("189")
        NotifyIcon1.BalloonTipText = getTranslation("205")
        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Warning
        NotifyIcon1.ShowBalloonTip(30000)
        ' Waits 5 seconds so the balloon can be seen before shutdown starts; messages are let
        ' through meanwhile, as the balloon is drawn by this process under Mono.
        For w = 1 To 100 : Application.DoEvents() : System.Threading.Thread.Sleep(50) : Next

        Try
            ' Arguments for the Windows shutdown command: power off (-s), force applications to
            ' close (-f), with no delay (-t 00). If the command cannot be started, the error is
            ' shown and the agent keeps running.
            System.Diagnostics.Process.Start("shutdown", "-s -f -t 00")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, softwareTitle)
            Exit Sub
        End Try

        ' Reached only after the shutdown command has started; the icon is hidden and the process
        ' ends.
        NotifyIcon1.Visible = False
        Me.Dispose()
        End
    End Sub
End Class
