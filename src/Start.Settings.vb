' Moves the Start form's options page between stored settings and its controls. settingsLoad fills
' checkboxes, trackbars, the cookie list and the plugin detection list from sGet values and files,
' and settingsSave writes them back through sSave; both finish with refreshUnavailableItems. The
' shared ignoredCheckChanges flag stays True while settingsLoad assigns controls, so the
' CheckedChanged handlers that show one-time warnings or block pro-only options stay quiet until
' loading ends. The remaining handlers keep value labels in step with trackbars, start helper
' processes, and install or remove a copied sdelete.exe in the roaming settings folder.
' isSDELETEenabled shows whether that file is present through the state of the buttons.
Imports System.IO

Partial Public Class Start
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ordinary boolean options are stored as "Yes" for on, and any other value, including empty,
    ''' reads as off.
    ''' </summary>
    Private Sub settingsLoad()
        ' Raised before any control is assigned and cleared only after every control holds its
        ' loaded value, so the assignments below do not fire warnings or the pro-option revert.
        ignoredCheckChanges = True
        ' Enables either the install button or the remove button, depending on whether sdelete.exe
        ' is already in the settings folder.
        isSDELETEenabled()
        TextBox1.Text = sGet("RestorePointName", "")
        If sGet("ShowErrorsIfAny", "") = "Yes" Then
            CheckBox4.Checked = True
        Else
            CheckBox4.Checked = False
        End If
        If sGet("DisableTurnOff", "") = "Yes" Then
            CheckBox12.Checked = True
        Else
            CheckBox12.Checked = False
        End If
        If sGet("ShowAppOnStartup", "") = "Yes" Then
            CheckBox13.Checked = True
        Else
            CheckBox13.Checked = False
        End If
        If sGet("AndThenQuit", "") = "Yes" Then
            CheckBox14.Checked = True
        Else
            CheckBox14.Checked = False
        End If
        If sGet("CreateRestorePointBeforeCleanup", "") = "Yes" Then
            CheckBox11.Checked = True
        Else
            CheckBox11.Checked = False
        End If
        If sGet("Admin-Mode-Choice", "") = "Always" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        ' QuoteOfTheDay and ShowStats are stored inverted: an empty or missing value means on, and
        ' settingsSave writes "No" for off.
        If Len(sGet("QuoteOfTheDay", "")) = 0 Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If
        If Len(sGet("ShowStats", "")) = 0 Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If
        ' No setting backs this box. It reflects whether the tray shortcut file exists in the
        ' user's Startup folder, which settingsSave creates or deletes.
        If checkFile(Environment.GetFolderPath(Environment.SpecialFolder.[Startup]) & "\Clean Space Tray Agent.lnk") Then
            CheckBox5.Checked = True
        Else
            CheckBox5.Checked = False
        End If

        If sGet("SecureDeletion-Rename2random", "") = "Yes" Then
            CheckBox6.Checked = True
        Else
            CheckBox6.Checked = False
        End If

        If sGet("SecureDeletion-EmptyFileContentAfterOverwrite", "") = "Yes" Then
            CheckBox7.Checked = True
        Else
            CheckBox7.Checked = False
        End If

        If sGet("SecureDeletion-SetOldDate", "") = "Yes" Then
            CheckBox8.Checked = True
        Else
            CheckBox8.Checked = False
        End If

        If sGet("SecureDeletion-WriteRandom2randomPlaces", "") = "Yes" Then
            CheckBox9.Checked = True
        Else
            CheckBox9.Checked = False
        End If

        If sGet("SecureDeletion-OverwriteAll", "") = "Yes" Then
            CheckBox10.Checked = True
        Else
            CheckBox10.Checked = False
        End If

        ' An empty or non-numeric level is replaced by the default and saved before reading, so
        ' CInt never sees bad text. For example, a stored "abc" becomes "1" and TrackBar1 shows 1.
        ' A numeric value outside the trackbar's Minimum to Maximum range still makes the Value
        ' assignment throw.
        If sGet("WriteRandomCharactersToRandomPlaces-Level", "") = "" Or Not IsNumeric(sGet("WriteRandomCharactersToRandomPlaces-Level", "")) Then
            sSave("WriteRandomCharactersToRandomPlaces-Level", "1", "")
        End If

        TrackBar1.Value = CInt(sGet("WriteRandomCharactersToRandomPlaces-Level", ""))

        If sGet("OverwriteContent-Level", "") = "" Or Not IsNumeric(sGet("OverwriteContent-Level", "")) Then
            sSave("OverwriteContent-Level", "1", "")
        End If

        TrackBar2.Value = CInt(sGet("OverwriteContent-Level", ""))

        ' This delay defaults to 0, while the other three levels default to 1.
        If sGet("Mins2pass-SinceClosedApp", "") = "" Or Not IsNumeric(sGet("Mins2pass-SinceClosedApp", "")) Then
            sSave("Mins2pass-SinceClosedApp", "0", "")
        End If

        TrackBar3.Value = CInt(sGet("Mins2pass-SinceClosedApp", ""))

        If sGet("SDelete-Level", "") = "" Or Not IsNumeric(sGet("SDelete-Level", "")) Then
            sSave("SDelete-Level", "1", "")
        End If

        TrackBar4.Value = CInt(sGet("SDelete-Level", ""))


        ' The labels are set once here, and after that the Scroll handlers keep them in step. For
        ' example, TrackBar2 at 3 shows "3 times".
        Label19.Text = TrackBar1.Value & "%"
        Label21.Text = TrackBar2.Value & " times"
        Label23.Text = TrackBar3.Value & " min."
        Label30.Text = TrackBar4.Value & " times"
        ComboBox1.Text = sGet("OverwriteContent-Algorithm", "")
        ' An empty stored algorithm is shown as "-". This is the same marker settingsSave writes
        ' when full overwrite is off.
        If ComboBox1.Text = "" Then
            ComboBox1.Text = "-"
        End If

        Try
            ' The box is cleared first, so a read failure swallowed below leaves it empty or
            ' holding only the lines read so far.
            cookieManager.Text = ""
            If checkFile(getProgramSettingsDirectoryIn_AppDataRoaming() & "\cookie-keeper.txt") Then

                Dim oReader As StreamReader = File.OpenText(getProgramSettingsDirectoryIn_AppDataRoaming() & "\cookie-keeper.txt")
                Dim line As String = Nothing
                Do While oReader.Peek() <> -1
                    line = oReader.ReadLine()
                    ' Lines of five characters or fewer are dropped, which is the same threshold
                    ' settingsSave applies when writing.
                    If Len(line) > 5 Then cookieManager.Text = cookieManager.Text & line & vbCrLf
                Loop
                oReader.Close()
            End If
        Catch generatedExceptionName As Exception

        End Try

        'detectedList
        detectedListBox.Items.Clear()
        ' The helper list holds each plugin's UID at the same index as its title in
        ' detectedListBox, and settingsSave relies on that pairing.
        detectedListBoxHELPER.Items.Clear()
        Dim ListOfDetectedWhiteListedItems2 As String = sGet("DoNOTdetect", "")
        ' Only files ending in .ini count as plugins; other files in pluginsFolder are skipped.
        Dim pluginfilePaths As String() = Directory.GetFiles(pluginsFolder)
        For Each PLUGINtoRead As String In pluginfilePaths
            If PLUGINtoRead.EndsWith(".ini") Then
                Dim uidDELETE As String = readINI("GENERAL", "UID", PLUGINtoRead, "")
                Dim titleDELETE As String = readINI("GENERAL", "TITLE", PLUGINtoRead, "")
                If readINI("GENERAL", "UNIVERSAL", PLUGINtoRead, "") = "Y" Then
                    titleDELETE = titleDELETE & " *Universal"
                End If
                ' DoNOTdetect is a run of UIDs, each wrapped in dashes. A plugin whose "-UID-"
                ' occurs in it is listed unchecked. For example, with "-7--12-", UID 12 is
                ' unchecked and UID 5 is checked.
                If ListOfDetectedWhiteListedItems2.IndexOf("-" & uidDELETE & "-") > -1 Then
                    detectedListBox.Items.Add(titleDELETE, False)
                Else
                    detectedListBox.Items.Add(titleDELETE, True)
                End If
                detectedListBoxHELPER.Items.Add(uidDELETE)
            End If
        Next

        ' From here on, handlers react to changes again, and refreshUnavailableItems sees the
        ' loaded values.
        ignoredCheckChanges = False
        refreshUnavailableItems()
    End Sub

    ''' <summary>
    ''' Mirrors settingsLoad's formats: "Yes" or empty for ordinary flags, empty or "No" for the two
    ''' inverted ones, and trackbar values as decimal text.
    ''' </summary>
    Private Sub settingsSave()
        ' Collects the UIDs of unchecked plugins, each wrapped in dashes. For example, two
        ' unchecked plugins with UIDs 7 and 12 give "-7--12-".
        Dim ListOfDetectedWhiteListedItems As String = ""
        For j As Integer = 0 To detectedListBox.Items.Count - 1
            If Not detectedListBox.GetItemChecked(j) Then
                'The object i-th item is not selected
                ' An unchecked title is mapped back to its UID by position in the helper list.
                ListOfDetectedWhiteListedItems = ListOfDetectedWhiteListedItems & "-" & detectedListBoxHELPER.Items(j).ToString & "-"
            End If
        Next
        sSave("DoNOTdetect", ListOfDetectedWhiteListedItems, "")

        'restorePoint
        sSave("RestorePointName", TextBox1.Text, "")


        If CheckBox4.Checked Then
            sSave("ShowErrorsIfAny", "Yes", "")
        Else
            sSave("ShowErrorsIfAny", "", "")
        End If
        If CheckBox12.Checked Then
            sSave("DisableTurnOff", "Yes", "")
        Else
            sSave("DisableTurnOff", "", "")
        End If
        If CheckBox13.Checked Then
            sSave("ShowAppOnStartup", "Yes", "")
        Else
            sSave("ShowAppOnStartup", "", "")
        End If
        If CheckBox14.Checked Then
            sSave("AndThenQuit", "Yes", "")
        Else
            sSave("AndThenQuit", "", "")
        End If
        If CheckBox11.Checked Then
            sSave("CreateRestorePointBeforeCleanup", "Yes", "")
        Else
            sSave("CreateRestorePointBeforeCleanup", "", "")
        End If
        If CheckBox1.Checked Then
            sSave("Admin-Mode-Choice", "Always", "")
        Else
            sSave("Admin-Mode-Choice", "", "")
        End If
        If CheckBox2.Checked Then
            sSave("QuoteOfTheDay", "", "")
        Else
            sSave("QuoteOfTheDay", "No", "")
        End If
        If CheckBox3.Checked Then
            sSave("ShowStats", "", "")
        Else
            sSave("ShowStats", "No", "")
        End If
        If CheckBox5.Checked Then
            ' A checked box recreates the Startup shortcut on every save, pointing at the
            ' executable in the startup path with the "tray" argument. An unchecked box deletes
            ' the shortcut if it is present.
            createAppShortcut(Environment.GetFolderPath(Environment.SpecialFolder.[Startup]) & "\Clean Space Tray Agent.lnk", Application.StartupPath, "cleanspace.exe", "tray")
        Else
            If checkFile(Environment.GetFolderPath(Environment.SpecialFolder.[Startup]) & "\Clean Space Tray Agent.lnk") Then Kill(Environment.GetFolderPath(Environment.SpecialFolder.[Startup]) & "\Clean Space Tray Agent.lnk")
        End If
        'sdelete Options
        If CheckBox6.Checked Then
            sSave("SecureDeletion-Rename2random", "Yes", "")
        Else
            sSave("SecureDeletion-Rename2random", "", "")
        End If

        If CheckBox7.Checked Then
            sSave("SecureDeletion-EmptyFileContentAfterOverwrite", "Yes", "")
        Else
            sSave("SecureDeletion-EmptyFileContentAfterOverwrite", "", "")
        End If

        If CheckBox8.Checked Then
            sSave("SecureDeletion-SetOldDate", "Yes", "")
        Else
            sSave("SecureDeletion-SetOldDate", "", "")
        End If

        If CheckBox9.Checked Then
            sSave("SecureDeletion-WriteRandom2randomPlaces", "Yes", "")
        Else
            sSave("SecureDeletion-WriteRandom2randomPlaces", "", "")
        End If

        If CheckBox10.Checked Then
            sSave("SecureDeletion-OverwriteAll", "Yes", "")
        Else
            sSave("SecureDeletion-OverwriteAll", "", "")

        End If

        ' Trackbar values are written even when their options are off, so they survive toggling
        ' those options.
        sSave("WriteRandomCharactersToRandomPlaces-Level", CStr(TrackBar1.Value), "")
        sSave("OverwriteContent-Level", CStr(TrackBar2.Value), "")

        sSave("Mins2pass-SinceClosedApp", CStr(TrackBar3.Value), "")

        sSave("SDelete-Level", CStr(TrackBar4.Value), "")


        ' The algorithm is kept only while full overwrite is checked. Otherwise both the setting
        ' and the box revert to "-".
        If CheckBox10.Checked Then
            sSave("OverwriteContent-Algorithm", ComboBox1.Text, "")
        Else
            sSave("OverwriteContent-Algorithm", "-", "")
            ComboBox1.Text = "-"
        End If

        'save cookiemanager
        Try
            Dim strs As String() = New String(-1) {}
            ' Splitting on carriage return alone leaves a leading line feed on every piece but the
            ' first, and that character counts toward the length test. The blank lines this
            ' produces in the file are dropped by the length test on the next load.
            strs = cookieManager.Text.Split(CChar(vbCr))
            ' False replaces the file's previous content rather than appending to it.
            Dim oWrite As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(getProgramSettingsDirectoryIn_AppDataRoaming() & "\cookie-keeper.txt", False)
            For Each Line As String In strs
                If Len(Line) > 5 Then oWrite.WriteLine(Line)
            Next
            oWrite.Close()
        Catch generatedExceptionName As Exception

        End Try
        refreshUnavailableItems()
    End Sub

    Private Sub LinkLabelUpdate_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelUpdate.LinkClicked
        ' Starts a new instance with "protocol10". End then stops this process at once, without
        ' FormClosing handlers and without calling settingsSave.
        Process.Start(Application.ExecutablePath(), "protocol10")
        End
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        refreshUnavailableItems()
        ' The warning shows once per application version, because the version is stored after
        ' display. Nothing shows while settingsLoad holds the flag.
        If sGet("CheckBox9Warning", "") <> getApplicationVersion(True) And ignoredCheckChanges = False Then
            MsgBox(getTranslation("180"), MsgBoxStyle.Exclamation, softwareTitle)
            sSave("CheckBox9Warning", getApplicationVersion(True), "")
        End If
    End Sub

    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        ' Runs before the refresh, so a forced revert without activation has already happened. The
        ' nested event from that revert skips the warning because the flag is set at that moment.
        ' This outer call reaches the warning check after the flag has been cleared.
        proOptionChecked(CheckBox10)
        refreshUnavailableItems()

        If sGet("CheckBox10Warning", "") <> getApplicationVersion(True) And ignoredCheckChanges = False Then
            MsgBox(getTranslation("180"), MsgBoxStyle.Exclamation, softwareTitle)
            sSave("CheckBox10Warning", getApplicationVersion(True), "")
        End If
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Label19.Text = TrackBar1.Value & "%"
    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        Label21.Text = TrackBar2.Value & " times"
    End Sub

    Private Sub TrackBar3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        Label23.Text = TrackBar3.Value & " min."
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        proOptionChecked(CheckBox6)

    End Sub


#Region "checkboxes upper"
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        proOptionChecked(CheckBox3)
    End Sub

    ''' <summary>
    ''' Runs when a pro-only box changes. Without activation, the box is forced back to its free
    ''' state (unchecked; CheckBox3, stored inverted, checked) and the executable is started with
    ''' "protocol8". The flag is raised around the change because
    ''' unchecking fires CheckedChanged again, which re-enters this method and would otherwise start
    ''' a second process.
    ''' </summary>
    Private Sub proOptionChecked(ByVal proCheckbox As CheckBox)
        ' With activation, no change is blocked and the box keeps whatever state it was given.
        If softwareActivated Then
        Else
            If ignoredCheckChanges Then Exit Sub
            ' A change back to the free state needs no activation.
            If proCheckbox.Checked = (proCheckbox Is CheckBox3) Then Exit Sub
            ignoredCheckChanges = True
            proCheckbox.Checked = (proCheckbox Is CheckBox3)
            ignoredCheckChanges = False
            Process.Start(Application.ExecutablePath(), "protocol8")

        End If

    End Sub
#End Region

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' Only replaces the editable text with defaultCookies; nothing is persisted until
        ' settingsSave runs.
        cookieManager.Text = defaultCookies
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens the tool's download page through the shell, which hands the address to the default
        ' browser.
        Process.Start("https://docs.microsoft.com/en-us/sysinternals/downloads/sdelete")
    End Sub

    ''' <summary>
    ''' Both the button states and the return value come from the same test of whether the file
    ''' exists.
    ''' </summary>
    Private Function isSDELETEenabled() As Boolean
        If checkFile(getProgramSettingsDirectoryIn_AppDataRoaming() & "\sdelete.exe") Then
            Button13.Enabled = False
            Button14.Enabled = True
            LinkLabel3.Visible = True
            Return True
        Else
            Button13.Enabled = True
            Button14.Enabled = False
            LinkLabel3.Visible = False
            Return False
        End If
    End Function

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim filePath As String = ""
        ' The filter name follows the process bitness, but the copy is always stored as
        ' sdelete.exe, the only name isSDELETEenabled checks.
        If Environment.Is64BitProcess Then
            sdeleteDialog.Filter = "SDelete Executable|sdelete64.exe"
        Else
            sdeleteDialog.Filter = "SDelete Executable|sdelete.exe"
        End If
        sdeleteDialog.Multiselect = False
        sdeleteDialog.FileName = ""
        If sdeleteDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            filePath = sdeleteDialog.FileName
        End If
        If Len(filePath) = 0 Then Exit Sub
        If Not checkFile(filePath) Then Exit Sub
        Try
            ' File.Copy without the overwrite flag throws if sdelete.exe already exists. In that
            ' case the message is shown and nothing runs. Button13 is disabled while the file
            ' exists.
            File.Copy(filePath, getProgramSettingsDirectoryIn_AppDataRoaming() & "\sdelete.exe")
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Runs the copied program once in a normal window and blocks this form until it exits,
        ' then confirms and refreshes the buttons.
        Dim p As Process = New Process()
        p.StartInfo.FileName = getProgramSettingsDirectoryIn_AppDataRoaming() & "\sdelete.exe"
        p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        p.Start()
        p.WaitForExit()
        p.Close()
        MsgBox(getTranslation("212"), MsgBoxStyle.Information, softwareTitle)
        Call isSDELETEenabled()
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' If the file is already absent, no deletion is tried and the success message still shows.
        If isSDELETEenabled() = True Then
            killFileIfExists(getProgramSettingsDirectoryIn_AppDataRoaming() & "\sdelete.exe")
            ' Presence is checked again after the delete call, and a file still present stops the
            ' method before the success message.
            If checkFile(getProgramSettingsDirectoryIn_AppDataRoaming() & "\sdelete.exe") = True Then
                MsgBox("Error deleting, please exit Clean Space.", MsgBoxStyle.Exclamation, softwareTitle)
                Exit Sub
            End If
        End If
        MsgBox(getTranslation("213"), MsgBoxStyle.Information, softwareTitle)
        Call isSDELETEenabled()
    End Sub

    Private Sub TrackBar4_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll
        Label30.Text = TrackBar4.Value & " times"
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Starts the Windows System Restore program with no arguments.
        Process.Start("rstrui.exe", "")
    End Sub

    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged

    End Sub
End Class
