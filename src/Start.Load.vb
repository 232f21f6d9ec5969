' Runs the main window's startup and its display helpers. The Load handler checks the SQLite
' library and handles the single command-line switch. It may relaunch the program elevated and end
' this instance, then fills in quotes, translations, colours and stats. Last, it shows either the
' one-time promo panel or the starting panel, and the promo's Button6 later leads to the same
' starting path. Closing is delayed: the shared stop flag is raised, the window hides, and the
' gentlyStopper timer ends the process. Plugin detection compares the UIDs it finds with those
' saved on the previous run and reports added or removed apps.
Imports System.IO

Partial Public Class Start
    Inherits System.Windows.Forms.Form

    Private Sub load_quote_of_the_day()
        ' Falls back to "en" when no quote file exists for the current language; if the English
        ' file is missing too, both labels are blanked and nothing else runs.
        Dim language = sysCore.getLanguage()
        If sysCore.checkFile(detection.imagesFolder & "\quotes-" & language & ".txt") = False Then language = "en"
        If sysCore.checkFile(detection.imagesFolder & "\quotes-" & language & ".txt") = False Then quoteOfTheDay.Text = "" : quoteOfTheDay2.Text = "" : Exit Sub
        Try
            Dim quoteLines() As String
            quoteLines = IO.File.ReadAllLines(detection.imagesFolder & "\quotes-" & language & ".txt")
            ' The helper receives the line count and its result is used directly as the index of
            ' the quote to show.
            Dim quoteString = quoteLines(load_quote_of_the_day_helper(quoteLines.Length))
            ' An empty "QuoteOfTheDay" setting means quotes are shown; any stored value hides both
            ' labels.
            If Len(sysCore.sGet("QuoteOfTheDay")) = 0 Then
                quoteOfTheDay.Text = ""
                quoteOfTheDay2.Text = ""
                ' The labels are repainted blank and held for about 100 ms before the new text is
                ' set, so each change shows as a short flicker even when the same quote is picked.
                Application.DoEvents()
                Threading.Thread.Sleep(100)
                quoteOfTheDay.Text = quoteString
                quoteOfTheDay2.Text = quoteString
                Application.DoEvents()
            Else
                quoteOfTheDay.Text = ""
                quoteOfTheDay2.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each tick replaces the quote, so the quote changes at the timer's interval from the moment
    ''' Load enables the timer.
    ''' </summary>
    Private Sub quoteOfTheDayChanger_Tick(sender As Object, e As EventArgs) Handles quoteOfTheDayChanger.Tick
        load_quote_of_the_day()
    End Sub
    Private Sub load_colorizing()
        ''''''' panels
        Panel2.BackColor = colorizatorButtonBackColor
        ' Every content panel takes the panel colour, while Panel2, Panel3 and Panel4 take the
        ' button colour instead.
        panelDASHBOARD.BackColor = colorizatorPanelBackColor
        panelDELETE.BackColor = colorizatorPanelBackColor
        panelDELETEFinished.BackColor = colorizatorPanelBackColor
        panelDEMO.BackColor = colorizatorPanelBackColor
        panelLIST.BackColor = colorizatorPanelBackColor
        panelSTARTING.BackColor = colorizatorPanelBackColor
        panelTRACKS_VIEWER.BackColor = colorizatorPanelBackColor
        panelPromo.BackColor = colorizatorPanelBackColor
        panelACHIVEMENT.BackColor = colorizatorPanelBackColor
        panelSETTINGS.BackColor = colorizatorPanelBackColor
        ''''''''''' parts (like white ones)
        Panel3.BackColor = colorizatorButtonBackColor
        Panel4.BackColor = colorizatorButtonBackColor

        ' Re-parenting onto panelDASHBOARD and bringing it to front keeps the logo drawn above
        ' that panel's other controls.
        brandingImage.Parent = panelDASHBOARD
        brandingImage.BringToFront()


        ''''''''''' labels (standart black ones)
        recalcLink.LinkColor = colorizatorLinkColor
        grandTotalsLabelOnDashboard.ForeColor = colorizatorLinkColor
        totalWasDeletedCounter.ForeColor = colorizatorLinkColor
        LinkLabelUpdate.LinkColor = colorizatorLinkColor
        LinkLabel4.LinkColor = colorizatorLinkColor
        LinkLabel1.LinkColor = colorizatorLinkColor
        Button7.BackColor = colorizatorButtonBackColor
        Button8.BackColor = colorizatorButtonBackColor
        Button4.BackColor = colorizatorButtonBackColor
        Button5.BackColor = colorizatorButtonBackColor
        Button6.BackColor = colorizatorButtonBackColor
        ''''''''''''''''''''''''''''' couple of BLUE buttons that must be BLUE always - starting scan (Button3) or updating app (Button2)
        Button3.BackColor = Color.SteelBlue
        Button2.BackColor = Color.SteelBlue
        Button9.BackColor = colorizatorButtonBackColor
        Button10.BackColor = colorizatorButtonBackColor

        Button11.BackColor = colorizatorButtonBackColor
        Button12.BackColor = colorizatorButtonBackColor


        '''''''''''''' Choose which color labels for what'''''''
        Button7.ForeColor = colorizatorButtonForeColor
        Button8.ForeColor = colorizatorButtonForeColor
        Button4.ForeColor = colorizatorButtonForeColor
        Button5.ForeColor = colorizatorButtonForeColor
        Button6.ForeColor = colorizatorButtonForeColor

        Button3.ForeColor = Color.White
        Button2.ForeColor = Color.White
        Button9.ForeColor = colorizatorButtonForeColor
        Button10.ForeColor = colorizatorButtonForeColor

        Button11.ForeColor = colorizatorButtonForeColor
        Button12.ForeColor = colorizatorButtonForeColor
    End Sub
    Private Sub load_translations()
        ' Label34 shows the name of the language in use, not a translated string.
        Label34.Text = sysCore.langNameConvertor(sysCore.getLanguage())

        Label9.Text = sysCore.getTranslation("101")
        Label6.Text = sysCore.getTranslation("102")
        errorsLabel.Text = sysCore.getTranslation("104")
        Button7.Text = sysCore.getTranslation("105")
        Button8.Text = sysCore.getTranslation("106")
        Label5.Text = sysCore.getTranslation("113")

        Label2.Text = sysCore.getTranslation("114")
        recalcLink.Text = sysCore.getTranslation("116")

        Button4.Text = sysCore.getTranslation("117")
        Button5.Text = sysCore.getTranslation("118")
        Button9.Text = sysCore.getTranslation("122")

        Button11.Text = sysCore.getTranslation("121")
        Button12.Text = sysCore.getTranslation("119")

        Label7.Text = sysCore.getTranslation("125")
        Button6.Text = sysCore.getTranslation("127")

        Label12.Text = sysCore.getTranslation("151") & " " & sysCore.getTranslation("159")

        Label35.Text = sysCore.getTranslation("221")

        LinkLabel4.Text = sysCore.getTranslation("222")

        Label16.Text = sysCore.getTranslation("161")
        CheckBox1.Text = sysCore.getTranslation("162")
        CheckBox2.Text = sysCore.getTranslation("163")
        CheckBox3.Text = sysCore.getTranslation("164")
        CheckBox5.Text = sysCore.getTranslation("170")
        CheckBox12.Text = sysCore.getTranslation("206")
        CheckBox13.Text = sysCore.getTranslation("223")
        CheckBox14.Text = sysCore.getTranslation("224")
        LinkLabelUpdate.Text = sysCore.getTranslation("C007")
        Label17.Text = sysCore.getTranslation("171")
        CheckBox6.Text = sysCore.getTranslation("172")
        CheckBox7.Text = sysCore.getTranslation("173")
        CheckBox8.Text = sysCore.getTranslation("174")

        CheckBox9.Text = sysCore.getTranslation("176")
        CheckBox10.Text = sysCore.getTranslation("177")
        Label18.Text = sysCore.getTranslation("178")
        Label22.Text = sysCore.getTranslation("179")
        CheckBox11.Text = sysCore.getTranslation("184")
        LinkLabel1.Text = sysCore.getTranslation("S023")
        Label24.Text = sysCore.getTranslation("188")
        Label25.Text = sysCore.getTranslation("196")

        Label26.Text = sysCore.getTranslation("197")
        Button15.Text = sysCore.getTranslation("198")
        Label28.Text = sysCore.getTranslation("208")
        Button13.Text = sysCore.getTranslation("209")
        Button14.Text = sysCore.getTranslation("210")
        LinkLabel2.Text = sysCore.getTranslation("211")

        LinkLabel3.Text = sysCore.getTranslation("214")
        Label29.Text = sysCore.getTranslation("215")
        CheckBox4.Text = sysCore.getTranslation("216")
        Label33.Text = sysCore.getTranslation("C006")
        Label31.Text = sysCore.getTranslation("218")
        Label32.Text = sysCore.getTranslation("219")

        ' The list is cleared first so a repeated call does not add the method names twice; the
        ' items are fixed names and are not translated.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("DOD 5220.22-M")
        ComboBox1.Items.Add("Gutmann method")
        ComboBox1.Items.Add("GOST R 50739-95")
        ComboBox1.Items.Add("RCMP TSSIT OPS-II")
        ComboBox1.Items.Add("Schneier")
        ComboBox1.Items.Add("VSITR")
        ComboBox1.Items.Add("HMG Infosec Standard 5")
        ComboBox1.Items.Add("US AR380-19")
        ComboBox1.Items.Add("US 5020")
        ComboBox1.Items.Add("CPRNG")
        ComboBox1.Items.Add("-")

        ' Each image path is built with backslashes and then switched to forward slashes before
        ' loading; a missing image file makes Image.FromFile throw out of this method.
        AllDonePicture.Image = Image.FromFile((detection.imagesFolder & "\allDone.png").Replace("\", "/"))
        brandingImage.Image = Image.FromFile((detection.imagesFolder & "\logo120.png").Replace("\", "/"))
        brandImage.Image = Image.FromFile((detection.imagesFolder & "\logo300.png").Replace("\", "/"))
        PictureBox1.Image = Image.FromFile((detection.imagesFolder & "\prize200.png").Replace("\", "/"))
        tabBoxLeft.BackgroundImage = Image.FromFile((detection.imagesFolder & "\logoA.png").Replace("\", "/"))
        Panel2.BackgroundImage = Image.FromFile((detection.imagesFolder & "\logoB.png").Replace("\", "/"))

        ' Starts empty, so only a result of 2 or 3 from the update check puts a message in the
        ' label.
        updateAvailableLabel.Text = ""
        If sysCore.whichUPDATEavailable() = 2 Then updateAvailableLabel.Text = sysCore.getTranslation("C001")
        If sysCore.whichUPDATEavailable() = 3 Then updateAvailableLabel.Text = sysCore.getTranslation("C002")
    End Sub
    Private Sub Start_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' On a Windows shutdown the process ends at once and skips the delayed stop below.
        If e.CloseReason = CloseReason.WindowsShutDown Then
            End
        End If
        ' Before Load has finished, the close goes ahead normally.
        If formLoaded = False Then Exit Sub
        ' When a delayed stop is already pending, the handler returns without cancelling, so a
        ' second close request closes the form directly.
        If gentlyStopper.Enabled = True Then Exit Sub
        ' Raises the shared stop flag so loops such as plugin detection can leave. The close is
        ' cancelled and the window hidden, and the gentlyStopper timer ends the process on its
        ' first tick.
        globalProcessingInterruptionFlag_STOP_NOW = True
        Me.Hide()
        e.Cancel = True
        gentlyStopper.Enabled = True
    End Sub
    Private Sub gentlyStopper_Tick(sender As Object, e As EventArgs) Handles gentlyStopper.Tick
        End
    End Sub
    Private Sub clnspcStartForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A True result from initialization closes this form before any other startup work.
        If sysConnect.sysInitialization(Me) = True Then Me.Close() : Exit Sub
        sysConnect.postInitialization(Me)
        sysCore.killFileIfExists(sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\errors.txt")
        ' The DLL has to sit in the startup folder; without it the user is told to reinstall and
        ' the process ends.
        If sysCore.checkFile(Application.StartupPath & "\" & "System.Data.SQLite.dll") = False Then MsgBox("System.Data.SQLite.dll was not found in the program files folder. Please, re-install " & softwareTitle, MsgBoxStyle.Exclamation, softwareTitle) : End
        Try
            Dim SQLiteLibaryIsLoaded As Object = Nothing
            Dim SQLiteConnectionIsLoaded As SQLite.SQLiteCommand = Nothing
            ' Creating a connection forces the SQLite assembly to load, so a library that is
            ' present but cannot load is caught here rather than later.
            SQLiteLibaryIsLoaded = New SQLite.SQLiteConnection
        Catch ex As Exception
            MsgBox("SQLite is not installed. Please reinstall application!", MsgBoxStyle.Exclamation, softwareTitle)
            End
        End Try
        ' The images folder must be detected before the quote and image loading further down,
        ' which build their paths from it.
        detectImagesFolder()
        quoteOfTheDayChanger.Enabled = True
        detectPluginsfolder()
        ' Only an exact single argument is recognised; "tray" and "editor" open another form and
        ' close this one, and "elevated" raises process priority.
        If My.Application.CommandLineArgs.Count = 1 Then ' only one argument should be
            If My.Application.CommandLineArgs.Item(0) = "tray" Then
                Tray.Show()
                Me.Close()
                Exit Sub
            End If
            If My.Application.CommandLineArgs.Item(0) = "editor" Then
                PluginEditor.Show()
                Me.Close()
                Exit Sub
            End If
            If My.Application.CommandLineArgs.Item(0) = "elevated" Then
                Try
                    Dim p As Process = Process.GetCurrentProcess()
                    ' Setting RealTime priority can throw; the error is shown and the process
                    ' ends.
                    p.PriorityClass = ProcessPriorityClass.RealTime
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, softwareTitle)
                    End
                End Try
            End If
        End If

        ' Only a normal launch with no arguments goes through the admin prompt. The relaunch
        ' passes "elevated", so the new instance skips this block and cannot loop.
        If isRunningAsAdministrator() = False And My.Application.CommandLineArgs.Count = 0 Then
            ''''''' if program was not run in a regular way then it was run just a single time for testing updates or installing plugins in admin mode when it's avoid popping perrmission
            '' else it should ask permit anyway 
            Dim rememberFolderChoice = sGet("Admin-Mode-Suggested")
            ' An empty "Admin-Mode-Suggested" means the prompt has never been shown, so the
            ' current Unix time is stored first to keep it from showing again.
            If Len(rememberFolderChoice) = 0 Then
                sSave("Admin-Mode-Suggested", getUnixTime(System.DateTime.UtcNow))
                Dim SomeBox As New sysMsgBox()
                SomeBox.textHeader = getTranslation("134")
                SomeBox.textMessage = getTranslation("135")
                SomeBox.someImage = Icon.ExtractAssociatedIcon(Application.ExecutablePath).ToBitmap
                SomeBox.button1text = getTranslation("136")
                SomeBox.button2text = getTranslation("137")
                SomeBox.button2show = True
                SomeBox.button3show = False
                SomeBox.textfieldShow = False
                SomeBox.checkboxShow = True
                SomeBox.checkboxText = getTranslation("138")
                SomeBox.checkboxSelection = True

                ' On OK, a ticked checkbox saves "Always" for future launches. The program then
                ' relaunches itself with "elevated" and this instance ends.
                If SomeBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If SomeBox.checkboxSelection = True Then sSave("Admin-Mode-Choice", "Always") ' don't ask is CheckBox is True
                    runAsAdministratorOrNot(Application.ExecutablePath, "elevated")
                    End
                End If
            Else
                ' elevation was detected and saved by user then program should be restarted 
                If sGet("Admin-Mode-Choice") = "Always" Then
                    ' With "Always" stored, each later normal launch relaunches elevated without
                    ' asking, and this instance ends either way.
                    Dim adminElevatedForcefully = runAsAdministratorOrNot(Application.ExecutablePath, "elevated")
                    ' If elevation fails, both settings are cleared so the next launch shows the
                    ' prompt again.
                    If adminElevatedForcefully = False Then
                        ' fail to elevate permissions, when restoring from Always-Admin mode
                        ' if because of problems while start the app as an admin, then as a safety measure let's revert the settings back to ask permissions always
                        sSave("Admin-Mode-Choice", "")
                        sSave("Admin-Mode-Suggested", "")
                    End If
                    End
                End If
            End If
        End If

        ' just decoration for ending of page title
        Dim bits As String = ""
        Dim elevated As String = ""
        ' The title ends with the process bitness and, when running as administrator, a translated
        ' marker, for example "title version / 64bit / marker".
        If Environment.Is64BitProcess Then bits = "64bit" Else bits = "32bit"
        If isRunningAsAdministrator() Then elevated = " / " & getTranslation("167") Else elevated = ""
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.Text = softwareTitle & " " & getApplicationVersion(True) & " / " & bits & elevated
        Label1.Text = softwareTitle
        ' Quotes and translations come after image-folder detection, and colours are applied after
        ' the translated texts.
        load_quote_of_the_day()
        load_translations()
        load_colorizing()
        refreshSuper_AllTime_GrandStatsLabels()

        ' Every panel is hidden first, so exactly one panel is shown: promo or starting.
        panelHide(panelDEMO, Me)
        panelHide(panelSTARTING, Me)
        panelHide(panelTRACKS_VIEWER, Me)
        panelHide(panelLIST, Me)
        panelHide(panelDASHBOARD, Me)
        panelHide(panelDELETE, Me)
        panelHide(panelDELETEFinished, Me)
        panelHide(panelPromo, Me)
        panelHide(panelACHIVEMENT, Me)
        panelHide(panelSETTINGS, Me)
        Randomize()
        Dim promoShown As Boolean = False ' we should show an advertisement, if true - then nothing more should be loaded after 
        ' Rnd() is in [0,1), so the ceiling gives 1–10 (0 only for an exact 0), and the roll is
        ' 2–11. It equals 5 when Rnd() falls in (0.3, 0.4], about one launch in ten.
        Dim rollTheDice As Integer = CInt(Math.Ceiling(Rnd() * 10)) + 1
        If rollTheDice = 5 Then ' the lucky user !  
            ' The promo appears at most once, because its timestamp is saved before the panel is
            ' shown.
            If Len(sGet("Promo15years")) = 0 Then
                ' then show him an adv
                sSave("Promo15years", getUnixTime(System.DateTime.UtcNow))
                promoShown = True
                Label4.Text = getTranslation("156")
                promoImageBox.Image = Image.FromFile((detection.imagesFolder & "\promo360-15years.png").Replace("\", "/"))
                panelShow(panelPromo, Me)
            End If
        End If
        ' appStart is enabled only without the promo; otherwise Button6 enables it when the promo
        ' is dismissed.
        If promoShown = False Then
            appStart.Enabled = True
            panelShow(panelSTARTING, Me)
        End If
        ' Set only after the panels are chosen, so FormClosing before this point closes without
        ' the delayed stop.
        formLoaded = True

        sysConnect.pulse_CheckOrInvite_Subscription(Me)
        sysConnect.pulse_CheckOrInvite_PurchasePRO()
    End Sub

    ''' <summary>
    ''' Leaves the promo and resumes the normal start that Load skipped.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        panelHide(panelPromo, Me)
        appStart.Enabled = True
        panelShow(panelSTARTING, Me)
    End Sub
    Private Sub refreshSuper_AllTime_GrandStatsLabels()
        ' STATS
        Dim DayFirstRun = readINI("START", "DAY", getProgramSettingsDirectoryIn_AppDataRoaming() & "\stats.txt")
        Dim DayFirstRunUnix As String = readINI("START", "DAY-UNIX", getProgramSettingsDirectoryIn_AppDataRoaming() & "\stats.txt")
        ' Both start values must be present and the Unix one numeric; otherwise both labels get
        ' the fallback text.
        If Len(DayFirstRun) > 0 And Len(DayFirstRunUnix) > 0 And IsNumeric(DayFirstRunUnix) Then
            Dim addendum As String = ""
            ' Whole days since the first run, truncated: 200000 seconds elapsed gives 2.31, shown
            ' as 2.
            Dim days As ULong = Int((getUnixTime(System.DateTime.UtcNow) - CDbl(DayFirstRunUnix)) / 86400)
            addendum = "(" & days & " " & getTranslation("157") & ") "
            Dim cleanedKiloBytes As ULong = getStatsULong_InKiloBytes()
            Dim cleanedKiloBytesText As String = ""
            Try
                ' Decimal units with truncation: 1500 KB shows as 1 MegaByte(s) and 2500000 KB as
                ' 2 GigaByte(s).
                If cleanedKiloBytes < 1000 Then cleanedKiloBytesText = giveNiceNumber(cleanedKiloBytes) & " KiloBytes"
                If cleanedKiloBytes >= 1000 And cleanedKiloBytes < 1000000 Then cleanedKiloBytesText = giveNiceNumber(Int(cleanedKiloBytes / 1000)) & " MegaByte(s)"
                If cleanedKiloBytes >= 1000000 And cleanedKiloBytes < 1000000000 Then cleanedKiloBytesText = giveNiceNumber(Int(cleanedKiloBytes / (1000 * 1000))) & " GigaByte(s)"
                If cleanedKiloBytes >= 1000000000 Then cleanedKiloBytesText = giveNiceNumber(Int(cleanedKiloBytes / (1000 * 1000 * 1000))) & " TeraByte(s)"
            Catch ex As Exception

            End Try
            Dim thirLablText As String = getTranslation("124") & " " & DayFirstRun & " " & addendum & vbCrLf & softwareTitle & " " & getTranslation("133") & " " & cleanedKiloBytesText
            ' An empty "ShowStats" setting shows the stats on Label8; any stored value blanks it.
            ' Label14 always gets its text.
            If Len(sGet("ShowStats")) = 0 Then Label8.Text = thirLablText Else Label8.Text = ""
            Label14.Text = getTranslation("124") & " " & DayFirstRun & " " & addendum & softwareTitle & " " & getTranslation("153") & " " & cleanedKiloBytesText & " " & getTranslation("154")

        Else
            Label8.Text = getTranslation("156")
            Label14.Text = getTranslation("156")

        End If
    End Sub

    ''' <summary>
    ''' Leaves the achievement panel for the deletion-finished panel.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        panelHide(panelACHIVEMENT, Me)
        panelShow(panelDELETEFinished, Me)
    End Sub

    Private Sub detectInstalledApps_loadCleanSpaceInterface()
        Label10.Text = getTranslation("110")
        Application.DoEvents()
        ' Uninstall records are collected before the plugins folder is read.
        collectUninstallRecords()
        '' now about supported plugins 
        Dim arrayOfINIFiles() As String = Directory.GetFiles(pluginsFolder)
        Dim found_and_noted_system_UIDs_by_real_newest_UIDs_dictionary As String = ""
        Dim found_and_noted_titles_of_apps As String = ""
        ' Array.Clear blanks the existing entries but keeps the array's length; entries are then
        ' appended one at a time with ReDim Preserve.
        Array.Clear(supportedPlugins, 0, supportedPlugins.Length)
        Dim arrayOflastDetectedApps() As String
        Dim logFORsupportServices As String = ""
        ' The installed-apps entry in report.txt is emptied first and rewritten with the full list
        ' after the loop.
        sysCore.writeINI("INSTALLED-APPS", "Installed-Apps", "", getProgramSettingsDirectoryIn_AppDataRoaming() & "\report.txt")

        Dim scanTime As DateTime

        ' displaying  stuff
        Dim invitation As New LinkLabel With {.Name = "invitation", .AutoSize = True, .Location = New Point(10, 18), .Text = sysCore.getTranslation("220"), .Font = New Font("Tahoma", 10), .Visible = True, .LinkColor = colorizatorLinkColor, .BackColor = Color.Transparent, .TextAlign = ContentAlignment.TopLeft, .LinkBehavior = Windows.Forms.LinkBehavior.HoverUnderline}
        AddHandler invitation.Click, AddressOf seeAllSupportedAreasLink
        pluginPanels.Controls.Add(invitation)

        ' Placement of plugin panels starts at 30, below the invitation link at y 18.
        nextPluginPanelTop = 30
        scanTime = System.DateTime.Now
        For Each singleSearchedResult As String In arrayOfINIFiles
            If singleSearchedResult.EndsWith(".ini") Then
                ' When a stop is requested, the method leaves at once and none of the detection
                ' results are saved.
                If globalProcessingInterruptionFlag_STOP_NOW = True Then Exit Sub
                Dim staticUIDbyMakerOfApp As String = sysCore.readINI("GENERAL", "UID", singleSearchedResult, "000")
                Label10.Text = sysCore.getTranslation("111") & " " & sysCore.readINI("GENERAL", "TITLE", singleSearchedResult, "???")
                Application.DoEvents()
                Dim installed_or_not = isSoftwareInstalled(singleSearchedResult)
                ' Duplicate UIDs are skipped by searching "|" plus the list for "|uid|". For
                ' example, with "A1|B2|" the search for "|B2|" in "|A1|B2|" succeeds, so a second
                ' plugin with UID B2 is ignored.
                If installed_or_not.Item1 = True And ("|" & found_and_noted_system_UIDs_by_real_newest_UIDs_dictionary).IndexOf("|" & staticUIDbyMakerOfApp & "|") = -1 Then
                    Dim canItBeRun As Boolean = runRulesBeforeCalcAndCleanup_returnsMayItBeProcessed(singleSearchedResult, False, False, True, False)
                    ' A plugin whose rules fail still gets its panel and is counted as supported;
                    ' its UID is also added to unavailablePrograms.
                    If canItBeRun = False Then
                        ReDim Preserve unavailablePrograms(unavailablePrograms.Length)
                        unavailablePrograms(unavailablePrograms.Length - 1) = staticUIDbyMakerOfApp
                    End If
                    Application.DoEvents()
                    load_CS_interface_plugin(singleSearchedResult, installed_or_not.Item2, installed_or_not.Item3)
                    found_and_noted_titles_of_apps &= Path.GetFileName(singleSearchedResult) & "|"
                    found_and_noted_system_UIDs_by_real_newest_UIDs_dictionary &= staticUIDbyMakerOfApp & "|"
                    ' Logs each app as UID:major.minor; for a version text of "12.5.3" the entry
                    ' is "12.5". The version text must contain at least one dot for this to work.
                    logFORsupportServices &= staticUIDbyMakerOfApp & ":" & installed_or_not.Item3.Split(".")(0) & "." & installed_or_not.Item3.Split(".")(1) & "|"
                    ReDim Preserve supportedPlugins(supportedPlugins.Length)
                    supportedPlugins(supportedPlugins.Length - 1) = singleSearchedResult
                End If
            End If
        Next
        ' With no supported app found, the program shows an error and ends.
        If supportedPlugins.Length = 0 Then
            MsgBox("ERROR 8622: Can't detect any of supported apps.", MsgBoxStyle.Critical, softwareTitle)
            End
        End If

        ' ''' SAVE STUFF 
        sysCore.writeINI("INSTALLED-APPS", "Installed-Apps", logFORsupportServices, getProgramSettingsDirectoryIn_AppDataRoaming() & "\report.txt")
        sSave("Detected", found_and_noted_titles_of_apps, "Apps Detection")
        sSave("DetectedUIDS", found_and_noted_system_UIDs_by_real_newest_UIDs_dictionary, "Apps Detection")
        sSave("DetectedTime", getUnixTime(System.DateTime.UtcNow).ToString, "Apps Detection")

        ' Both UID lists end with "|", so Split leaves a trailing empty entry in each, and those
        ' empty entries match each other.
        arrayOflastDetectedApps = found_and_noted_system_UIDs_by_real_newest_UIDs_dictionary.Split("|")
        Dim arrayOfRememberedApps As String = sGet("DetectedUIDS-lastTime", "Apps Detection")
        Dim foundBefore As Boolean = False
        Dim arrayOfRmApps() As String
        ' On the first run nothing is stored from before, so no added or removed messages appear.
        If Len(arrayOfRememberedApps) > 0 Then
            arrayOfRmApps = arrayOfRememberedApps.Split("|")
            ' searching for new app
            For Each singleApp As String In arrayOflastDetectedApps
                foundBefore = False
                For Each singleSavedUID As String In arrayOfRmApps
                    If singleApp = singleSavedUID Then foundBefore = True
                Next
                If foundBefore = False Then
                    ' A UID present now but not last time is reported as new (True).
                    showMessageAboutNewOrRemovedApp(getPluginPathByUID_scanPluginsFolder(singleApp), True)
                End If
            Next
            '' now searching if saved app wasn't removed
            For Each singleSavedUID As String In arrayOfRmApps
                foundBefore = False
                For Each singleApp As String In arrayOflastDetectedApps
                    If singleApp = singleSavedUID Then foundBefore = True
                Next
                If foundBefore = False Then
                    ' A UID saved last time but not found now is reported as removed (False).
                    showMessageAboutNewOrRemovedApp(getPluginPathByUID_scanPluginsFolder(singleSavedUID), False)
                End If
            Next
        End If
        ' The current list becomes the baseline for the next comparison, so each change is
        ' reported only once.
        sSave("DetectedUIDS-lastTime", found_and_noted_system_UIDs_by_real_newest_UIDs_dictionary, "Apps Detection")
    End Sub
    Private Sub seeAllSupportedAreasLink(sender As Object, e As EventArgs)
        ' Opens the address returned for "AllSupportedApps" through the shell's default handler.
        Process.Start(sysConnect.getURL("AllSupportedApps"))
    End Sub
End Class
