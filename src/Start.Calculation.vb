' Counts, and on request deletes, what each plugin's groups would clean, and shows the results in
' the main form's labels. Control names carry the plugin UID, group code and plugin file name
' joined by underscores, and the handlers split those names to find the plugin INI file and its
' labels. The counter label text is the shared state: giveTotals4tab sums the digits of a plugin's
' group labels into that plugin's total label, and giveGrandTotals sums those totals into the
' dashboard. preCalculationInProgress blocks the per-plugin links while a full pass runs.
' globalProcessingInterruptionFlag_STOP_NOW ends the loops between groups and between plugins.
Imports CleanSpace.sysCore
#Region "Class Imports"
Imports System.IO
Imports System.IO.Path
Imports System.Threading
Imports System.Threading.Thread
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
#End Region


Partial Public Class Start
	Inherits System.Windows.Forms.Form



	''' <summary>
	''' Starts a file through the shell, with the "runas" verb on OS major version 6 or later so
	''' elevation is requested there. It returns False only when Process.Start throws, for example
	''' when the user declines elevation. The Process object is disposed at once, so the caller
	''' cannot wait on the child or read its exit code.
	''' </summary>
	Private Function runAsAdministratorOrNot(ByVal FilePath As String, ByVal Argums As String) As Boolean
		Dim pProcess As Process = Nothing
		Dim pInfo As New System.Diagnostics.ProcessStartInfo()
		pInfo.FileName = FilePath
		If Environment.OSVersion.Version.Major >= 6 Then
			pInfo.Verb = "runas"
		Else
			' do nothing...
		End If
		pInfo.Arguments = Argums
		pInfo.WindowStyle = ProcessWindowStyle.Normal
		pInfo.UseShellExecute = True
		Try
			' With UseShellExecute, Process.Start may return Nothing, which is why Finally checks
			' before disposing; Exit Function in the Catch still runs the Finally block.
			pProcess = System.Diagnostics.Process.Start(pInfo)
		Catch objException As System.Exception
			runAsAdministratorOrNot = False
			Exit Function
		Finally
			If Not pProcess Is Nothing Then
				pProcess.Dispose()
			End If
		End Try
		runAsAdministratorOrNot = True
	End Function


#Region "low-level processing"


	''		[[ listView ]]

	Private Sub checkboxCheckedStatusChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		' The checkbox name is split on "_": index 0 is the plugin UID, 2 the group code, 3 the
		' plugin file name, and index 1 is not read. For example "12_x_3_foo.ini" gives uid "12",
		' group "3" and file pluginsFolder\foo.ini.
		Dim cb As CheckBox = DirectCast(sender, CheckBox)
		Dim checkBoxName As String = cb.Name

		Dim groupCounter As System.Windows.Forms.Label
		Dim currentSelectedCode As String
		Dim myArray() As String
		Dim groupCode As String
		Dim uid As String
		Dim PluginsFile As String
		Dim pluginPanel As Panel
		Dim problems As String
		Dim mayPassCheck As System.Boolean

		Dim passCheck As System.Tuple(Of String, String, Long, Long, Long)

		myArray = checkBoxName.Split(CChar("_"))
		uid = myArray(0)
		groupCode = myArray(2)
		currentSelectedCode = myArray(3)
		PluginsFile = pluginsFolder & "\" & currentSelectedCode
		pluginPanel = pluginPanels.Controls.Item(uid & "_panel")
		groupCounter = pluginPanel.Controls.Item(uid & "_counterLabel_" & groupCode & "_" & currentSelectedCode & "_N")

		' A non-empty result means the group cannot be processed; every branch below then shows
		' "*****" instead of a count.
		problems = isAny_PROBLEMS_ForProcessingOfThisGroup(groupCode, PluginsFile)
		' When the software is not activated, checking a PRO-ONLY group starts a new instance of
		' the program with the "protocol8" argument and reverts the checkbox, and no selection is
		' saved.
		If readINI("GROUP-" & groupCode, "PRO-ONLY", PluginsFile, "") = "YES" Then
			If softwareActivated = False And cb.Checked = True Then
				Process.Start(Application.ExecutablePath, "protocol8")
				cb.Checked = False
				Exit Sub
			End If
		End If

		If cb.Checked = True Then
			' .. user has selected  nova, checked checkbox on

			mayPassCheck = processingONSELECTgroup(PluginsFile, groupCode)

			' processingONSELECTgroup can refuse the selection; the refusal is stored as
			' "UnSelected" and the box is unchecked again.
			If mayPassCheck = True Then
				sSave(uid & "_" & groupCode, "Selected", "Checkboxes")

				If Len(problems) = 0 Then
					' The box stays disabled while counting because DoEvents pumps messages and
					' would otherwise let the user toggle it mid-count.
					cb.Enabled = False
					groupCounter.Text = getTranslation("132")
					Application.DoEvents()
					refreshGIFprocessing(True, uid, PluginsFile, pluginPanel, groupCode)
					' False is passed as the deleteOn argument, as in a plain recalculation, so
					' this only counts; Item3 of the tuple is the number shown.
					passCheck = processingONDELETEgroupX(False, Nothing, groupCounter, PluginsFile, groupCode)
					refreshGIFprocessing(False, uid, PluginsFile, pluginPanel, groupCode)
					groupCounter.Text = giveNiceNumber(passCheck.Item3)
					cb.Enabled = True

				Else
					' - nemoze prejst ..

					groupCounter.Text = "*****"

				End If


			Else
				sSave(uid & "_" & groupCode, "UnSelected", "Checkboxes")
				cb.Checked = False

				If Len(problems) > 0 Then
					groupCounter.Text = "*****"
				End If

			End If

		Else
			sSave(uid & "_" & groupCode, "UnSelected", "Checkboxes")

			If Len(problems) = 0 Then
				groupCounter.Text = "-"
			Else
				groupCounter.Text = "*****"
			End If

		End If

		' The plugin total is refreshed after every branch, because the group label just changed
		' in each of them.
		giveTotals4tab(PluginsFile, uid)

	End Sub
	

	''' <summary>
	''' Runs the plugin's pre-calculation rules, and if they pass, makes two passes: one with
	''' deleteOn True, where selected groups show "Delete" and are processed with that flag, then a
	''' plain recount so the labels reflect what is left.
	''' </summary>
	Private Sub deleteNowAllPlugin(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		' speciálne pre jeden plugin....

		If preCalculationInProgress = True Then
			MsgBox(getTranslation("181"), MsgBoxStyle.Information, softwareTitle) ' Please wait until re-calculation will be completed and try again...
			Exit Sub
		End If

		Dim x As System.Windows.Forms.LinkLabel = DirectCast(sender, System.Windows.Forms.LinkLabel)
		Dim linkName As String = x.Name

		Dim currentSelectedCode As String, myArray() As String, PluginsFile As String
		Dim passed As Boolean

		myArray = linkName.Split(CChar("_"))

		' Link names put the plugin file name at index 2 after splitting on "_".
		currentSelectedCode = myArray(2)
		PluginsFile = pluginsFolder & "\" & currentSelectedCode

		Application.DoEvents()
		passed = RulesBeforeCalcAndCleanup.runRulesBeforeCalcAndCleanup_returnsMayItBeProcessed(PluginsFile, True, False, True, False)

		If passed = True Then
			preCalculationHelper(PluginsFile, True) ' re-Calc and set to GREEN , if ready
			preCalculationHelper(PluginsFile, False) ' just re-Calc 
		End If

	End Sub


	Private Sub reCalcAllPlugin(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		' Just re-calc this, without Setting to GREEN...

		If preCalculationInProgress = True Then
			MsgBox(getTranslation("181"), MsgBoxStyle.Information, softwareTitle) ' Please wait until re-calculation will be completed and try again...
			Exit Sub
		End If

		Dim x As System.Windows.Forms.LinkLabel = DirectCast(sender, System.Windows.Forms.LinkLabel)
		Dim linkName As String = x.Name
		Dim currentSelectedCode As String

		Dim myArray() As String

		myArray = linkName.Split(CChar("_"))
		currentSelectedCode = myArray(2)

		' The link is disabled during the pass so a second click cannot start a nested
		' recalculation while DoEvents runs.
		x.Enabled = False
		Application.DoEvents()
		preCalculationHelper(pluginsFolder & "\" & currentSelectedCode, False) ' re-Calc for all...
		x.Enabled = True

	End Sub


	''' <summary>
	''' Keeps the UI responsive for at least 500 ms: 500 iterations of a 1 ms sleep plus DoEvents,
	''' which lets running loops see state changes before the caller continues.
	''' </summary>
	Private Sub waitFewMoments2stopAnyProcessing()
		Dim i As Integer
		i = 1
		Do
			System.Threading.Thread.Sleep(1)
			Application.DoEvents()
			i = i + 1
		Loop While i <= 500
	End Sub

#End Region

#Region "Pre-Calculation"

	''' <summary>
	''' Builds a string from lowercase letters and space. Its length comes from r.Next(5, max), so
	''' it is 5 to max-1 characters; with max 10 it is 5 to 9. With max 5 it is exactly 5, and
	''' r.Next throws if max is below 5.
	''' </summary>
	Private Function RandomString(ByVal max As Integer)
		Dim _default As String = "abcdefghijklmnopqrstuvwxyz "
		Dim s As New Text.StringBuilder
		Dim length As Integer
		Dim index2 As Integer
		length = r.Next(5, max)
		Dim index As Integer
		For index = 1 To length
			' r.Next(0, 27) gives 0 to 26, so every index falls inside the 27-character alphabet.
			index2 = r.Next(0, Len(_default))
			s.Append(_default.Substring(index2, 1))
		Next
		Return s.ToString()
	End Function


	''' <summary>
	''' The timer turns itself off first, so each enabling, for example by recalcLink, yields
	''' exactly one full pass.
	''' </summary>
	Private Sub preCalculationStarter_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles preCalculationStarter.Tick
		' spustit celú kalkuláciu  takže Precalculation spustiť všetkých pluginov
		preCalculationStarter.Enabled = False
		Dim totalIT As Long

		resetGrandTotals()

		preCalcWait.Image = System.Drawing.Image.FromFile((imagesFolder & "\" & "preview.gif").Replace("\", "/"))
		grandTotalsLabelOnDashboard.Text = "0"
		recalcLink.Visible = False

		Application.DoEvents()
		Dim lastRun As String

		Dim start_time As DateTime
		start_time = System.DateTime.Now

		preCalculationInProgress = True

		Dim pluginIcon As System.Windows.Forms.PictureBox

		For Each item As String In supportedPlugins

			Dim pluginUID As String

			pluginUID = readINI("GENERAL", "UID", item, "000")

			pluginIcon = pluginIcons.Controls.Item("img" & pluginUID)
			pluginIcon.Image = System.Drawing.Image.FromFile((imagesFolder & "\" & "processingPluginWM.gif").Replace("\", "/"))
			' Prevents giveTotals4tab from replacing the processing animation while this plugin is
			' calculated. The field is cleared before the final giveTotals4tab call so the real
			' icon is then set.
			dontUpdateThisPluginIconUID = pluginUID

			preCalculationHelper(item, False) ' re-Calc for all...
			dontUpdateThisPluginIconUID = ""
			giveTotals4tab(item, pluginUID)

			' Checked after each plugin. An early exit leaves the wait animation in place and
			' recalcLink hidden.
			If globalProcessingInterruptionFlag_STOP_NOW = True Then
				preCalculationInProgress = False
				Exit Sub
			End If

		Next

		preCalculationInProgress = False

		preCalcWait.Image = Nothing
		recalcLink.Visible = True
		giveGrandTotals()
		Application.DoEvents()

		' The upload runs at most once every 86400 seconds (24 hours), timed in Unix seconds
		' stored in the settings. An empty value becomes 0, so the first finished pass uploads
		' whenever report.txt exists.
		lastRun = sGet("LastReportTeleported", "")

		If Len(lastRun) = 0 Then
			lastRun = "0"
		End If
		totalIT = CLng(Int(lastRun))

		If checkFile(sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\report.txt") And totalIT < Int(getUnixTime(DateTime.UtcNow) - 86400) Then
			Try
				' The PCID value is written into report.txt before the file is read, so the upload
				' includes it.
				writeINI("GENERAL", "PCID", PCID(), sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\report.txt")
				Dim reportText As String
				' The report is read in the system default ANSI code page and rewritten as UTF-8
				' to a separate file, deleting any previous copy first. report.txt itself stays in
				' its original encoding for later writeINI calls.
				reportText = System.IO.File.ReadAllText(sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\report.txt", System.Text.Encoding.Default)
				Dim defaultBytes() As Byte
				defaultBytes = System.Text.Encoding.Default.GetBytes(reportText)
				Dim utf8Bytes() As Byte
				utf8Bytes = System.Text.Encoding.Convert(System.Text.Encoding.Default, System.Text.Encoding.UTF8, defaultBytes)
				killFileIfExists(sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\report-utf8.txt")
				System.IO.File.WriteAllText(sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\report-utf8.txt", System.Text.Encoding.UTF8.GetString(utf8Bytes), System.Text.Encoding.UTF8)
				Using client As New System.Net.WebClient()
					client.Encoding = System.Text.Encoding.UTF8
					' UploadFileAsync only starts the upload and does not wait for it; any
					' exception raised here is swallowed by the empty Catch.
					client.UploadFileAsync(New Uri("http://reports.example/core-public/scripts4apps/clnsp-reporting.pl"), sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\report-utf8.txt")
				End Using
			Catch ex As Exception

			End Try
			' The timestamp is saved even when the Try block threw, so a failed attempt also waits
			' a full day before retrying.
			sSave("LastReportTeleported", CStr(getUnixTime(DateTime.UtcNow)), "")
		End If

	End Sub

	''' <summary>
	''' Makes two passes over groups 1 to GROUPS-COUNT. The first sets every group label to the wait
	''' or "Delete" text, "-" or "*****", before any work starts. The second runs
	''' processingONDELETEgroupX for each selected group without problems, writing its count and
	''' refreshing the plugin total after each group.
	''' </summary>
	Private Sub preCalculationHelper(ByVal path2plugin As String, ByVal deleteOn As Boolean)
		Dim AllTotal As Integer
		Dim groupCode As Integer

		Dim justPluginName As String
		justPluginName = System.IO.Path.GetFileName(path2plugin)
		Dim uid As String = readINI("GENERAL", "UID", path2plugin, "000")

		AllTotal = CInt(readINI("GENERAL", "GROUPS-COUNT", path2plugin, "0"))

		Dim pluginPanel As Panel
		pluginPanel = pluginPanels.Controls.Item(uid & "_panel")

		Dim groupCounter As System.Windows.Forms.Label
		Dim DeleteNOW As String

		DeleteNOW = getTranslation("132") ' wait
		If deleteOn = True Then
			DeleteNOW = getTranslation("131") ' Delete
		End If


		' Nothing happens when the plugin has no panel or declares zero groups.
		If pluginPanel IsNot Nothing And AllTotal > 0 Then

			' recalculate all the groups to see which is GREEN or YELLOW

			For groupCode = 1 To AllTotal

				' In this first pass a stop request leaves the whole sub; in the second pass it
				' only leaves the loop.
				If globalProcessingInterruptionFlag_STOP_NOW = True Then
					Exit Sub
				End If

				' Creates the group's GROUP-STATS entry in report.txt with "0" only if it is
				' absent, so an existing timestamp is never reset.
				If Len(readINI("GROUP-STATS", "group-" & uid & "-" & groupCode, sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\report.txt", "")) = 0 Then
					' never executed before this group => so run... but if it is set to executed before -- then don't deal with it...
					writeINI("GROUP-STATS", "group-" & uid & "-" & groupCode, "0", sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\report.txt")
				End If

				groupCounter = pluginPanel.Controls.Item(uid & "_counterLabel_" & groupCode & "_" & justPluginName & "_N")

				If Len(isAny_PROBLEMS_ForProcessingOfThisGroup(groupCode, path2plugin)) = 0 Then

					' speciálne pre jeden plugin....
					If isCheckBoxSelected(uid, groupCode, path2plugin) = True Then
						groupCounter.Text = DeleteNOW
					Else
						groupCounter.Text = "-"
						' nemá zmysel..., ked triedu priecinkov by sme nemali odstranit... preto.... nemozes to nezapnut ... a zaroven processovat ako ne-erasing
					End If

				Else

					' - nemoze prejst ..
					groupCounter.Text = "*****"

				End If


			Next


			''
			'' Then delete data....
			''

			Application.DoEvents() '  <-- solve group being non interactive when it should delete a lot of files and etc.

			For groupCode = 1 To AllTotal

				If globalProcessingInterruptionFlag_STOP_NOW = True Then
					Exit For
				End If

				groupCounter = pluginPanel.Controls.Item(uid & "_counterLabel_" & groupCode & "_" & justPluginName & "_N")

				If Len(isAny_PROBLEMS_ForProcessingOfThisGroup(groupCode, path2plugin)) = 0 Then
					If isCheckBoxSelected(uid, groupCode, path2plugin) = True Then

						refreshGIFprocessing(True, uid, path2plugin, pluginPanel, groupCode)
						Dim passCheck As System.Tuple(Of String, String, Long, Long, Long)
						passCheck = processingONDELETEgroupX(deleteOn, Nothing, groupCounter, path2plugin, groupCode)
						refreshGIFprocessing(False, uid, path2plugin, pluginPanel, groupCode)

						groupCounter.Text = giveNiceNumber(passCheck.Item3)


						If IsNumeric(passCheck.Item3) Then
							If passCheck.Item3 > 0 Then

								' The entry is set to the current Unix time only when this run
								' counted more than zero items for the group.
								writeINI("GROUP-STATS", "group-" & uid & "-" & groupCode, getUnixTime(DateTime.UtcNow), sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\report.txt")

							Else
								' Nothing was deleted - so don't count it...
							End If
						Else
							' Nothing has been deleted, because it was disabled...
						End If

					Else
						''Not checked - so - don't count it
					End If


				Else

					' - nemoze prejst ..
					groupCounter.Text = "*****"

				End If

				Application.DoEvents()

				giveTotals4tab(path2plugin, uid)
			Next


		End If

	End Sub


	''' <summary>
	''' Totals a plugin by summing the digits left in each group label. "1,234" counts as 1234,
	''' while "-" and "*****" leave nothing numeric and are skipped. The icon is loaded with True
	''' when the total is above zero. A missing control throws inside the Try and is swallowed,
	''' leaving the labels unchanged.
	''' </summary>
	Private Sub giveTotals4tab(ByVal path2plugin As String, ByVal uid As String)
		Try
			Dim pluginNameTotal As System.Windows.Forms.Label
			Dim justPluginName As String
			Dim pluginPanel As Panel
			Dim totalListedGroups As Int64
			Dim totalGroup As Integer
			justPluginName = System.IO.Path.GetFileName(path2plugin)
			pluginPanel = pluginPanels.Controls.Item(uid & "_panel")
			totalListedGroups = 0
			Dim Label4GroupCounter As System.Windows.Forms.Label


			Dim totalGroups As Integer

			totalGroups = CInt(readINI("GENERAL", "GROUPS-COUNT", path2plugin, "0"))


			If totalGroups > 0 Then

				For totalGroup = 1 To totalGroups

					Label4GroupCounter = pluginPanel.Controls.Item(uid & "_counterLabel_" & totalGroup & "_" & justPluginName & "_N")

					Dim calculateThis As String
					' Keeps only the digits, so any separators or text in the formatted label are
					' dropped before the sum.
					calculateThis = System.Text.RegularExpressions.Regex.Replace(Label4GroupCounter.Text, "[^0-9]", "")
					' - label textbox is not safe -- ake odolne voci tomu ci je zakazane a alebo je nejaka ina kovina ... vzdy zratat len cislo, ak nie je cislo ziadne tak prejst dalej..
					If IsNumeric(calculateThis) Then
						totalListedGroups = totalListedGroups + Int(calculateThis)
					End If
					' if pro version is not enabled by user then he will see "****" and that doesn't count then...
				Next

			End If

			pluginNameTotal = DirectCast(pluginPanel.Controls.Item(uid & "_counterTotalLabel"), System.Windows.Forms.Label)
			pluginNameTotal.Text = giveNiceNumber(totalListedGroups)
 
			' The icon is left alone for the plugin whose processing animation is currently
			' showing.
			If dontUpdateThisPluginIconUID <> uid Then
				Dim pluginIcon As System.Windows.Forms.PictureBox
				pluginIcon = pluginIcons.Controls.Item("img" & uid)

				If totalListedGroups > 0 Then
					pluginIcon.Image = loadAPPicon(path2plugin, pluginIconSize, True)
				Else
					pluginIcon.Image = loadAPPicon(path2plugin, pluginIconSize, False)
				End If

				Application.DoEvents()
			End If


		Catch ex As Exception

		End Try

	End Sub


	''' <summary>
	''' Puts the placeholder text into every plugin total label at the start of a full pass, so
	''' stale totals are not shown while plugins are recalculated.
	''' </summary>
	Private Sub resetGrandTotals()

		Dim totalListedGroups As Int64 = 0

		Dim processControls As New List(Of Control)()
		Try
			' FindControlRecursive compares the exact type, so Label subclasses such as LinkLabel
			' are not collected.
			For Each ctrl As Control In FindControlRecursive(processControls, Me, GetType(Label))
				Dim grandTotals As Label = DirectCast(ctrl, Label)

				If grandTotals.Name.EndsWith("_counterTotalLabel") Then
					grandTotals.Text = getTranslation("128") '  -----
				End If

			Next
		Catch ex As Exception

		End Try


	End Sub


	''' <summary>
	''' Adds up the digits of every "_counterTotalLabel" plus forProgressDataLabel for the
	''' dashboard. It runs at the end of a full pass and on every tick of grandTotalsRefresher, so
	''' the dashboard follows the labels.
	''' </summary>
	Private Sub giveGrandTotals()

		Try
			Dim totalListedGroups As Int64 = 0

			Dim processControls As New List(Of Control)()
			For Each ctrl As Control In FindControlRecursive(processControls, Me, GetType(Label))
				Dim grandTotals As Label = DirectCast(ctrl, Label)
				Dim calculateThis As String

				If grandTotals.Name.EndsWith("_counterTotalLabel") Then

					calculateThis = System.Text.RegularExpressions.Regex.Replace(grandTotals.Text, "[^0-9]", "")
					' - label textbox is not safe -- ake odolne voci tomu ci je zakazane a alebo je nejaka ina kovina ... vzdy zratat len cislo, ak nie je cislo ziadne tak prejst dalej..
					If IsNumeric(calculateThis) Then
						totalListedGroups = totalListedGroups + Int(calculateThis)
					End If
					' if pro version is not enabled by user then he will see "****" and that doesn't count then...
				End If

			Next

			grandTotalsLabelOnDashboard.Text = giveNiceNumber(Int(totalListedGroups + forProgressDataLabel))

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Walks the control tree depth-first, adding each control whose exact type matches, the parent
	''' before its children, into the list passed in. It returns that same list, so a list that is
	''' not empty on entry keeps its earlier entries.
	''' </summary>
	Public Shared Function FindControlRecursive(list As List(Of Control), parent As Control, ctrlType As System.Type) As List(Of Control)
		If parent Is Nothing Then
			Return list
		End If

		If parent.[GetType]() Is ctrlType Then
			list.Add(parent)
		End If

		For Each child As Control In parent.Controls
			FindControlRecursive(list, child, ctrlType)
		Next

		Return list
	End Function


#End Region

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		' The viewer text is cleared before returning to the list panel.
		tracksViewerContent.Text = ""
		panelHide(panelTRACKS_VIEWER, Me)
		panelShow(panelLIST, Me)
	End Sub

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		panelHide(panelLIST, Me)
		' The all-time statistics labels are refreshed before the dashboard is shown.
		refreshSuper_AllTime_GrandStatsLabels()
		panelShow(panelDASHBOARD, Me)
	End Sub

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		panelHide(panelDASHBOARD, Me)
		panelShow(panelLIST, Me)
	End Sub

	Private Sub grandTotalsRefresher_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grandTotalsRefresher.Tick
		giveGrandTotals()

	End Sub


	Private Sub recalcLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles recalcLink.LinkClicked
		' Re-enabling the timer starts a new full pass on its next tick.
		preCalculationStarter.Enabled = True
	End Sub

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
		' Resets the delete panel's labels and sets the progress bar to marquee before showing the
		' panel and starting the deleteNowStarter timer.
		cleanedIcon.Image = Nothing
		cleanedProgram.Text = getTranslation("126")
		cleanedArea.Text = ""
		deletedBytesCounter.Text = ""
		ProgressBar1.Style = ProgressBarStyle.Marquee
		panelHide(panelDASHBOARD, Me)
		panelShow(panelDELETE, Me)
		deleteNowStarter.Enabled = True


	End Sub

End Class
