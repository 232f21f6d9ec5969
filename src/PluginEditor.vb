' Edits the plugin INI file picked in programsList, whose path is taken from fileListBox at the
' same index. Handlers read and write keys in the DETECTION-RULES, GENERAL, GROUP-n and
' CLOSE-BEFORE-CLEANUP sections through sysCore.readINI and writeINI, and move between panels with
' panelHide and panelShow. Groups are numbered 1 to GROUPS-COUNT, and detection rules are numbered
' from 1, each matching its list index plus one. Multi-line text boxes hold numbered ONSELECT-n,
' ONDELETE-n and RULE-n keys. On save, keys 1 to 30 are blanked and then rewritten one key per
' line. Test buttons save first, then run the detection, group processing or close-before-cleanup
' routines and show what they return.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports CleanSpace.SQLiteHelper
Imports CleanSpace.Detection

Partial Public Class PluginEditor
    Inherits System.Windows.Forms.Form

    '/// SECTION: DETECTION RULES ///
    Private Sub detectionRulesBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles detectionRulesBox.SelectedIndexChanged
        ' The plugin path is the fileListBox entry at programsList's selected index, so both lists
        ' must stay index-aligned; every handler below relies on this.
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        ' Rule keys are 1-based, so list index 0 reads the RULE-1-PARAMETER-... keys.
        Dim s As Integer = (detectionRulesBox.SelectedIndex + 1)
        TextBox1.Text = sysCore.readINI("DETECTION-RULES", "RULE-" & s & "-PARAMETER-INFO", file, "")
        TextBox4.Text = sysCore.readINI("DETECTION-RULES", "RULE-" & s & "-PARAMETER-EXE", file, "")
        TextBox6.Text = sysCore.readINI("DETECTION-RULES", "RULE-" & s & "-PARAMETER-P1", file, "")
        TextBox7.Text = sysCore.readINI("DETECTION-RULES", "RULE-" & s & "-PARAMETER-P2", file, "")

        TextBox21.Text = sysCore.readINI("DETECTION-RULES", "RULE-" & s & "-PARAMETER-EXE-TRAYMONITORING", file, "")

        Dim ruleI As String = sysCore.readINI("DETECTION-RULES", "RULE-" & s & "-PARAMETER-COMMAND", file, "")
        Dim i As Integer = 0
        ' The stored command is matched by prefix, and the loop has no early exit, so the last
        ' matching item is selected; an empty stored value matches every item and so selects the
        ' last one.
        For i = 0 To detectionCommandChooser.Items.Count - 1
            If detectionCommandChooser.Items(i).ToString.StartsWith(ruleI) Then
                detectionCommandChooser.SelectedIndex = i
            End If
        Next
        ' ruleN holds the rule number that Button12 uses to build the keys it writes.
        ruleN.Text = s
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        sysCore.writeINI("DETECTION-RULES", "RULE-" & ruleN.Text & "-PARAMETER-INFO", TextBox1.Text, file)
        sysCore.writeINI("DETECTION-RULES", "RULE-" & ruleN.Text & "-PARAMETER-EXE", TextBox4.Text, file)
        sysCore.writeINI("DETECTION-RULES", "RULE-" & ruleN.Text & "-PARAMETER-P1", TextBox6.Text, file)
        sysCore.writeINI("DETECTION-RULES", "RULE-" & ruleN.Text & "-PARAMETER-P2", TextBox7.Text, file)
        ' Only the first five characters of the chosen command are stored, which is the prefix the
        ' load handler matches with StartsWith; Substring throws if the text is shorter than five
        ' characters.
        sysCore.writeINI("DETECTION-RULES", "RULE-" & ruleN.Text & "-PARAMETER-COMMAND", detectionCommandChooser.Text.Substring(0, 5), file)

        sysCore.writeINI("DETECTION-RULES", "RULE-" & ruleN.Text & "-PARAMETER-EXE-TRAYMONITORING", TextBox21.Text, file)

        ' Reloading the rule list drops the selection, so it is restored from ruleN; setting
        ' SelectedIndex fires the SelectedIndexChanged handler, which re-reads the just-written
        ' values. For example, ruleN "3" gives index 2.
        loadDetectionRules()
        detectionRulesBox.SelectedIndex = Int(ruleN.Text - 1)
        detectionRulesBox.Focus()

        'check if program exist
        checkIfProgramInstalled()
    End Sub

    Private Sub checkIfProgramInstalled()
        ' Uninstall records are collected first, then isSoftwareInstalled returns a tuple of found
        ' flag, path and version for the selected plugin.
        collectUninstallRecords()

        Dim file As String = fileListBox.Items(programsList.SelectedIndex)

        With isSoftwareInstalled(file)
            ' A False flag shows a warning with whatever path and version came back; otherwise the
            ' flag is printed as text, such as "True", in the information message.
            If (.Item1 = False) Then
                MsgBox("Can't find the program." & vbCrLf & vbCrLf & "Returned path: " & vbCrLf & .Item2 & vbCrLf & vbCrLf & "Returned version: " & vbCrLf & .Item3, vbExclamation + vbOKOnly, JupiterSettings.softwareTitle)
            Else
                MsgBox(.Item1 & ", the software is installed!" & vbCrLf & vbCrLf & "Where software installed? " & vbCrLf & .Item2 & vbCrLf & vbCrLf & "Which version was detected? " & vbCrLf & .Item3, vbInformation + vbOKOnly, JupiterSettings.softwareTitle)
            End If
        End With
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        'Check if program is installed
        Button18.Enabled = False
        Application.DoEvents()

        checkIfProgramInstalled()

        Button18.Enabled = True
    End Sub

    '/// SECTION: GROUPS ///
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        sysCore.panelHide(panelFileList, Me)
        loadGroups2box()
        ' Selecting the first entry fires groupsBox_SelectedIndexChanged, which loads GROUP-1 into
        ' the editors.
        If groupsBox.Items.Count > 0 Then groupsBox.SelectedIndex = 0
        sysCore.panelShow(panelCleaningOptions, Me)
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        sysCore.panelHide(panelCleaningOptions, Me)
        sysCore.panelShow(panelFileList, Me)
    End Sub

    Private Sub loadGroups2box()
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        ' GROUPS-COUNT defaults to "0", and the string is converted implicitly to Integer, so a
        ' non-numeric value throws here.
        Dim i As Integer = sysCore.readINI("GENERAL", "GROUPS-COUNT", file, "0")

        'load groups to the listbox
        Dim groupIni As String
        groupsBox.Items.Clear()
        If i = 0 Then Exit Sub
        For s = 1 To i
            groupIni = sysCore.readINI("GROUP-" & s, "TITLE", file, "")
            ' Flags are appended to the shown title as markers. SELECTED-BY-DEFAULT marks on any
            ' non-empty value, which saveGroup writes ("NO") only when CheckBox1 is unchecked.
            If sysCore.readINI("GROUP-" & s, "SELECTED-BY-DEFAULT", file, "").Length > 0 Then
                groupIni += " *NSbDef"
            End If
            If sysCore.readINI("GROUP-" & s, "ADMIN-ONLY", file, "") = "YES" Then
                groupIni += " *AdmOnl"
            End If
            If sysCore.readINI("GROUP-" & s, "PRO-ONLY", file, "") = "YES" Then
                groupIni += " *ProOnl"
            End If
            'if there is no description yet, then create default based on number
            If Len(groupIni) = 0 Then groupIni = s
            ' The entry's list position equals its group number minus one, which every group
            ' handler uses to map back to GROUP-n.
            groupsBox.Items.Add(groupIni)
        Next
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        sysCore.panelHide(panelCleaningOptions, Me)
        TextBox16.Text = ""
        ' The add-group panel starts with an empty name and suggests titles collected from all
        ' plugins.
        loadAvailableGroupDescriptions()

        sysCore.panelShow(panelAddDescription, Me)
    End Sub

    Private Sub groupsBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles groupsBox.SelectedIndexChanged
        ' The group number is the list index plus one.
        Dim s As Integer = (groupsBox.SelectedIndex + 1)
        loadGroup(s)
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        saveSelectedGroup()
    End Sub

    Private Sub saveSelectedGroup()
        'save group
        Dim s As Integer = (groupsBox.SelectedIndex + 1)
        ' The group is saved first, then the list is reloaded so that changes to the title and
        ' markers appear.
        saveGroup(s)

        'reload groups
        loadGroups2box()
        'select previous group
        Try
            ' Reselecting fires loadGroup, so the editors show what was read back from the file;
            ' the Try ignores an index that no longer fits the reloaded list.
            groupsBox.SelectedIndex = s - 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub loadGroup(ByVal g As Integer)
        ' Both command boxes are cleared because the loop below only appends.
        TextBox9.Text = ""
        TextBox10.Text = ""

        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        TextBox8.Text = sysCore.readINI("GROUP-" & g, "TITLE", file, "")
        checkList.Text = sysCore.readINI("GROUP-" & g, "CHECKLIST", file, "")

        'load ONSELECT & ONDELETE
        Dim cmd1 As String
        Dim cmd2 As String
        ' The checkbox is inverted: an empty SELECTED-BY-DEFAULT means checked. This matches
        ' saveGroup, which writes "" when checked and "NO" when unchecked.
        If sysCore.readINI("GROUP-" & g, "SELECTED-BY-DEFAULT", file, "") = "" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        ' Any non-empty ADMIN-ONLY or PRO-ONLY value checks the box, while saveGroup writes either
        ' "YES" or "".
        If sysCore.readINI("GROUP-" & g, "ADMIN-ONLY", file, "") = "" Then
            CheckBox5.Checked = False
        Else
            CheckBox5.Checked = True
        End If

        If sysCore.readINI("GROUP-" & g, "PRO-ONLY", file, "") = "" Then
            CheckBox9.Checked = False
        Else
            CheckBox9.Checked = True
        End If

        ' Only keys 1 to 30 are read and blank ones are skipped, so gaps close up. Each command
        ' ends with vbCrLf, which leaves a trailing empty line in each box.
        For i = 1 To 30
            cmd1 = sysCore.readINI("GROUP-" & g, "ONSELECT-" & i, file, "")
            cmd2 = sysCore.readINI("GROUP-" & g, "ONDELETE-" & i, file, "")
            If Len(cmd1) > 0 Then TextBox9.Text += cmd1 & vbCrLf
            If Len(cmd2) > 0 Then TextBox10.Text += cmd2 & vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' Writes the title, checklist and flags, then replaces the numbered command keys with the text
    ''' box lines.
    ''' </summary>
    Private Sub saveGroup(ByVal g As Integer)
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        sysCore.writeINI("GROUP-" & g, "TITLE", TextBox8.Text, file)
        sysCore.writeINI("GROUP-" & g, "CHECKLIST", checkList.Text, file)

        'remove previous selected-by-default
        If Not CheckBox1.Checked Then
            sysCore.writeINI("GROUP-" & g, "SELECTED-BY-DEFAULT", "NO", file)
        Else
            sysCore.writeINI("GROUP-" & g, "SELECTED-BY-DEFAULT", "", file)
        End If

        If Not CheckBox5.Checked Then
            sysCore.writeINI("GROUP-" & g, "ADMIN-ONLY", "", file)
        Else
            sysCore.writeINI("GROUP-" & g, "ADMIN-ONLY", "YES", file)
        End If

        If Not CheckBox9.Checked Then
            sysCore.writeINI("GROUP-" & g, "PRO-ONLY", "", file)
        Else
            sysCore.writeINI("GROUP-" & g, "PRO-ONLY", "YES", file)
        End If

        'remove ONSELECT and ONDELETE commands
        Dim cmd1 As String
        Dim cmd2 As String
        ' Existing keys 1 to 30 are blanked first, so commands removed from the box don't stay in
        ' the file; keys above 30 are not touched.
        For i = 1 To 30
            cmd1 = sysCore.readINI("GROUP-" & g, "ONSELECT-" & i, file, "")
            cmd2 = sysCore.readINI("GROUP-" & g, "ONDELETE-" & i, file, "")
            If Len(cmd1) > 0 Then sysCore.writeINI("GROUP-" & g, "ONSELECT-" & i, "", file)
            If Len(cmd2) > 0 Then sysCore.writeINI("GROUP-" & g, "ONDELETE-" & i, "", file)
        Next

        'save ONSELECT and ONDELETE
        Dim c As Integer = 0
        ' Each line becomes ONSELECT-1, ONSELECT-2 and so on, empty lines included, such as the
        ' trailing one left by loadGroup. There is no limit of 30 here, but loadGroup reads only
        ' up to 30.
        For Each line As String In TextBox9.Lines
            cmd1 = line
            c += 1
            sysCore.writeINI("GROUP-" & g, "ONSELECT-" & c, cmd1, file)
        Next

        ' The counter is reset so that ONDELETE numbering also starts at 1.
        c = 0
        For Each line As String In TextBox10.Lines
            cmd2 = line
            c += 1
            sysCore.writeINI("GROUP-" & g, "ONDELETE-" & c, cmd2, file)
        Next
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Saving first makes the test run on the commands as shown on screen rather than on older
        ' file contents.
        saveSelectedGroup()
        Dim s As Integer = (groupsBox.SelectedIndex + 1)
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)

        MsgBox("Group selection result: " & vbCrLf & vbCrLf & processingONSELECTgroup(file, s), vbInformation + vbOKOnly, JupiterSettings.softwareTitle)
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Button22.Enabled = False
        Application.DoEvents()

        saveSelectedGroup()
        Dim s As Integer = (groupsBox.SelectedIndex + 1)
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)

        ' The result tuple holds the success log, the failure log, and calculated, deleted and
        ' failed byte counts, which giveNiceNumber formats for display.
        With processingONDELETEgroupX(delON.Checked, Nothing, Nothing, file, s)
            Button22.Enabled = True
            Application.DoEvents()

            logOK.Text = .Item1
            logFAIL.Text = .Item2
            Label15.Text = "Bytes calculated: " & giveNiceNumber(.Item3) & vbCrLf & "Bytes deleted: " & giveNiceNumber(.Item4) & vbCrLf & "Bytes error: " & giveNiceNumber(.Item5)

            sysCore.panelHide(panelCleaningOptions, Me)
            sysCore.panelShow(panelResults, Me)
        End With
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        sysCore.panelHide(panelCleaningOptions, Me)
        sysCore.panelShow(panelCommands, Me)
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        sysCore.panelHide(panelResults, Me)
        sysCore.panelShow(panelCleaningOptions, Me)
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        sysCore.panelHide(panelCommands, Me)
        sysCore.panelShow(panelCleaningOptions, Me)
    End Sub


    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        'open panel for adding ONSELECT commands
        TextBox17.Text = ""
        ' Both command-type radios are cleared, so Button38 adds nothing until one is picked
        ' again.
        radioONSELECT1.Checked = False
        radioONSELECT2.Checked = False

        sysCore.panelHide(panelCleaningOptions, Me)

        sysCore.panelShow(panelAddONSELECT, Me)
    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        'open panel for adding ONDELETE commands
        showParameters("", "", "", "", "", "", "", "", "", "")

        TextBox18.Text = ""
        radioDELETE1.Checked = False
        radioDELETE2.Checked = False
        radioDELETE3.Checked = False
        radioDELETE4.Checked = False
        radioDELETE5.Checked = False
        radioDELETE6.Checked = False
        radioDELETE7.Checked = False

        sysCore.panelHide(panelCleaningOptions, Me)

        sysCore.panelShow(panelAddONDELETE, Me)
    End Sub


    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        ' When only one group is listed, the delete is refused, so a plugin keeps at least one
        ' group.
        If groupsBox.Items.Count = 1 Then Exit Sub

        Dim pluginFile As String = fileListBox.Items(programsList.SelectedIndex)
        Dim g As Integer = (groupsBox.SelectedIndex + 1)

        If (MsgBox("We're going to delete group: " & g & vbCrLf & "Are you sureeeeeeeeeeee?", vbCritical + vbYesNo, JupiterSettings.softwareTitle) = vbYes) Then
            'remove whole group from INI file
            Try
                ' Passing Nothing as the key to WritePrivateProfileString removes the whole
                ' [GROUP-g] section.
                WritePrivateProfileString("GROUP-" & g, Nothing, Nothing, pluginFile)
                FlushPrivateProfileString(0, 0, 0, pluginFile)
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical, Nothing)
            End Try


            'based on number of groups, decrement GROUPS-COUNT
            Dim newValue As Integer
            ' i is the old count, defaulting to "1", and the new count written is i minus one.
            Dim i As Integer = sysCore.readINI("GENERAL", "GROUPS-COUNT", pluginFile, "1")
            newValue = Int(i - 1)
            sysCore.writeINI("GENERAL", "GROUPS-COUNT", newValue.ToString, pluginFile)

            'move the last group into the place of the deleted one
            Dim fS As String = File.ReadAllText(pluginFile)
            ' The last group's section header is renamed to the deleted number so groups stay
            ' numbered 1 to count. For example, with four groups and group 2 deleted, [GROUP-4]
            ' becomes [GROUP-2] and the count becomes 3. Deleting the last group makes this
            ' replace do nothing.
            fS = Replace(fS, "[GROUP-" & i & "]", "[GROUP-" & g & "]")
            File.WriteAllText(pluginFile, fS)

            'reload groups
            loadGroups2box()
            'select previous group
            Try
                ' The same list position is reselected, and it now holds the moved group.
                groupsBox.SelectedIndex = g - 1
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        'open the plugin in the default text editor
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        ' Process.Start with a file path opens it through the shell's file association.
        Process.Start(file)
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        'refresh the list of groups
        Dim s As Integer = (groupsBox.SelectedIndex + 1)
        ' Re-reading the file picks up edits made outside the form, such as in the text editor
        ' opened above.
        loadGroups2box()
        'select previous group
        Try
            groupsBox.SelectedIndex = s - 1
        Catch ex As Exception
        End Try
    End Sub


    '/// SECTION: CLOSE BEFORE CLEANUP ///
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        sysCore.panelHide(panelCloseBeforeCleanup, Me)
        sysCore.panelShow(panelFileList, Me)
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' The rules are loaded before the panel is shown, so it opens with the current values.
        loadList4CloseBeforeCleanup()

        sysCore.panelHide(panelFileList, Me)
        sysCore.panelShow(panelCloseBeforeCleanup, Me)
    End Sub

    Private Sub loadList4CloseBeforeCleanup()
        TextBox11.Text = ""
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        Dim i As Integer
        Dim value As String
        ' Reads RULE-1 to RULE-30, skipping blanks, one rule per text box line.
        For i = 1 To 30
            value = sysCore.readINI("CLOSE-BEFORE-CLEANUP", "RULE-" & i, file, "")
            If Len(value) > 0 Then TextBox11.Text += value & vbCrLf
        Next
    End Sub

    Private Sub saveList4CloseBeforeCleanup()
        'remove all ini lines withing CLOSE-BEFORE-CLEANUP section (whole section)
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        Dim v As String
        Dim i As Integer
        ' Uses the same blank-then-rewrite scheme as the group commands, so rules removed from the
        ' box disappear from the file.
        For i = 1 To 30
            v = sysCore.readINI("CLOSE-BEFORE-CLEANUP", "RULE-" & i, file, "")
            If Len(v) > 0 Then sysCore.writeINI("CLOSE-BEFORE-CLEANUP", "RULE-" & i, "", file)
        Next

        'save new commands
        Dim c As Integer = 0
        ' Each line, including an empty trailing one, becomes RULE-c counting from 1.
        For Each line As String In TextBox11.Lines
            v = line
            c += 1
            sysCore.writeINI("CLOSE-BEFORE-CLEANUP", "RULE-" & c, v, file)
        Next
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        'save list of processes that needs to be closed
        saveList4CloseBeforeCleanup()

        'rule range = 1-30
        'close specified apps
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        Button28.Enabled = False
        Application.DoEvents()

        ' The list is saved before running so the check uses the on-screen rules; the four
        ' checkbox states are passed as they are, and the Boolean result is shown.
        Dim r As Boolean = runRulesBeforeCalcAndCleanup_returnsMayItBeProcessed(file, CheckBox6.Checked, CheckBox2.Checked, CheckBox3.Checked, CheckBox4.Checked)
        Button28.Enabled = True

        MsgBox("Plugin may be processed: " & r, vbInformation + vbOKOnly, JupiterSettings.softwareTitle)
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        TextBox12.Text = ""

        ' Lists the upper-cased main module name of each running process; processes whose
        ' MainModule can't be read throw and are skipped.
        For Each proc As Process In Process.GetProcesses
            Try
                TextBox12.Text += proc.MainModule.ModuleName.ToUpper + vbCrLf
            Catch ex As Exception
            End Try
        Next
    End Sub


    '/// SECTION: NEW GROUP ///
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        ' An empty title adds nothing.
        If TextBox16.Text.Length = 0 Then Exit Sub
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)

        'add new group to plugin.ini
        Dim groupCount As Integer = sysCore.readINI("GENERAL", "GROUPS-COUNT", file, "0")
        'increment GROUPS-COUNT
        groupCount = Int(groupCount + 1)
        sysCore.writeINI("GENERAL", "GROUPS-COUNT", groupCount.ToString, file)
        'add description to [GROUP-x]
        sysCore.writeINI("GROUP-" & groupCount.ToString, "TITLE", TextBox16.Text, file)

        'reload groupsBox
        loadGroups2box()

        'switch panel to allow edit the newly added group
        groupsBox.SelectedIndex = groupsBox.Items.Count - 1
        sysCore.panelHide(panelAddDescription, Me)
        sysCore.panelShow(panelCleaningOptions, Me)
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        sysCore.panelHide(panelAddDescription, Me)
        sysCore.panelShow(panelCleaningOptions, Me)
    End Sub

    Private Sub TextBox16_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox16.TextChanged
        'search for entered string in all list fields
        ListBox2.Items.Clear()

        ' The filter is a case-insensitive substring match of ListBox1, the full title list, into
        ' ListBox2, the shown list; a non-zero InStr counts as True.
        If TextBox16.Text.Length > 0 Then
            'search is active
            Dim c As Integer
            For c = 0 To ListBox1.Items.Count - 1
                If InStr(LCase(ListBox1.Items(c)), LCase(TextBox16.Text)) Then ListBox2.Items.Add(ListBox1.Items(c))
            Next
        Else
            'if no search then show all items
            Dim c As Integer
            ' An empty search shows every collected title.
            For c = 0 To ListBox1.Items.Count - 1
                ListBox2.Items.Add(ListBox1.Items(c))
            Next
        End If
    End Sub

    Private Sub loadAvailableGroupDescriptions()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        'load available groupsdescriptions from all plugins
        Dim foldersList() As String = Directory.GetFiles(pluginsFolder)
        Dim file As String
        For Each file In foldersList
            If file.EndsWith(".ini") Then
                Dim groupCount As Integer = sysCore.readINI("GENERAL", "GROUPS-COUNT", file, "0")

                If groupCount > 0 Then
                    'load group descriptions
                    Dim s As Integer
                    For s = 1 To groupCount
                        Dim groupIni As String = sysCore.readINI("GROUP-" & s, "TITLE", file, "")
                        Dim found As Boolean = False
                        Dim c As Integer
                        ' Duplicate titles across plugins are dropped by an exact comparison
                        ' against the titles already collected, so each distinct title, including
                        ' an empty one, appears once.
                        For c = 0 To ListBox1.Items.Count - 1
                            If ListBox1.Items(c) = groupIni Then
                                found = True
                            End If
                        Next

                        If Not found Then
                            'if not found, then add it to the list
                            ListBox1.Items.Add(groupIni)
                            ListBox2.Items.Add(groupIni)
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    Private Sub ListBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.Click
        ' Copying the clicked title into TextBox16 fires TextChanged, which narrows the list to
        ' matching titles.
        If ListBox2.SelectedItem IsNot Nothing Then TextBox16.Text = ListBox2.SelectedItem.ToString
    End Sub

    '/// SECTION: ADD ONSELECT COMMAND ///
    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        'close sectopm
        sysCore.panelHide(panelAddONSELECT, Me)
        sysCore.panelShow(panelCleaningOptions, Me)
    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        Dim r As String = ""
        ' If neither radio is checked r stays empty and nothing is added; ASK is tested last, so
        ' it wins if both are checked.
        If radioONSELECT1.Checked Then r = "ALERT"
        If radioONSELECT2.Checked Then r = "ASK"

        'no command = exit
        If Len(r) = 0 Then Exit Sub

        'add command to list
        TextBox9.Text = TextBox9.Text & r & " " & TextBox17.Text & vbCrLf
        sysCore.panelHide(panelAddONSELECT, Me)
        sysCore.panelShow(panelCleaningOptions, Me)
    End Sub

End Class
