''' <summary>
''' The plugin editor driven through its own buttons and handlers, on plugins in TestPlace's folder.
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' Shows the editor and pumps the message queue once, so handlers queued by showing it have run
    ''' before a test reads any control.
    ''' </summary>
    Private Shared Function Open() As PluginEditor
        Dim f As New PluginEditor()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Answers the next message box with the given button (MsgBox blocks the test's thread).
    ''' </summary>
    Private Shared Function Answer(button As DialogResult) As Timer
        ' A WinForms Timer ticks through the message loop, which the open message box keeps
        ' running, so it can act while the box waits.
        Dim t As New Timer() With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each box As Form In Application.OpenForms
                                   ' Matching is by type name only. Setting DialogResult closes
                                   ' the modal box with that answer, and the timer disposes itself
                                   ' first so it answers just one box.
                                   If box.GetType().Name = "MessageBoxForm" Then t.Dispose() : box.DialogResult = button : Exit For
                               Next
                           End Sub
        ' The timer is returned so that a caller can dispose it if it should not answer a later
        ' box.
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Joins the items with "|" so that a whole list is compared as one string.
    ''' </summary>
    Private Shared Function Lines(list As ListBox) As String
        Return String.Join("|", list.Items.Cast(Of Object))
    End Function

    <Fact>
    Public Sub PluginListFiltersMovesAndDuplicates()
        Using place As New TestPlace()
            ' Alpha carries an old REVISION of 1000 and a GROUP, while Beta carries the current
            ' Unix time and an ONDELETE command, so each filter below has something to tell them
            ' apart.
            place.Plugin("a", "[GENERAL]", "TITLE=Alpha", "UID=A1", "GROUP=Windows", "REVISION=1000")
            Dim b As String = place.Plugin("b", "[GENERAL]", "TITLE=Beta", "UID=B1", "REVISION=" & sysCore.getUnixTime(DateTime.UtcNow), "[GROUP-1]", "ONDELETE-1=FILE %LOCALAPPDATA%\x")
            ' The variable is set before the editor opens, so its command list picks it up.
            Environment.SetEnvironmentVariable("CS_TEST_ROOT", place.Root)
            Using f As PluginEditor = Open()
                Assert.Equal("Alpha|Beta", Lines(f.programsList))
                Assert.Equal("Alpha", f.Label6.Text)
                Assert.Equal("Plugins listed: 2", f.Label38.Text)
                ' The first five characters of the detection command entries give this order, so
                ' index 2 later means FOLDX.
                Assert.True(f.detectionCommandChooser.Items.Cast(Of String).Select(Function(i) i.Substring(0, 5)).SequenceEqual({"UNINS", "FILEX", "FOLDX"}))
                Assert.Contains("%CS_TEST_ROOT% = " & place.Root & vbCrLf, f.commandsList.Text)
                ' Button32 steps to the next plugin and Button31 steps back, as the file link and
                ' title show.
                f.Button32.PerformClick()
                Assert.Equal("b.ini", f.LinkLabel1.Text)
                f.Button31.PerformClick()
                Assert.Equal("Alpha", f.Label6.Text)

                ' Title search ignores case, and Button8 clears each filter before the next one is
                ' tried.
                f.searchBox.Text = "BET"
                Assert.Equal("Beta", Lines(f.programsList))
                f.Button8.PerformClick()
                ' This box searches the plugin text, so the lower-case variable name still finds
                ' Beta's ONDELETE line.
                f.searchBox2.Text = "localappdata"
                Assert.Equal("Beta", Lines(f.programsList))
                f.Button8.PerformClick()
                f.ComboBox2.SelectedIndex = f.ComboBox2.Items.IndexOf("Windows")
                Assert.Equal("Alpha", Lines(f.programsList))
                f.Button8.PerformClick()
                ' Only Alpha, with its REVISION of 1000, passes this box, while Beta, revised just
                ' now, is left out.
                f.CheckBox8.Checked = True
                Assert.Equal("Alpha", Lines(f.programsList))
                Assert.Equal("Plugins listed: 1", f.Label38.Text)
                f.Button8.PerformClick()

                ' Index 1 is Beta. The copy is added to the list and selected, so the selected
                ' index then points at its file.
                f.programsList.SelectedIndex = 1
                f.Button19.PerformClick()
                Dim copy As String = f.fileListBox.Items(f.programsList.SelectedIndex)
                Assert.EndsWith("b-copy.ini", copy)
                Assert.Equal("Alpha|Beta|Beta", Lines(f.programsList))
                ' The copy gets a fresh UID, while every other line of the file matches the
                ' original.
                Assert.NotEqual("B1", sysCore.readINI("GENERAL", "UID", copy))
                Assert.Equal(IO.File.ReadAllLines(b).Where(Function(l) Not l.StartsWith("UID")), IO.File.ReadAllLines(copy).Where(Function(l) Not l.StartsWith("UID")))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub NewPluginIsWrittenThenEditedAndGivenARule()
        Using place As New TestPlace()
            ' tool.ini already exists, so the new plugin titled Tool is expected to be written as
            ' tool2.ini.
            place.Plugin("tool", "[GENERAL]", "TITLE=Old tool", "UID=OLD1")
            Using f As PluginEditor = Open()
                f.Button1.PerformClick()
                f.TextBox2.Text = "Tool"
                f.TextBox19.Text = "http://127.0.0.1/tool"
                ' Button43 fills TextBox13 with a generated UID, which is read here before the
                ' plugin is written.
                f.Button43.PerformClick()
                Dim uid As String = f.TextBox13.Text
                f.Button4.PerformClick()
                Dim file As String = place.Root & "/plugins/tool2.ini"
                ' Only the keys given are written, in this order, with both counts at zero for a
                ' plugin with no groups or rules.
                Assert.Equal({"[GENERAL]", "TITLE=Tool", "UID=" & uid, "HOMEPAGE=http://127.0.0.1/tool", "GROUPS-COUNT=0", "DETECTION-RULES-COUNT=0"}, IO.File.ReadAllLines(file))
                Assert.Matches("^[A-Z0-9]{6}$", uid)
                Assert.Equal("Tool", f.Label6.Text)

                ' Button5 loads the written plugin back into the edit fields.
                f.Button5.PerformClick()
                Assert.Equal("http://127.0.0.1/tool", f.TextBox5.Text)
                f.TextBox3.Text = "Tool Pro"
                f.CheckBox7.Checked = True
                f.TextBox14.Text = "V1"
                f.ComboBox1.SelectedIndex = f.ComboBox1.Items.IndexOf("Universal apps")
                ' After Button45 and Button6 the general keys are saved and REVISION is set to the
                ' current Unix time, checked within a 60-second window.
                f.Button45.PerformClick()
                f.Button6.PerformClick()
                Assert.Equal("Tool Pro", sysCore.readINI("GENERAL", "TITLE", file))
                Assert.Equal("Y", sysCore.readINI("GENERAL", "UNIVERSAL", file))
                Assert.Equal("V1", sysCore.readINI("GENERAL", "SPECIALV", file))
                Assert.Equal("Universal apps", sysCore.readINI("GENERAL", "GROUP", file))
                Assert.InRange(CLng(sysCore.readINI("GENERAL", "REVISION", file)), sysCore.getUnixTime(DateTime.UtcNow) - 60, sysCore.getUnixTime(DateTime.UtcNow))

                IO.Directory.CreateDirectory(place.Root & "/tool")
                f.Button9.PerformClick()
                f.Button11.PerformClick()
                f.TextBox1.Text = "Tool folder"
                f.TextBox6.Text = place.Root & "/tool"
                ' Index 2 is FOLDX, per the order checked in the listing test.
                f.detectionCommandChooser.SelectedIndex = 2
                ' The timer is armed before the click because saving the rule shows a message box
                ' that waits to be answered.
                Answer(DialogResult.OK)
                f.Button12.PerformClick()
                ' The rule lands in DETECTION-RULES as RULE-1, and the count in GENERAL goes to 1.
                Assert.Equal("1", sysCore.readINI("GENERAL", "DETECTION-RULES-COUNT", file))
                Assert.Equal("FOLDX", sysCore.readINI("DETECTION-RULES", "RULE-1-PARAMETER-COMMAND", file))
                Assert.Equal("Tool folder", Lines(f.detectionRulesBox))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub GroupSavedAndLoadedBack()
        Using place As New TestPlace()
            Dim file As String = place.Plugin("p", "[GENERAL]", "TITLE=P", "UID=P1", "GROUPS-COUNT=0")
            Using f As PluginEditor = Open()
                ' Button14 opens the group view, and Button16 starts a new group titled from
                ' TextBox16.
                f.Button14.PerformClick()
                f.Button16.PerformClick()
                f.TextBox16.Text = "Cache"
                f.Button34.PerformClick()
                ' TextBox9 and TextBox10 hold one command per line, each ending in a line break
                ' that is expected back unchanged.
                f.TextBox9.Text = "ASK Sure?" & vbCrLf
                f.TextBox10.Text = "FILE %TEMP%\a" & vbCrLf & "FILES * NONE %TEMP%" & vbCrLf
                ' Clearing CheckBox1 is saved as SELECTED-BY-DEFAULT=NO.
                f.CheckBox1.Checked = False
                f.CheckBox5.Checked = True
                f.Button17.PerformClick()
                ' A shorter list saved again leaves no old command behind.
                f.TextBox10.Text = "FILE %TEMP%\b" & vbCrLf
                f.Button17.PerformClick()
            End Using
            ' Both saves wrote to the same GROUP-1, so the count stays 1.
            Assert.Equal("1", sysCore.readINI("GENERAL", "GROUPS-COUNT", file))
            Assert.Equal("NO", sysCore.readINI("GROUP-1", "SELECTED-BY-DEFAULT", file))
            Using f As PluginEditor = Open()
                f.Button14.PerformClick()
                ' The list appends one marker per checkbox setting to the group title.
                Assert.Equal("Cache *NSbDef *AdmOnl", Lines(f.groupsBox))
                Assert.Equal("Cache", f.TextBox8.Text)
                Assert.Equal("ASK Sure?" & vbCrLf, f.TextBox9.Text)
                Assert.Equal("FILE %TEMP%\b" & vbCrLf, f.TextBox10.Text)
                Assert.False(f.CheckBox1.Checked)
                Assert.True(f.CheckBox5.Checked)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub GroupDeleteMovesTheLastGroupIntoItsPlace()
        Using place As New TestPlace()
            Dim file As String = place.Plugin("p", "[GENERAL]", "TITLE=P", "UID=P1", "GROUPS-COUNT=3",
                "[GROUP-1]", "TITLE=A", "[GROUP-2]", "TITLE=B", "[GROUP-3]", "TITLE=C", "ONDELETE-1=FILE x")
            Using f As PluginEditor = Open()
                f.Button14.PerformClick()
                ' Answering No leaves all three groups.
                Answer(DialogResult.No)
                f.Button23.PerformClick()
                Assert.Equal("A|B|C", Lines(f.groupsBox))
                Dim yes As Timer = Answer(DialogResult.Yes)
                f.Button23.PerformClick()
                ' Deleting A moves C, with its ONDELETE command, into slot 1 and removes GROUP-3,
                ' so no gap is left in the numbering.
                Assert.Equal("C|B", Lines(f.groupsBox))
                Assert.Equal("2", sysCore.readINI("GENERAL", "GROUPS-COUNT", file))
                Assert.Equal("FILE x", sysCore.readINI("GROUP-1", "ONDELETE-1", file))
                Assert.Equal("none", sysCore.readINI("GROUP-3", "TITLE", file, "none"))
                ' The last group left is never deleted.
                Answer(DialogResult.Yes)
                f.Button23.PerformClick()
                ' This second Yes removes C, now first in the list.
                Assert.Equal("B", Lines(f.groupsBox))
                yes = Answer(DialogResult.Yes)
                f.Button23.PerformClick()
                ' The timer is disposed after the click so it cannot answer a box that appears
                ' later.
                yes.Dispose()
                Assert.Equal("B", Lines(f.groupsBox))
                Assert.Equal("1", sysCore.readINI("GENERAL", "GROUPS-COUNT", file))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub GroupTitleRenamedInEveryPlugin()
        Using place As New TestPlace()
            Dim a As String = place.Plugin("a", "[GENERAL]", "TITLE=A", "UID=A1", "GROUPS-COUNT=2", "[GROUP-1]", "TITLE=History", "[GROUP-2]", "TITLE=Cache")
            Dim b As String = place.Plugin("b", "[GENERAL]", "TITLE=B", "UID=B1", "GROUPS-COUNT=1", "[GROUP-1]", "TITLE=History")
            Using f As PluginEditor = Open()
                ' Button46 lists each group title once across all plugins, so History appears once
                ' even though both files use it.
                f.Button46.PerformClick()
                Assert.Equal("History|Cache", Lines(f.allDescriptions))
                f.allDescriptions.SelectedIndex = 0
                ' The private click handler is invoked directly with null arguments, so the
                ' selected title becomes the one to rename.
                GetType(PluginEditor).GetMethod("allDescriptions_MouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, Nothing})
                f.TextBoxRD.Text = "Browsing history"
                ' Button48 rewrites every GROUP title equal to History in every plugin, leaves
                ' Cache alone and sets TITLE-EDITED on the changed groups.
                f.Button48.PerformClick()
                Assert.Equal("Browsing history", sysCore.readINI("GROUP-1", "TITLE", a))
                Assert.Equal("Browsing history", sysCore.readINI("GROUP-1", "TITLE", b))
                Assert.Equal("Cache", sysCore.readINI("GROUP-2", "TITLE", a))
                Assert.NotEqual("", sysCore.readINI("GROUP-1", "TITLE-EDITED", b))
                ' With CheckBox10 set, only Cache remains listed, the title that was not renamed.
                f.CheckBox10.Checked = True
                Assert.Equal("Cache", Lines(f.allDescriptions))
            End Using
        End Using
    End Sub

End Class
