Imports System.Drawing
Imports System.Reflection

''' <summary>
''' The main window as the program builds it: from the appStart timer on (the Load before it
''' needs the program's own folder and arguments), through the form's own handlers. The form
''' is never shown, so a panel shown is told by panelShow bringing it to the front.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Calls a private handler by name with a null sender and empty event data, as its timer or
    ''' button would.
    ''' </summary>
    Private Shared Sub Run(form As Start, handler As String)
        GetType(Start).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Raises a control's event as a user's click would, so the handlers joined to it run.
    ''' </summary>
    Private Shared Sub Raise(control As Control, method As String, e As EventArgs)
        ' Control's protected OnXxx methods are reached by reflection because they cannot be
        ' called from outside.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    ''' <summary>
    ''' SetLength gives the file its size without writing any data.
    ''' </summary>
    Private Shared Sub Make(file As String, size As Long)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using f As New FileStream(file, FileMode.Create)
            f.SetLength(size)
        End Using
    End Sub

    ''' <summary>
    ''' Alpha (detected: Cache 3 500 bytes selected, Logs 300 bytes not selected by default) and
    ''' Beta (its folder is missing), then the start and the first count.
    ''' </summary>
    Private Shared Function Started(place As TestPlace, Optional cacheBytes As Long = 2500) As Start
        Dim a As String = place.Root & "/alpha"
        Make(a & "/cache/a.bin", 1000)
        Make(a & "/cache/b.bin", cacheBytes)
        Make(a & "/x.log", 300)
        place.Plugin("alpha", "[GENERAL]", "TITLE=Alpha", "UID=A1", "GROUPS-COUNT=2", "DETECTION-RULES-COUNT=1", "[DETECTION-RULES]",
            "RULE-1-PARAMETER-COMMAND=FOLDX", "RULE-1-PARAMETER-P1=" & a, "[GROUP-1]", "TITLE=Cache", "ONDELETE-1=FILES * NONE " & a & "/cache",
            "[GROUP-2]", "TITLE=Logs", "SELECTED-BY-DEFAULT=NO", "ONDELETE-1=FILES *.log NONE " & a)
        place.Plugin("beta", "[GENERAL]", "TITLE=Beta", "UID=B1", "GROUPS-COUNT=1", "DETECTION-RULES-COUNT=1", "[DETECTION-RULES]",
            "RULE-1-PARAMETER-COMMAND=FOLDX", "RULE-1-PARAMETER-P1=" & place.Root & "/missing", "[GROUP-1]", "TITLE=All", "ONDELETE-1=FILES * NONE " & place.Root)
        ' A 16-pixel PNG named after the plugin file gives Alpha its icon.
        Using icon As New Bitmap(16, 16)
            icon.Save(Detection.pluginsFolder & "/alpha.png", Imaging.ImageFormat.Png)
        End Using
        ' The shared stop flag is cleared so that an earlier test cannot halt this start.
        Detection.globalProcessingInterruptionFlag_STOP_NOW = False
        Dim form As New Start()
        ' appStart_Tick lists the plugins, and preCalculationStarter_Tick then makes the first
        ' count.
        Run(form, "appStart_Tick")
        Run(form, "preCalculationStarter_Tick")
        Return form
    End Function

    <Fact>
    Public Sub StartListsTheDetectedPluginsWithTheirGroupsAndTotals()
        Using place As New TestPlace()
            Dim form As Start = Started(place)
            ' Beta's only rule points at a missing folder, so Beta gets no panel.
            Assert.Null(form.pluginPanels.Controls("B1_panel"))
            Dim panel As Control = form.pluginPanels.Controls("A1_panel")
            Assert.Equal({"Cache", "Logs"}, panel.Controls.OfType(Of CheckBox).Select(Function(c) c.Text).ToArray())
            Assert.Equal({True, False}, panel.Controls.OfType(Of CheckBox).Select(Function(c) c.Checked).ToArray())
            ' Counter label names join the UID, the group number and the plugin file. The selected
            ' Cache shows 1000 + 2500 bytes.
            Assert.Equal("3 500", panel.Controls("A1_counterLabel_1_alpha.ini_N").Text)
            ' An unselected group shows a dash instead of a count.
            Assert.Equal("-", panel.Controls("A1_counterLabel_2_alpha.ini_N").Text)
            Assert.Equal("3 500", panel.Controls("A1_counterTotalLabel").Text)
            Assert.Equal("3 500", form.grandTotalsLabelOnDashboard.Text)
            Assert.NotNull(form.pluginIcons.Controls("imgA1"))
            Assert.Same(form.panelDASHBOARD, form.Controls(0))
            ' Detected UIDs are saved with a trailing bar.
            Assert.Equal("A1|", sysCore.sGet("DetectedUIDS", "Apps Detection"))
        End Using
    End Sub

    <Fact>
    Public Sub GroupToggleSavesTheChoiceAndRecountsThePlugin()
        Using place As New TestPlace()
            Dim form As Start = Started(place)
            Dim panel As Control = form.pluginPanels.Controls("A1_panel")
            Dim boxes() As CheckBox = panel.Controls.OfType(Of CheckBox).ToArray()
            ' Unchecking saves the choice under UID_group in Checkboxes and recounts this plugin,
            ' so its total drops to 0.
            boxes(0).Checked = False
            Assert.Equal("UnSelected", sysCore.sGet("A1_1", "Checkboxes"))
            Assert.Equal("-", panel.Controls("A1_counterLabel_1_alpha.ini_N").Text)
            Assert.Equal("0", panel.Controls("A1_counterTotalLabel").Text)
            ' Checking Logs counts the 300 bytes of x.log, the only *.log file in the alpha
            ' folder.
            boxes(1).Checked = True
            Assert.Equal("Selected", sysCore.sGet("A1_2", "Checkboxes"))
            Assert.Equal("300", panel.Controls("A1_counterLabel_2_alpha.ini_N").Text)
            Assert.Equal("300", panel.Controls("A1_counterTotalLabel").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CounterClickShowsTheGroupsItemsInTheTracksViewer()
        Using place As New TestPlace()
            Dim form As Start = Started(place)
            ' Button4_Click runs first. Button2_Click later brings panelLIST to the front and
            ' clears the viewer.
            Run(form, "Button4_Click")
            ' Clicking a counter label lists that group's found files under a "plugin: group"
            ' title.
            Raise(form.pluginPanels.Controls("A1_panel").Controls("A1_counterLabel_1_alpha.ini_N"), "OnClick", EventArgs.Empty)
            Assert.Same(form.panelTRACKS_VIEWER, form.Controls(0))
            Assert.Equal("Alpha: Cache", form.Label3.Text)
            Dim lines() As String = form.tracksViewerContent.Lines.Where(Function(l) Len(l) > 0).Select(Function(l) Path.GetFileName(l)).ToArray()
            Assert.Equal({"a.bin", "b.bin"}, lines.OrderBy(Function(l) l).ToArray())
            Run(form, "Button2_Click")
            Assert.Same(form.panelLIST, form.Controls(0))
            Assert.Equal("", form.tracksViewerContent.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PluginLinksRecountAndDeleteOnlyThatPlugin()
        Using place As New TestPlace()
            Dim form As Start = Started(place)
            Dim panel As Control = form.pluginPanels.Controls("A1_panel")
            ' The extra 500-byte file is seen only after a recount.
            Make(place.Root & "/alpha/cache/c.bin", 500)
            Dim links() As LinkLabel = panel.Controls.OfType(Of LinkLabel).ToArray()
            Dim click As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
            ' The links are told apart by their translated texts, 116 and 131. A recount gives
            ' 1000 + 2500 + 500 = 4 000.
            Raise(links.First(Function(l) l.Text = sysCore.getTranslation("116")), "OnMouseClick", click)
            Assert.Equal("4 000", panel.Controls("A1_counterTotalLabel").Text)
            ' Deleting from the plugin link takes only the selected groups, so x.log in the
            ' unselected Logs group stays.
            Raise(links.First(Function(l) l.Text = sysCore.getTranslation("131")), "OnMouseClick", click)
            Assert.False(File.Exists(place.Root & "/alpha/cache/a.bin"))
            Assert.True(File.Exists(place.Root & "/alpha/x.log"))
            Assert.Equal("0", panel.Controls("A1_counterLabel_1_alpha.ini_N").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Delete on the dashboard: the selected groups go, the finished panel gives the total, the
    ''' stats grow, and passing 100 MB shows the achievement once.
    ''' </summary>
    <Fact>
    Public Sub CleanupDeletesTheSelectedGroupsCountsStatsAndShowsTheAchievement()
        Using place As New TestPlace()
            Dim stats As String = sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\stats.txt"
            sysCore.writeINI("START", "DAY", "1/2/2026", stats)
            ' The stats file gives a start three days back, later shown as "(3 days)".
            sysCore.writeINI("START", "DAY-UNIX", CStr(sysCore.getUnixTime(DateTime.UtcNow) - 3 * 86400), stats)
            ' b.bin at 100 500 000 bytes plus a.bin's 1000 make 100 501 000, past the 100 MB
            ' level.
            Dim form As Start = Started(place, 100500000)
            ' Button5_Click and deleteNowStarter_Tick run the delete as the dashboard button
            ' would.
            Run(form, "Button5_Click")
            Run(form, "deleteNowStarter_Tick")
            Assert.False(File.Exists(place.Root & "/alpha/cache/b.bin"))
            Assert.True(File.Exists(place.Root & "/alpha/x.log"))
            Assert.Equal("100 501 000", form.totalWasDeletedCounter.Text)
            Assert.Equal(sysCore.getTranslation("103"), form.Label6.Text)
            Assert.Equal("0", form.pluginPanels.Controls("A1_panel").Controls("A1_counterLabel_1_alpha.ini_N").Text)
            ' The stats count a kilobyte as 1000 bytes, so 100 501 000 / 1000 = 100 501.
            Assert.Equal(100501UL, Detection.getStatsULong_InKiloBytes())
            Assert.Contains("(3 days)", form.Label8.Text)
            Assert.Contains("100 MegaByte(s)", form.Label8.Text)
            Assert.Same(form.panelACHIVEMENT, form.Controls(0))
            Assert.Equal("100 Mb " & sysCore.getTranslation("152"), form.Label13.Text)
            ' Button10_Click closes the achievement panel and brings back the finished panel.
            Run(form, "Button10_Click")
            Assert.Same(form.panelDELETEFinished, form.Controls(0))
            ' The same level is not announced twice.
            Run(form, "deleteNowStarter_Tick")
            Assert.Same(form.panelDELETEFinished, form.Controls(0))
            Assert.Equal(sysCore.getTranslation("102"), form.Label6.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Settings saved by Back (Button11) come back on the next opening (Button12). Showing the
    ''' stats again is free; only hiding them asks for PRO.
    ''' </summary>
    <Fact>
    Public Sub SettingsAreSavedAndLoadedAgain()
        Using place As New TestPlace()
            place.Plugin("alpha", "[GENERAL]", "TITLE=Alpha", "UID=A1")
            place.Plugin("beta", "[GENERAL]", "TITLE=Beta", "UID=B1")
            ' ShowStats "No" makes the stats box start unchecked.
            sysCore.sSave("ShowStats", "No")
            Dim form As New Start()
            Run(form, "Button12_Click")
            Assert.False(form.CheckBox3.Checked)
            form.CheckBox3.Checked = True
            form.CheckBox2.Checked = False
            form.CheckBox4.Checked = True
            form.TrackBar4.Value = 3
            form.TextBox1.Text = "Before the cleanup"
            form.cookieManager.Text = ".keep.example" & vbCrLf & ".also.example"
            form.detectedListBox.SetItemChecked(form.detectedListBox.Items.IndexOf("Beta"), False)
            ' Button11_Click saves the settings. Shown stats are stored as an empty value,
            ' CheckBox2 off as QuoteOfTheDay No, and the unchecked Beta as -B1- in DoNOTdetect.
            Run(form, "Button11_Click")
            Assert.Equal("", sysCore.sGet("ShowStats"))
            Assert.Equal("No", sysCore.sGet("QuoteOfTheDay"))
            Assert.Equal("-B1-", sysCore.sGet("DoNOTdetect"))

            ' A fresh form reads everything back from the saved settings.
            form = New Start()
            Run(form, "Button12_Click")
            Assert.True(form.CheckBox3.Checked)
            Assert.False(form.CheckBox2.Checked)
            Assert.True(form.CheckBox4.Checked)
            Assert.Equal(3, form.TrackBar4.Value)
            ' The label gives the trackbar value as a count of times.
            Assert.Equal("3 times", form.Label30.Text)
            Assert.Equal("Before the cleanup", form.TextBox1.Text)
            ' Empty lines are ignored when the cookie keeper list is compared.
            Assert.Equal({".keep.example", ".also.example"}, form.cookieManager.Lines.Where(Function(l) Len(l) > 0).ToArray())
            Assert.False(form.detectedListBox.GetItemChecked(form.detectedListBox.Items.IndexOf("Beta")))
            Assert.True(form.detectedListBox.GetItemChecked(form.detectedListBox.Items.IndexOf("Alpha")))
        End Using
    End Sub

End Class
