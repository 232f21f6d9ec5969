Partial Public Class PluginEditor
    Inherits System.Windows.Forms.Form

    ' The PNG picked by Button7; Button6 copies it over the plugin's icon.
    Private chosenPNG As String = ""

    '/// SECTION: PLUGIN LIST ///
    Private Sub PluginEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Button12 stores the first 5 characters of the chosen item as the rule's command.
        detectionCommandChooser.Items.Add("UNINS - uninstall record whose name contains Param 1 (its folder and version)")
        detectionCommandChooser.Items.Add("FILEX - executable file exists in folder Param 1 (its file version)")
        detectionCommandChooser.Items.Add("FOLDX - folder Param 1 exists")

        'path variables a plugin may use as %NAME%, with their values here
        Dim vars As New List(Of String)
        ' Each entry is a DictionaryEntry whose Value is an Object, and only variables whose value
        ' names an existing folder are kept, so a value that holds several folders fails the check
        ' and is left out.
        For Each v As DictionaryEntry In Environment.GetEnvironmentVariables()
            If IO.Directory.Exists(v.Value) Then vars.Add("%" & v.Key & "% = " & v.Value)
        Next
        ' Every entry begins with its %NAME%, so sorting the strings orders them by variable name.
        vars.Sort()
        commandsList.Text = String.Join(vbCrLf, vars)

        ' The group filter offers the program groups of the program info panel; "" lists all.
        For Each g In ComboBox1.Items
            ' Both combo boxes share one group list, so index 0 here is the same empty "all
            ' groups" entry as in ComboBox1.
            ComboBox2.Items.Add(g)
        Next
        ' Moving from no selection to index 0 raises SelectedIndexChanged, which filters_Changed
        ' handles, so the list is already loaded once before the next line loads it again.
        ComboBox2.SelectedIndex = 0
        loadPluginsList()
    End Sub

    ''' <summary>
    ''' fileListBox holds the full paths and programsList the shown titles, kept in step so the same
    ''' index names the same plugin; every handler here maps a selection to a file through that
    ''' shared index.
    ''' </summary>
    Private Sub loadPluginsList()
        ' The selected plugin stays selected when the filters still list it.
        Dim selected As String = ""
        ' The path is remembered rather than the index, because filtering and sorting can move the
        ' plugin to another position.
        If programsList.SelectedIndex > -1 Then selected = fileListBox.Items(programsList.SelectedIndex)
        programsList.Items.Clear()
        fileListBox.Items.Clear()

        ' REVISION is a Unix time; a plugin never revised counts as old.
        Dim sixMonthsAgo As Long = getUnixTime(DateTime.UtcNow.AddMonths(-6))
        ' All paths share the folder, so sorting full paths orders the list by file name.
        Dim files() As String = IO.Directory.GetFiles(pluginsFolder)
        Array.Sort(files)
        For Each file As String In files
            ' EndsWith is case-sensitive here, so a file ending in ".INI" is not listed.
            If Not file.EndsWith(".ini") Then Continue For
            Dim title As String = sysCore.readINI("GENERAL", "TITLE", file, "")
            ' An empty search box is contained in every title, so it passes every plugin,
            ' including those with no title.
            If Not LCase(title).Contains(LCase(searchBox.Text)) Then Continue For
            ' The second search scans each plugin's whole text, ignoring case, so every reload
            ' rereads every file while this box has text.
            If searchBox2.Text.Length > 0 AndAlso Not LCase(IO.File.ReadAllText(file)).Contains(LCase(searchBox2.Text)) Then Continue For
            ' The group must match exactly; with the empty entry chosen, the test is skipped.
            If ComboBox2.Text.Length > 0 AndAlso sysCore.readINI("GENERAL", "GROUP", file, "") <> ComboBox2.Text Then Continue For
            ' Only plugins revised before the cutoff remain. A missing REVISION reads as "0", so
            ' it is always kept when this box is checked.
            If CheckBox8.Checked AndAlso Val(sysCore.readINI("GENERAL", "REVISION", file, "0")) >= sixMonthsAgo Then Continue For
            ' The fallback comes after the filters, so a title-less plugin is matched on its empty
            ' title and listed under its file name.
            If Len(title) = 0 Then title = IO.Path.GetFileName(file)
            fileListBox.Items.Add(file)
            programsList.Items.Add(title)
        Next
        Label38.Text = "Plugins listed: " & programsList.Items.Count

        ' Stored paths are never empty, so with nothing selected before, IndexOf gives -1 and the
        ' first plugin is chosen.
        Dim i As Integer = fileListBox.Items.IndexOf(selected)
        If i = -1 And programsList.Items.Count > 0 Then i = 0
        ' With an empty list this stays -1. Either way the change runs
        ' programsList_SelectedIndexChanged, refreshing the details.
        programsList.SelectedIndex = i
    End Sub

    Private Sub programsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles programsList.SelectedIndexChanged
        If programsList.SelectedIndex < 0 Then
            Label6.Text = ""
            PictureBox3.Image = Nothing
            LinkLabel1.Text = ""
            Exit Sub
        End If
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        Label6.Text = sysCore.readINI("GENERAL", "TITLE", file, "")
        ' The icon is the PNG beside the .ini with the same base name; loadPNG gives Nothing when
        ' it is absent.
        PictureBox3.Image = loadPNG(IO.Path.ChangeExtension(file, ".png"))
        LinkLabel1.Text = IO.Path.GetFileName(file)
        LinkLabel2.Text = LinkLabel1.Text
    End Sub

    ''' <summary>
    ''' Reloads the list and selects the plugin file; filters that hide it are cleared.
    ''' </summary>
    Private Sub showPlugin(ByVal file As String)
        loadPluginsList()
        ' Each reset in Button8_Click raises filters_Changed, which reloads the list, so the
        ' lookup below already sees the unfiltered list.
        If fileListBox.Items.IndexOf(file) = -1 Then Button8_Click(Nothing, Nothing)
        ' A file that still is not listed gives -1, which clears the selection.
        programsList.SelectedIndex = fileListBox.Items.IndexOf(file)
    End Sub

    Private Function loadPNG(ByVal png As String) As Image
        ' Read from a copy in memory, so the file stays free for Button6 to replace.
        If Not sysCore.checkFile(png) Then Return Nothing
        ' The stream is left open because an image made by Image.FromStream needs its stream for
        ' as long as it is used.
        Return Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(png)))
    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'open the plugin in the default text editor
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        ' Process.Start with a file path opens it through its shell association. A plugin must be
        ' selected, since index -1 has no item.
        Process.Start(file)
    End Sub

    Private Sub filters_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchBox.TextChanged, searchBox2.TextChanged, ComboBox2.SelectedIndexChanged, CheckBox8.CheckedChanged
        ' Runs on every keystroke, so each character typed rereads the plugins folder.
        loadPluginsList()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'clear all filters
        searchBox.Text = ""
        searchBox2.Text = ""
        ' Each of these four assignments can raise filters_Changed, so the list may reload up to
        ' four times.
        ComboBox2.SelectedIndex = 0
        CheckBox8.Checked = False
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        ' At the first item there is nothing before it, so nothing changes.
        If programsList.SelectedIndex > 0 Then programsList.SelectedIndex -= 1
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        If programsList.SelectedIndex < programsList.Items.Count - 1 Then programsList.SelectedIndex += 1
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        'duplicate the plugin and its icon; the copy needs its own UID
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        ' Example: "foo.ini" gives "foo-copy.ini", or "foo-copy2.ini" when that name is taken.
        Dim copy As String = freePluginPath(IO.Path.GetFileNameWithoutExtension(file) & "-copy")
        IO.File.Copy(file, copy)
        ' The icon is copied only when the source plugin has one.
        If sysCore.checkFile(IO.Path.ChangeExtension(file, ".png")) Then IO.File.Copy(IO.Path.ChangeExtension(file, ".png"), IO.Path.ChangeExtension(copy, ".png"))
        sysCore.writeINI("GENERAL", "UID", newUID(), copy)
        showPlugin(copy)
    End Sub

    ''' <summary>
    ''' Path of a plugin file that does not exist yet: name.ini, else name2.ini, name3.ini, ...
    ''' </summary>
    Private Function freePluginPath(ByVal name As String) As String
        Dim file As String = IO.Path.Combine(pluginsFolder, name & ".ini")
        Dim n As Integer = 1
        ' Example: for "foo", if foo.ini exists the next try is foo2.ini, then foo3.ini; a "1"
        ' suffix is never produced.
        While sysCore.checkFile(file)
            n += 1
            file = IO.Path.Combine(pluginsFolder, name & n & ".ini")
        End While
        Return file
    End Function

    Private Function newUID() As String
        ' Letters and digits only: the main window splits control names on "_", and the
        ' DoNOTdetect setting wraps UIDs in "-".
        Dim r As New Random()
        Dim uid As String
        Do
            uid = ""
            For i = 1 To 6
                ' Each of the 6 picks is one of 36 characters, so there are 36^6 = 2,176,782,336
                ' possible UIDs; the loop draws again whenever the folder scan returns a path for
                ' the drawn UID.
                uid &= "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"(r.Next(36))
            Next
        Loop While getPluginPathByUID_scanPluginsFolder(uid) <> ""
        Return uid
    End Function

    '/// SECTION: DETECTION RULES LIST ///
    Private Sub loadDetectionRules()
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        ' The INI text is converted to Integer implicitly, so a count that is not numeric throws
        ' here.
        Dim i As Integer = sysCore.readINI("GENERAL", "DETECTION-RULES-COUNT", file, "0")
        detectionRulesBox.Items.Clear()
        ' A count of 0 leaves the list empty. Item s-1 of the list is rule s.
        For s = 1 To i
            Dim info As String = sysCore.readINI("DETECTION-RULES", "RULE-" & s & "-PARAMETER-INFO", file, "")
            'a rule without a title is listed by its number
            If Len(info) = 0 Then info = s
            detectionRulesBox.Items.Add(info)
        Next
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        sysCore.panelHide(panelFileList, Me)
        ' Empty fields, so a plugin without rules does not show the previous plugin's rule.
        TextBox1.Text = ""
        TextBox4.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox21.Text = ""
        ruleN.Text = "#"
        loadDetectionRules()
        ' Index 0 is set only when rules exist, since setting it on an empty list would throw.
        If detectionRulesBox.Items.Count > 0 Then detectionRulesBox.SelectedIndex = 0
        sysCore.panelShow(panelDetection, Me)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        sysCore.panelHide(panelDetection, Me)
        sysCore.panelShow(panelFileList, Me)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        'add an empty rule at the end and select it for editing
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        Dim i As Integer = sysCore.readINI("GENERAL", "DETECTION-RULES-COUNT", file, "0")
        i += 1
        ' Only the count is raised; no RULE keys are written yet, so the new rule appears under
        ' its number.
        sysCore.writeINI("GENERAL", "DETECTION-RULES-COUNT", i.ToString, file)
        loadDetectionRules()
        ' i is now the count, so index i-1 is the rule just added.
        detectionRulesBox.SelectedIndex = i - 1
    End Sub

    '/// SECTION: NEW PLUGIN ///
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox2.Text = ""
        TextBox19.Text = ""
        TextBox13.Text = ""
        ' Label1 holds the chosen program path; this text shows until Button2 picks one.
        Label1.Text = "Click button below to select it..."
        PictureBox2.Image = Nothing
        sysCore.panelHide(panelFileList, Me)
        sysCore.panelShow(panelAddNewApp, Me)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Using d As New OpenFileDialog
            d.Filter = "Programs (*.exe)|*.exe|Any file (*.*)|*.*"
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            Label1.Text = d.FileName
            ' The program's associated icon becomes the new plugin's icon source, which Button4
            ' saves.
            PictureBox2.Image = Icon.ExtractAssociatedIcon(d.FileName).ToBitmap
        End Using
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        TextBox13.Text = newUID()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The file is named after the title, so a plugin needs one.
        If TextBox2.Text.Length = 0 Then Exit Sub
        If TextBox13.Text.Length = 0 Then TextBox13.Text = newUID()
        Dim name As String = ""
        For Each ch As Char In LCase(TextBox2.Text)
            ' Only lowercase ASCII letters and digits are kept. Example: "My App 2!" gives
            ' "myapp2".
            If (ch >= "a"c And ch <= "z"c) Or (ch >= "0"c And ch <= "9"c) Then name &= ch
        Next
        ' A title with no letter or digit, such as "!!!", falls back to the lowercased UID.
        If name.Length = 0 Then name = LCase(TextBox13.Text)

        ' freePluginPath appends a number instead of overwriting an existing plugin.
        Dim file As String = freePluginPath(name)
        sysCore.writeINI("GENERAL", "TITLE", TextBox2.Text, file)
        sysCore.writeINI("GENERAL", "UID", TextBox13.Text, file)
        sysCore.writeINI("GENERAL", "HOMEPAGE", TextBox19.Text, file)
        ' Both counts start at "0" so readers that convert them, such as the CInt in Start's
        ' preCalculationHelper, get a number.
        sysCore.writeINI("GENERAL", "GROUPS-COUNT", "0", file)
        sysCore.writeINI("GENERAL", "DETECTION-RULES-COUNT", "0", file)
        'the icon is the png of the same name, 80x80
        If PictureBox2.Image IsNot Nothing Then
            ' Saved through a stream: GDI+ takes a file name as it is, "\" included.
            Using b As New Bitmap(PictureBox2.Image, 80, 80), png As IO.Stream = IO.File.Create(IO.Path.ChangeExtension(file, ".png"))
                ' Bitmap(image, 80, 80) scales to exactly 80x80 whatever the source's shape.
                b.Save(png, Imaging.ImageFormat.Png)
            End Using
        End If

        ' showPlugin may clear the filters so the new file is visible and selected.
        showPlugin(file)
        sysCore.panelHide(panelAddNewApp, Me)
        sysCore.panelShow(panelFileList, Me)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        sysCore.panelHide(panelAddNewApp, Me)
        sysCore.panelShow(panelFileList, Me)
    End Sub

    '/// SECTION: PROGRAM INFO ///
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        TextBox3.Text = sysCore.readINI("GENERAL", "TITLE", file, "")
        TextBox15.Text = sysCore.readINI("GENERAL", "UID", file, "")
        TextBox5.Text = sysCore.readINI("GENERAL", "HOMEPAGE", file, "")
        ' Only the exact text "Y" checks the box; any other value leaves it unchecked.
        CheckBox7.Checked = (sysCore.readINI("GENERAL", "UNIVERSAL", file, "") = "Y")
        TextBox14.Text = sysCore.readINI("GENERAL", "SPECIALV", file, "")
        ' A group that is not in the list shows as none.
        ComboBox1.SelectedIndex = Math.Max(0, ComboBox1.Items.IndexOf(sysCore.readINI("GENERAL", "GROUP", file, "")))
        TextBox20.Text = sysCore.readINI("GENERAL", "REVISION", file, "")
        ' Called directly because TextChanged does not fire when the text is unchanged, which
        ' would leave the previous plugin's date in the label.
        TextBox20_TextChanged(Nothing, Nothing)
        ' Cleared so that saving does not copy a PNG picked while editing another plugin.
        chosenPNG = ""
        PictureBox4.Image = loadPNG(IO.Path.ChangeExtension(file, ".png"))
        sysCore.panelHide(panelFileList, Me)
        sysCore.panelShow(panelEditProgramInfo, Me)
    End Sub

    Private Sub TextBox20_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox20.TextChanged
        'the revision's Unix time as a date
        Label36.Text = ""
        ' Example: 86400 gives 1970-01-02 00:00 UTC. Text that is not a positive number leaves the
        ' label empty.
        If Val(TextBox20.Text) > 0 Then Label36.Text = New DateTime(1970, 1, 1).AddSeconds(Val(TextBox20.Text)).ToString("yyyy-MM-dd HH:mm") & " UTC"
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        TextBox15.Text = newUID()
    End Sub

    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        ' Setting the text raises TextChanged, so the date label updates too.
        TextBox20.Text = getUnixTime(DateTime.UtcNow).ToString
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Using d As New OpenFileDialog
            d.Filter = "PNG, 80x80 (*.png)|*.png"
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            chosenPNG = d.FileName
            PictureBox4.Image = loadPNG(chosenPNG)
        End Using
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim file As String = fileListBox.Items(programsList.SelectedIndex)
        sysCore.writeINI("GENERAL", "TITLE", TextBox3.Text, file)
        sysCore.writeINI("GENERAL", "UID", TextBox15.Text, file)
        sysCore.writeINI("GENERAL", "HOMEPAGE", TextBox5.Text, file)
        ' Only "Y" marks a universal app.
        If CheckBox7.Checked Then
            sysCore.writeINI("GENERAL", "UNIVERSAL", "Y", file)
        Else
            sysCore.writeINI("GENERAL", "UNIVERSAL", "", file)
        End If
        sysCore.writeINI("GENERAL", "SPECIALV", TextBox14.Text, file)
        ' With the empty entry chosen, GROUP is saved as "", which the group filter treats as no
        ' group.
        sysCore.writeINI("GENERAL", "GROUP", ComboBox1.Text, file)
        ' Saved as typed; text that is not numeric reads as 0 through Val in the age filter.
        sysCore.writeINI("GENERAL", "REVISION", TextBox20.Text, file)
        ' Overwriting succeeds even while the icon is shown, because loadPNG reads images from a
        ' copy in memory.
        If Len(chosenPNG) > 0 Then IO.File.Copy(chosenPNG, IO.Path.ChangeExtension(file, ".png"), True)

        showPlugin(file)
        sysCore.panelHide(panelEditProgramInfo, Me)
        sysCore.panelShow(panelFileList, Me)
    End Sub

End Class
