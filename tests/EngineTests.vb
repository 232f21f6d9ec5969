Imports Microsoft.Win32

Public Class EngineTests

    ''' <summary>
    ''' Creates the parent folders and a file holding the given text. The default ten digits make a
    ''' ten-byte file whose size is easy to sum.
    ''' </summary>
    Private Shared Function Make(file As String, Optional text As String = "0123456789") As String
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>
    ''' Builds plugin t.ini with one group whose ONDELETE-n keys take the commands in order,
    ''' numbered from 1.
    ''' </summary>
    Private Shared Function Group(place As TestPlace, ParamArray commands() As String) As String
        Dim lines As New List(Of String) From {"[GENERAL]", "TITLE=T", "UID=T1", "GROUPS-COUNT=1", "[GROUP-1]", "TITLE=G"}
        For i As Integer = 0 To commands.Length - 1
            lines.Add("ONDELETE-" & (i + 1) & "=" & commands(i))
        Next
        Return place.Plugin("t", lines.ToArray())
    End Function

    <Fact>
    Public Sub DetectionRulesFindTheProgramUnlessItIsNotToBeDetected()
        Using place As New TestPlace()
            ' The uninstall record goes under HKCU and is removed in the Finally block even when
            ' an assertion fails.
            Dim record As String = "Software\Microsoft\Windows\CurrentVersion\Uninstall\" & JupiterSettings.SCN
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(record)
                key.SetValue("DisplayName", "Sample Editor " & JupiterSettings.SCN)
                key.SetValue("InstallLocation", place.Root)
                key.SetValue("DisplayVersion", "7")
            End Using
            Make(place.Root & "/app/app.exe")
            ' Each plugin has two rules. Rule 1 points at a missing folder and fails, so rule 2
            ' decides the result.
            Dim rule As Func(Of String, String, String, String) = Function(command, exe, p1) place.Plugin("p", "[GENERAL]", "UID=P1", "DETECTION-RULES-COUNT=2", "[DETECTION-RULES]",
                "RULE-1-PARAMETER-COMMAND=FOLDX", "RULE-1-PARAMETER-P1=" & place.Root & "/missing",
                "RULE-2-PARAMETER-COMMAND=" & command, "RULE-2-PARAMETER-EXE=" & exe, "RULE-2-PARAMETER-P1=" & p1)
            Try
                ' Uninstall records are gathered once, before the UNINS lookups.
                Detection.collectUninstallRecords()
                ' P1 "editor …" matches "Sample Editor …" despite the case and the missing first
                ' word. The result carries InstallLocation, with DisplayVersion 7 given as 7.0.
                Assert.Equal(Tuple.Create(True, place.Root, "7.0"), Detection.isSoftwareInstalled(rule("UNINS", "", "editor " & JupiterSettings.SCN)))
                ' FILEX reports the folder where the file was found, with version 0.0.
                Assert.Equal(Tuple.Create(True, place.Root & "/app", "0.0"), Detection.isSoftwareInstalled(rule("FILEX", "app.exe", place.Root & "/app")))
                Assert.False(Detection.isSoftwareInstalled(rule("FILEX", "other.exe", place.Root & "/app")).Item1)
                Environment.SetEnvironmentVariable("CS_TEST_ROOT", place.Root)
                ' FOLDX expands the environment variable in its path before checking the folder.
                Dim folder As String = rule("FOLDX", "", "%CS_TEST_ROOT%/app")
                Assert.True(Detection.isSoftwareInstalled(folder).Item1)
                ' The setting holds UIDs wrapped in dashes, so -P1- in it stops plugin P1 from
                ' being detected.
                sysCore.sSave("DoNOTdetect", "-X-" & "-P1-")
                Assert.False(Detection.isSoftwareInstalled(folder).Item1)
            Finally
                Registry.CurrentUser.DeleteSubKeyTree(record, False)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FileAndFilesMeasureThenDeleteWhatTheListsLetThrough()
        Using place As New TestPlace()
            Dim d As String = place.Root & "/data"
            Make(d & "/a.log") : Make(d & "/b.log", "12345") : Make(d & "/keep.log") : Make(d & "/c.txt") : Make(d & "/single.dat", "123")
            Dim plugin As String = Group(place, "FILES *.log|*.tmp keep.* " & d, "FILE " & d & "/single.dat", "FILE " & d & "/absent.dat")
            ' The False run only measures: a.log 10 + b.log 5 + single.dat 3 = 18 bytes in Item3.
            ' keep.log is excluded, c.txt fails the masks and the absent file adds nothing.
            Dim measured = Detection.processingONDELETEgroupX(False, Nothing, Nothing, plugin, 1)
            Assert.Equal(18L, measured.Item3)
            Assert.Equal(0L, measured.Item4)
            ' Item1 lists one line per found file, three here.
            Assert.Equal(3, measured.Item1.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length)
            Assert.True(IO.File.Exists(d & "/a.log"))
            ' The True run deletes the same three files and reports their 18 bytes in Item4.
            Dim deleted = Detection.processingONDELETEgroupX(True, Nothing, Nothing, plugin, 1)
            Assert.Equal(18L, deleted.Item4)
            Assert.Equal({"c.txt", "keep.log"}, Directory.GetFiles(d).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
            ' 18 bytes add nothing to the kilobyte statistics.
            Assert.Equal(0UL, Detection.getStatsULong_InKiloBytes())
        End Using
    End Sub

    <Fact>
    Public Sub FolderGoesDownIncludedFoldersAndRemovesThoseLeftEmpty()
        Using place As New TestPlace()
            Dim d As String = place.Root & "/cache"
            Make(d & "/top.bin") : Make(d & "/x/1.bin") : Make(d & "/x/y/2.bin") : Make(d & "/x/y/2.txt") : Make(d & "/skip/3.bin")
            ' The backquote-separated fields take *.bin files in the folder and its subfolders,
            ' except the skip folder.
            Dim plugin As String = Group(place, "FOLDER`Y`*`skip`*.bin`NONE`" & d)
            Dim result = Detection.processingONDELETEgroupX(True, Nothing, Nothing, plugin, 1)
            ' top.bin, x/1.bin and x/y/2.bin at ten bytes each give 30. 2.txt fails the mask, and
            ' skip/3.bin is in the excluded folder.
            Assert.Equal(30L, result.Item3)
            Assert.False(IO.File.Exists(d & "/x/y/2.bin"))
            Assert.True(IO.File.Exists(d & "/x/y/2.txt"))
            Assert.True(IO.File.Exists(d & "/skip/3.bin"))
            Assert.False(IO.File.Exists(d & "/top.bin"))
            ' With 2.txt gone, x/y and then x are empty, so a second run removes them but keeps
            ' the command's own folder.
            IO.File.Delete(d & "/x/y/2.txt")
            Detection.processingONDELETEgroupX(True, Nothing, Nothing, plugin, 1)
            Assert.False(Directory.Exists(d & "/x"))
            Assert.True(Directory.Exists(d))
        End Using
    End Sub

    <Fact>
    Public Sub RegistryCommandsDeleteValuesAndEmptyKeys()
        Using place As New TestPlace()
            ' The keys are created under HKCU and named below as both HKCU\ and
            ' HKEY_CURRENT_USER\, so both prefixes are expected to work.
            Dim root As String = "Software\" & JupiterSettings.SCN & "\traces"
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(root & "\pair")
                key.SetValue("MRUList", "abc") : key.SetValue("other", "x")
            End Using
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(root & "\folder")
                key.SetValue("1", "aaaa") : key.SetValue("2", "bb") : key.SetValue("MRUListEx", "c")
                key.CreateSubKey("sub").SetValue("kept", "z")
            End Using
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(root & "\tree")
                key.SetValue("top", "1")
                key.CreateSubKey("a\b").SetValue("deep", "12")
                key.CreateSubKey("keep").SetValue("v", "1")
            End Using
            Dim hk As String = "HKCU\" & root
            ' REGPAIR removes the one named value, REGFOLDER removes the values not matching MRU*,
            ' and REGTREE removes everything under tree except its keep subkey.
            Dim plugin As String = Group(place, "REGPAIR " & hk & "\pair\MRUList", "REGFOLDER ALL MRU* " & hk & "\folder", "REGTREE ALL keep ALL NONE HKEY_CURRENT_USER\" & root & "\tree")
            Dim result = Detection.processingONDELETEgroupX(True, Nothing, Nothing, plugin, 1)
            ' Each removed value counts its name plus its data: MRUList+abc 10, 1+aaaa 5, 2+bb 3,
            ' top+1 4, deep+12 6.
            Assert.Equal(10L + 5 + 3 + 4 + 6, result.Item4)
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(root)
                Assert.Equal({"other"}, key.OpenSubKey("pair").GetValueNames())
                Assert.Equal({"MRUListEx"}, key.OpenSubKey("folder").GetValueNames())
                ' REGFOLDER removes values only, so subkey sub survives.
                Assert.Equal({"sub"}, key.OpenSubKey("folder").GetSubKeyNames())
                Assert.Equal({"keep"}, key.OpenSubKey("tree").GetSubKeyNames())
                ' The a\b branch is gone, while the keep subkey stays.
                Assert.Empty(key.OpenSubKey("tree").GetValueNames())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub IniCommandSetsTheValueWhereItDiffers()
        Using place As New TestPlace()
            ' The file path contains a space, and the INI command is still expected to reach the
            ' file.
            Dim file As String = Make(place.Root & "/app config.ini", "[Recent]" & vbCrLf & "File0=C:\secret.txt" & vbCrLf & "File1=" & vbCrLf)
            Dim plugin As String = Group(place, "INI Recent File0 NULL " & file, "INI Recent File1 NULL " & file, "INI Recent Mode safe " & file)
            ' File0 is emptied, counting the 13 characters of its old value. File1 is already
            ' empty and adds nothing.
            Dim result = Detection.processingONDELETEgroupX(True, Nothing, Nothing, plugin, 1)
            Assert.Equal(CLng(Len("C:\secret.txt")), result.Item4)
            Assert.Equal("", sysCore.readINI("Recent", "File0", file, "?"))
            ' Mode is not in the file and is not added.
            Assert.Equal("?", sysCore.readINI("Recent", "Mode", file, "?"))
        End Using
    End Sub

    <Fact>
    Public Sub CookiesGoExceptThoseOfKeptDomains()
        Using place As New TestPlace()
            ' The keeper file in the program's settings folder lists the domains whose cookies
            ' stay.
            IO.File.WriteAllLines(sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\cookie-keeper.txt", {".kept.example"})
            Dim chromium As String = place.Root & "/Cookies"
            Dim firefox As String = place.Root & "/cookies.sqlite"
            SQLiteHelper.sqliteExecute(chromium, "CREATE TABLE cookies (host_key TEXT, name TEXT, value TEXT)")
            SQLiteHelper.sqliteExecute(chromium, "INSERT INTO cookies VALUES ('.kept.example', 'id', '1'), ('ads.other.example', 'track', '12345')")
            SQLiteHelper.sqliteExecute(firefox, "CREATE TABLE moz_cookies (host TEXT, name TEXT, value TEXT)")
            ' The two tables give two column layouts: cookies with host_key, and moz_cookies with
            ' host.
            SQLiteHelper.sqliteExecute(firefox, "INSERT INTO moz_cookies VALUES ('www.kept.example', 'a', 'b'), ('kept.example', 'c', 'd'), ('notkept.example', 'e', 'f'), ('x.example', 'n', NULL)")
            Dim plugin As String = Group(place, "COOKIES " & chromium, "COOKIES " & firefox)
            ' 13 is the name plus value of each removed cookie: track+12345 10, e+f 2, and n with
            ' a NULL value 1.
            Assert.Equal(13L, Detection.processingONDELETEgroupX(False, Nothing, Nothing, plugin, 1).Item3)
            Assert.Equal(13L, Detection.processingONDELETEgroupX(True, Nothing, Nothing, plugin, 1).Item4)
            Assert.Equal(".kept.example", SQLiteHelper.sqliteRows(chromium, "SELECT host_key FROM cookies").Rows(0)(0))
            Dim left = SQLiteHelper.sqliteRows(firefox, "SELECT host FROM moz_cookies ORDER BY host").Rows
            Assert.Equal(2, left.Count)
            Assert.Equal({"kept.example", "www.kept.example"}, {CStr(left(0)(0)), CStr(left(1)(0))})
        End Using
    End Sub

    <Fact>
    Public Sub SecureDeletionRemovesTheFileAndAddsToStats()
        Using place As New TestPlace()
            Dim file As String = Make(place.Root & "/big.bin", New String("x"c, 3000))
            ' Every secure-deletion setting is switched on, so the whole path runs on the
            ' 3000-byte file.
            For Each s As String In {"SecureDeletion-Rename2random", "SecureDeletion-SetOldDate", "SecureDeletion-WriteRandom2randomPlaces", "SecureDeletion-OverwriteAll", "SecureDeletion-EmptyFileContentAfterOverwrite"}
                sysCore.sSave(s, "Yes")
            Next
            sysCore.sSave("OverwriteContent-Algorithm", "Gutmann method")
            Dim issue As New Label()
            ' Two labels are passed this time, and the first is expected to end with translation
            ' 173.
            Dim result = Detection.processingONDELETEgroupX(True, issue, New Label(), Group(place, "FILES * NONE " & place.Root), 1)
            Assert.Equal(3000L, result.Item4)
            Assert.Empty(Directory.GetFiles(place.Root))
            Assert.Equal(sysCore.getTranslation("173"), issue.Text)
            ' 3000 bytes count as 3 kilobytes in the statistics.
            Assert.Equal(3UL, Detection.getStatsULong_InKiloBytes())
        End Using
    End Sub

    <Fact>
    Public Sub AFailedDeletionIsReportedAndLogged()
        Using place As New TestPlace()
            Dim file As String = Make(place.Root & "/locked.bin", "1234")
            ' A linked SDelete that cannot run makes every file deletion fail.
            IO.File.WriteAllText(sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\sdelete.exe", "not a program")
            Dim result = Detection.processingONDELETEgroupX(True, Nothing, Nothing, Group(place, "FILE " & file), 1)
            ' The failed file's 4 bytes go to Item5 and its path to Item2 and the error log, while
            ' nothing counts as deleted.
            Assert.Equal(4L, result.Item5)
            Assert.Equal(0L, result.Item4)
            Assert.Contains(file, result.Item2)
            Assert.Contains(file, IO.File.ReadAllText(sysCore.getProgramSettingsDirectoryIn_AppDataRoaming() & "\errors.txt"))
            Assert.True(IO.File.Exists(file))
        End Using
    End Sub

    <Fact>
    Public Sub AStopRequestProcessesNothingMore()
        Using place As New TestPlace()
            Make(place.Root & "/d/a.bin")
            ' The stop flag is shared state, so it is cleared in Finally; otherwise later tests
            ' would process nothing.
            Detection.globalProcessingInterruptionFlag_STOP_NOW = True
            Try
                Assert.Equal(0L, Detection.processingONDELETEgroupX(True, Nothing, Nothing, Group(place, "FILES * NONE " & place.Root & "/d"), 1).Item3)
            Finally
                Detection.globalProcessingInterruptionFlag_STOP_NOW = False
            End Try
            Assert.True(IO.File.Exists(place.Root & "/d/a.bin"))
        End Using
    End Sub

    <Fact>
    Public Sub GroupRulesSelectionAndProblems()
        Using place As New TestPlace()
            ' GROUP-1 is PRO-only, GROUP-2 has an empty ADMIN-ONLY and is off by default, and
            ' GROUP-3 asks on selection.
            Dim plugin As String = place.Plugin("g", "[GENERAL]", "UID=G1", "[GROUP-1]", "PRO-ONLY=YES", "[GROUP-2]", "SELECTED-BY-DEFAULT=NO", "ADMIN-ONLY=", "[GROUP-3]",
                "ONSELECT-1=ASK Go on?")
            Assert.NotEqual("", Detection.isAny_PROBLEMS_ForProcessingOfThisGroup(1, plugin))
            ' An empty ADMIN-ONLY raises no problem.
            Assert.Equal("", Detection.isAny_PROBLEMS_ForProcessingOfThisGroup(2, plugin))
            ' Listing the UID in unavailablePrograms makes group 2 report a problem too. Resetting
            ' it to an empty array keeps later checks unaffected.
            Detection.unavailablePrograms = {"G1"}
            Assert.NotEqual("", Detection.isAny_PROBLEMS_ForProcessingOfThisGroup(2, plugin))
            Detection.unavailablePrograms = New String(-1) {}
            Assert.True(Detection.isCheckBoxSelected("G1", 1, plugin))
            Assert.False(Detection.isCheckBoxSelected("G1", 2, plugin))
            ' A saved Selected choice under UID_group overrides SELECTED-BY-DEFAULT=NO.
            sysCore.sSave("G1_2", "Selected", "Checkboxes")
            Assert.True(Detection.isCheckBoxSelected("G1", 2, plugin))

            ' Answers the ASK box with No as soon as it shows.
            Dim answer As New Timer With {.Interval = 300}
            AddHandler answer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms
                                            For Each b As Control In f.Controls
                                                ' Clicks the first No button on any open form,
                                                ' stopping itself first so that later boxes are not
                                                ' answered.
                                                If TypeOf b Is Button AndAlso b.Text.Replace("&", "") = "No" Then answer.Stop() : CType(b, Button).PerformClick() : Return
                                            Next
                                        Next
                                    End Sub
            answer.Start()
            ' Answering No to the ASK cancels group 3, while group 2 has no ONSELECT command and
            ' goes ahead.
            Assert.False(Detection.processingONSELECTgroup(plugin, 3))
            Assert.True(Detection.processingONSELECTgroup(plugin, 2))
        End Using
    End Sub

End Class
