' Runs one cleanup pass when the deleteNowStarter timer ticks, going through every supported
' plugin and each checked group in it, and adding up the bytes deleted and the error text
' returned. The pass then shows the totals, may upload an error log at most once a week, and picks
' an achievement level from the lifetime stats. The loop and the deleteTotalsRefresher timer share
' totalDeletedBytes4refresher, and the loop reads the STOP flag that Button9 sets before each
' plugin and group. The remaining handlers switch between panels and build the settings tab links,
' whose names carry the tab number that the click handler parses back.
Imports System.IO

Partial Public Class Start
    Inherits System.Windows.Forms.Form

    'speedometer

    Private Sub deleteNowStarter_Tick(sender As System.Object, e As System.EventArgs) Handles deleteNowStarter.Tick
        'to off starter
        deleteNowStarter.Enabled = False

        ' Label20 is visible only when one of the two secure deletion settings is "Yes"; the same
        ' label is passed into each group deletion below.
        Label20.Text = "" 'issueLabel
        If sGet("SecureDeletion-WriteRandom2randomPlaces", "") = "Yes" Or
        sGet("SecureDeletion-OverwriteAll", "") = "Yes" Then
            Label20.Visible = True
        Else
            Label20.Visible = False
        End If

        'clear speedometer
        totalDeletedBytes4refresher = 0

        'zero value
        deletedBytesCounter.Text = ""

        'reset STOP flag
        globalProcessingInterruptionFlag_STOP_NOW = True 'prepare [2013.05.26]
        ' The STOP flag stays True for about one second (100 rounds of a 10 ms sleep plus
        ' DoEvents), so queued events that run during these pumps see it set; it is cleared before
        ' this pass starts.
        For i = 1 To 100
            Threading.Thread.Sleep(10) 'to transfer control to the system controlled process
            System.Windows.Forms.Application.DoEvents()
        Next
        globalProcessingInterruptionFlag_STOP_NOW = False 'here return STOP flag to NOT stop-state [2013.05.26]

        ' A restore point is attempted only when running as administrator; any failure is
        ' swallowed, and the result code does not change what happens next.
        If sGet("CreateRestorePointBeforeCleanup", "") = "Yes" Then
            If isRunningAsAdministrator() = True Then
                cleanedIcon.Image = Nothing
                cleanedProgram.Text = getTranslation("182")
                cleanedArea.Text = getTranslation("183")
                Application.DoEvents()
                Try
                    Randomize()
                    ' The SystemRestore WMI class is late bound, so CreateRestorePoint is resolved
                    ' at run time; its second and third arguments are the type codes that class
                    ' expects.
                    Dim rp As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!root/default:SystemRestore")
                    If rp Is Nothing = False Then
                        Dim snapshotDESCRIPTION As String = sGet("RestorePointName", "")
                        ' An empty RestorePointName setting falls back to "Before cleanup by"
                        ' followed by softwareTitle.
                        If Len(snapshotDESCRIPTION) = 0 Then snapshotDESCRIPTION = "Before cleanup by " & softwareTitle
                        Dim snapshotTIME = rp.CreateRestorePoint(snapshotDESCRIPTION, 0, 100)
                        If snapshotTIME = 0 Then
                            'successfull creation of restore point [?]
                        Else
                            'something goes wrong
                        End If
                    End If
                Catch ex As Exception
                    'error creating restore point
                End Try
            End If
        End If

        ' FileNumber sums Item5 of each group result and later decides whether errors are shown;
        ' oneMOREerror joins every group's Item2 text; itemsDeleted counts plugins visited, not
        ' files.
        Dim FileNumber As Long = 0
        Dim oneMOREerror As String = "" 'just empty string by default
        Dim itemsDeleted As Integer = 0

        Dim totalSizeBytesOfDeletedFiles As Long = 0

        Dim dateAsStart As System.DateTime = System.DateTime.Now

        'will delete all items in all plugins that are checked
        ProgressBar1.Value = 0
        ' Maximum equals the plugin count and Value rises once per plugin, guarded so it can never
        ' go past Maximum.
        ProgressBar1.Maximum = supportedPlugins.Length
        ProgressBar1.Style = ProgressBarStyle.Blocks

        For Each fileNAME In supportedPlugins

            'update progressbar1
            If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

            Dim titleOfPlugin As String = Path.GetFileName(fileNAME)
            ' A plugin whose INI has no GROUPS-COUNT gets 0 groups, so the group loop below is
            ' skipped for it.
            Dim pluginUID As String = readINI("GENERAL", "UID", fileNAME, "000")
            Dim howManyGroupsTOTAL As Integer = readINI("GENERAL", "GROUPS-COUNT", fileNAME, "0")

            itemsDeleted = itemsDeleted + 1 'for SingleRow_AchivementsDatabase

            ' The icon is the PNG next to the plugin INI, e.g. "x.ini" becomes "x.png", with
            ' backslashes turned into forward slashes.
            cleanedIcon.Image = Image.FromFile(fileNAME.Replace(".ini", ".png").Replace("\", "/"))
            cleanedProgram.Text = readINI("GENERAL", "TITLE", fileNAME, "???")
            cleanedArea.Text = getTranslation("123")
            Application.DoEvents()

            Dim isProcessingCanBeProgressed As Boolean = True

            ' The plugin's rules are checked only while STOP is clear; if STOP is already set the
            ' flag stays True, but the next condition also tests STOP, so the plugin is skipped
            ' anyway.
            If globalProcessingInterruptionFlag_STOP_NOW = False Then isProcessingCanBeProgressed = runRulesBeforeCalcAndCleanup_returnsMayItBeProcessed(fileNAME, True, False, True, False)

            If isProcessingCanBeProgressed = True And howManyGroupsTOTAL > 0 And globalProcessingInterruptionFlag_STOP_NOW = False Then
                ' The panel is found by the name UID & "_panel"; each group is processed only when
                ' its checkbox is selected, it reports no problems, and STOP is still clear.
                Dim pluginPanel As System.Windows.Forms.Panel = pluginPanels.Controls(pluginUID & "_panel")
                For grNUM As Integer = 1 To howManyGroupsTOTAL
                    'read condition
                    If isCheckBoxSelected(pluginUID, grNUM, fileNAME) = True And Len(isAny_PROBLEMS_ForProcessingOfThisGroup(grNUM, fileNAME)) = 0 And globalProcessingInterruptionFlag_STOP_NOW = False Then
                        'make action
                        cleanedArea.Text = getTranslationOfGroupTitle(grNUM, fileNAME)
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                        'take last IF
                        Dim groupResult As Tuple(Of String, String, Long, Long, Long)
                        ' The call with True deletes the group and feeds Label20 and
                        ' progressDataHIDDEN; Item4 is bytes removed and Item5 is added to
                        ' FileNumber.
                        groupResult = processingONDELETEgroupX(True, Label20, progressDataHIDDEN, fileNAME, grNUM)
                        oneMOREerror = oneMOREerror & groupResult.Item2
                        totalSizeBytesOfDeletedFiles = totalSizeBytesOfDeletedFiles + groupResult.Item4
                        FileNumber = FileNumber + groupResult.Item5

                        'speed recalculation
                        totalDeletedBytes4refresher = totalDeletedBytes4refresher + groupResult.Item4

                        'clear estimation label
                        deletedBytesCounter.Text = giveNiceNumber(totalSizeBytesOfDeletedFiles)
                        Label20.Text = "" 'clear bad CPU label about some process
                        Application.DoEvents()

                        'update counter labels after file move
                        Dim groupCounter As System.Windows.Forms.Label = pluginPanel.Controls(pluginUID & "_counterLabel_" & grNUM & "_" & titleOfPlugin & "_N")
                        Dim groupAfterCleanup As Tuple(Of String, String, Long, Long, Long)
                        ' A second call with False and no controls gets the group's state after
                        ' deletion; its Item3 goes into the counter label, whose name is built
                        ' like "abc_counterLabel_2_foo.ini_N" for UID abc, group 2 and file
                        ' foo.ini.
                        groupAfterCleanup = processingONDELETEgroupX(False, Nothing, Nothing, fileNAME, grNUM)

                        groupCounter.Text = giveNiceNumber(groupAfterCleanup.Item3)
                        giveTotals4tab(fileNAME, pluginUID)
                        Application.DoEvents()
                    End If
                Next
            End If
        Next

        ' With zero bytes deleted the total counter is hidden and the "nothing deleted" text is
        ' shown instead.
        If totalSizeBytesOfDeletedFiles > 0 Then
            Label6.Text = getTranslation("103") 'total space cleaned
            totalWasDeletedCounter.Text = giveNiceNumber(totalSizeBytesOfDeletedFiles)
            totalWasDeletedCounter.Visible = True
        Else
            Label6.Text = getTranslation("102") 'nothing deleted
            totalWasDeletedCounter.Text = "0"
            totalWasDeletedCounter.Visible = False
        End If

        'show errors (if any)
        If FileNumber > 0 And sGet("ShowErrorsIfAny", "") = "Yes" Then 'don't replace to ".Yes" [xDim-RARELY]
            ' The error box appears only when FileNumber is above zero and ShowErrorsIfAny is
            ' "Yes"; it holds all joined group error text.
            errorsLabel.Visible = True
            errorsTextBox.Visible = True
            errorsTextBox.Text = oneMOREerror
        Else
            errorsLabel.Visible = False
            errorsTextBox.Visible = False
        End If

        'feedback from errors categorization
        Dim lastMoveOfErrorSubmission = sGet("LastErrorReportTeleported", "")
        ' An empty setting becomes "0" so Int() succeeds, which makes a report that was never sent
        ' count as overdue.
        If Len(lastMoveOfErrorSubmission) = 0 Then lastMoveOfErrorSubmission = "0"
        Dim lastMoveOfErrorSubmissionInINT As Long = Int(lastMoveOfErrorSubmission)

        ' The upload runs only if errors.txt exists and the last attempt is more than 604800
        ' seconds (7 days) old, e.g. last 1,000,000 and now 1,604,801 passes.
        If checkFile(getProgramSettingsDirectoryIn_AppDataRoaming() & "\errors.txt") And lastMoveOfErrorSubmissionInINT < getUnixTime(System.DateTime.UtcNow) - (60 * 60 * 24 * 7) Then
            cleanedIcon.Image = Nothing
            cleanedProgram.Text = "Finishing ..."
            cleanedArea.Text = ""

            Try
                ' PCID and version lines are appended before the size check; a file of 63,000
                ' bytes or more is not sent.
                Dim errorsWriter = New StreamWriter(getProgramSettingsDirectoryIn_AppDataRoaming() & "\errors.txt", True)
                errorsWriter.WriteLine("PCID=" & PCID())
                errorsWriter.WriteLine("CSVER=" & getApplicationVersion(True))
                errorsWriter.Close()

                Dim cInf = My.Computer.FileSystem.GetFileInfo(getProgramSettingsDirectoryIn_AppDataRoaming() & "\errors.txt")
                If cInf.Length < 63 * 1000 Then
                    'file is not more than 60K and can be uploaded [see manual upload limit for the file]
                    Using WC = New Net.WebClient
                        WC.UploadFile(New Uri("http://www.reports.example/core-public/scripts4apps/clnsp-reporting-errors.pl"), getProgramSettingsDirectoryIn_AppDataRoaming() & "\errors.txt")
                    End Using
                End If
            Catch ex As Exception

            End Try

            ' The timestamp is saved whether the upload succeeded, failed or was skipped for size,
            ' so the next try waits another week.
            sSave("LastErrorReportTeleported", getUnixTime(System.DateTime.UtcNow), "")
        End If

        'finish
        panelHide(panelDELETE, Me)

        ' All run state is reset here, and Button9 is re-enabled because clicking it disables it.
        totalDeletedBytes4refresher = 0

        cleanedProgram.Text = ""
        cleanedArea.Text = ""
        cleanedIcon.Image = Nothing
        deletedBytesCounter.Text = "0"
        globalProcessingInterruptionFlag_STOP_NOW = False
        Button9.Enabled = True

        refreshSuper_AllTime_GrandStatsLabels()

        'calc 5-10 levels per 100 megabytes deleted
        Dim levelSetStats As ULong = getStatsULong_InKiloBytes() 'truncated problem

        ' levelSetStats is in kilobytes; each later If overrides the earlier one, so the highest
        ' threshold passed wins, e.g. 3,500,000 KB ends as "3.5 Gb" with key "3GB".
        Dim achiveTitle As String = ""
        Dim achivementPrecomputedKEY As String = ""

        Try

            If levelSetStats > 100000 Then
                achiveTitle = Int(levelSetStats / 1000) & " Mb"
                achivementPrecomputedKEY = "100MB"
            End If

            If levelSetStats > 500000 Then
                achiveTitle = Int(levelSetStats / 1000) & " Mb"
                achivementPrecomputedKEY = "500MB"
            End If

            If levelSetStats > 1000000 Then
                achiveTitle = Math.Round(levelSetStats / 1000000, 2) & " Gb"
                achivementPrecomputedKEY = "1GB"
            End If

            If levelSetStats > 3 * 1000 * 1000 Then
                achiveTitle = Math.Round(levelSetStats / 1000000, 2) & " Gb"
                achivementPrecomputedKEY = "3GB"
            End If

            If levelSetStats > 5 * 1000 * 1000 Then
                achiveTitle = Math.Round(levelSetStats / 1000000, 2) & " Gb"
                achivementPrecomputedKEY = "5GB"
            End If

            If levelSetStats > 7 * 1000 * 1000 Then
                achiveTitle = Math.Round(levelSetStats / 1000000, 2) & " Gb"
                achivementPrecomputedKEY = "7GB"
            End If

            ' From 10 GB upward the levels go in steps of 5 GB, compared as levelGB × 1,000,000
            ' KB; e.g. 12,300,000 KB passes 10 but not 15, giving key "10GB" and title built from
            ' 12.
            For levelGB As ULong = 10 To 100000 Step 5 'how much we should support levels?
                If levelSetStats > Int((levelGB * 1000000)) Then
                    achiveTitle = giveNiceNumber(Int(levelSetStats / 1000000)) & " Gb"
                    achivementPrecomputedKEY = levelGB & "GB"
                End If
            Next

        Catch ex As Exception
            'FixDIM error
        End Try

        ' The achievement panel appears only the first time a key is reached; storing its
        ' timestamp stops it from showing again, and otherwise the finished panel is shown.
        If Len(sGet("AlertStatsLevel-" & achivementPrecomputedKEY, "")) = 0 And Len(achiveTitle) > 0 And Len(achivementPrecomputedKEY) > 0 Then 'LEVEL ONE - IS IT A BIG SUCCESS FOR USER?
            'IT IS A FIRST TIME OF NEW LEVEL ACHIVMENT
            sSave("AlertStatsLevel-" & achivementPrecomputedKEY, getUnixTime(System.DateTime.UtcNow).ToString, "")

            Dim lastDateAs_SHORT_As_STARTstring = readINI("START", "DAY", getProgramSettingsDirectoryIn_AppDataRoaming() & "\stats.txt", "")

            Label13.Text = achiveTitle & " " & getTranslation("152")
            Button10.Text = getTranslation("155")

            panelShow(panelACHIVEMENT, Me)
        Else
            panelShow(panelDELETEFinished, Me)
        End If
    End Sub


    Private Sub deleteTotalsRefresher_Tick(sender As System.Object, e As System.EventArgs) Handles deleteTotalsRefresher.Tick
        ' The running total plus forProgressDataLabel is shown, so the counter moves between group
        ' completions and not only after each group.
        deletedBytesCounter.Text = giveNiceNumber(Int(totalDeletedBytes4refresher + forProgressDataLabel))
    End Sub

    ''' <summary>
    ''' Going back to the dashboard restarts precalculation by enabling its timer.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        panelHide(panelDELETEFinished, Me) 'hide whether delete-done
        panelShow(panelDASHBOARD, Me)

        'start precalculation
        preCalculationStarter.Enabled = True
    End Sub

    ''' <summary>
    ''' After the two pulse calls, End stops the application at once.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        pulse_CheckOrInvite_OfferOurOtherPrograms()
        pulse_CheckOrInvite_Feedback()
        End
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' The cleanup loop checks this flag before each plugin and group; the button stays
        ' disabled until the pass resets it.
        globalProcessingInterruptionFlag_STOP_NOW = True
        Button9.Enabled = False
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub updateAvailableLabel_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles updateAvailableLabel.LinkClicked
        ' Starts a new instance of this executable with the argument "protocol1".
        Process.Start(Application.ExecutablePath, "protocol1") 'run firstinstance of program
    End Sub

    Private Sub brandingImage_Click(sender As System.Object, e As System.EventArgs) Handles brandingImage.Click
        Process.Start(getURL("Homepage", ""))
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Starts a new instance of this executable with the argument "protocol13".
        Process.Start(Application.ExecutablePath, "protocol13") 'run thirdteen instance of program
    End Sub

    Private Sub refreshUnavailableItems()
        ' Each TrackBar is enabled only while its matching checkbox is checked.
        If CheckBox9.Checked = True Then
            TrackBar1.Enabled = True
        Else
            TrackBar1.Enabled = False
        End If

        If CheckBox10.Checked = True Then
            TrackBar2.Enabled = True
        Else
            TrackBar2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' All six tabs are hidden, parented to panelSETTINGS and placed at (180, 0), then only the
    ''' requested one is shown; a tabNUM outside 1–6 leaves all of them hidden.
    ''' </summary>
    Private Sub showTABtab(ByVal tabNUM As Integer)
        myTab1.Visible = False
        myTab2.Visible = False
        myTab3.Visible = False
        myTab4.Visible = False
        myTab5.Visible = False
        myTab6.Visible = False

        myTab1.Parent = panelSETTINGS
        myTab2.Parent = panelSETTINGS
        myTab3.Parent = panelSETTINGS
        myTab4.Parent = panelSETTINGS
        myTab5.Parent = panelSETTINGS
        myTab6.Parent = panelSETTINGS

        myTab1.Location = New Point(180, 0)
        myTab2.Location = New Point(180, 0)
        myTab3.Location = New Point(180, 0)
        myTab4.Location = New Point(180, 0)
        myTab5.Location = New Point(180, 0)
        myTab6.Location = New Point(180, 0)

        If tabNUM = 1 Then myTab1.Visible = True
        If tabNUM = 2 Then myTab2.Visible = True
        If tabNUM = 3 Then myTab3.Visible = True
        If tabNUM = 4 Then myTab4.Visible = True
        If tabNUM = 5 Then myTab5.Visible = True
        If tabNUM = 6 Then myTab6.Visible = True
    End Sub

    ''' <summary>
    ''' Settings are loaded before the tab links are built, and tab 1 is shown first.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        panelHide(panelDASHBOARD, Me)

        settingsLoad()

        tabBoxLeft.BackColor = colorizatorButtonBackColor

        'additional way of tab-adding [it's automated in 8.07.1 way]
        tabBoxLeftItem_add(1, 20, getTranslation("119"))
        ' The links sit 50 pixels apart, starting at Y = 20; the fifth uses fixed text instead of
        ' a translation.
        tabBoxLeftItem_add(2, 70, getTranslation("175"))
        tabBoxLeftItem_add(3, 120, getTranslation("171"))
        tabBoxLeftItem_add(4, 170, getTranslation("196"))
        tabBoxLeftItem_add(5, 220, "SDelete")
        tabBoxLeftItem_add(6, 270, getTranslation("217"))

        showTABtab(1)

        panelShow(panelSETTINGS, Me)
    End Sub

    Private Sub tabBoxLeftItem_add(numberOfitem As Integer, otstupFromTop As Integer, textOfItem As String)
        Dim programNav1 = New LinkLabel
        ' The name must stay "settingsLInk_" plus the number, because programTabBoxLeftClicked
        ' splits it on "_" and reads the second part.
        programNav1.Name = "settingsLInk_" & numberOfitem

        programNav1.Size = New Size(tabBoxLeft.Width - 20, 40)
        programNav1.AutoSize = False
        programNav1.Location = New Point(10, otstupFromTop + 4) 'else - text is starting from point Y

        programNav1.LinkColor = Color.White
        programNav1.Font = New Font("Tahoma", 10)
        programNav1.Text = textOfItem
        programNav1.BackColor = Color.Transparent
        programNav1.Visible = True
        AddHandler programNav1.Click, AddressOf programTabBoxLeftClicked
        tabBoxLeft.Controls.Add(programNav1)
    End Sub

    Private Sub programTabBoxLeftClicked(sender As System.Object, e As System.EventArgs)
        Try
            Dim clickedLink As Windows.Forms.LinkLabel = sender
            Dim nameParts() As String
            ' "settingsLInk_3" splits into {"settingsLInk", "3"}, which shows tab 3; a sender that
            ' is not a LinkLabel, or a name without "_", ends up in the Catch.
            nameParts = clickedLink.Name.Split("_")

            If nameParts(1) = "1" Then showTABtab(1)
            If nameParts(1) = "2" Then showTABtab(2)
            If nameParts(1) = "3" Then showTABtab(3)
            If nameParts(1) = "4" Then showTABtab(4)
            If nameParts(1) = "5" Then showTABtab(5) 'performance-tab
            If nameParts(1) = "6" Then showTABtab(6)
        Catch ex As Exception
            'error take from LINK-CONTROL
        End Try
    End Sub

    ''' <summary>
    ''' Settings are saved before returning to the dashboard.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        panelHide(panelSETTINGS, Me)

        settingsSave()

        panelShow(panelDASHBOARD, Me)
    End Sub
End Class
