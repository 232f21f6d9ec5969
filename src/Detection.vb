Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

''' <summary>
''' The engine: detects the programs that plugins describe, measures and deletes their traces.
''' </summary>
Module Detection

    ''' <summary>
    ''' Folder whose .ini files getPluginPathByUID_scanPluginsFolder scans.
    ''' </summary>
    Public imagesFolder As String = ""
    Public pluginsFolder As String = ""
    ''' <summary>
    ''' Checked before each ONDELETE command and between files, sub-folders, registry values,
    ''' sub-keys and cookie rows. Once it is set, the group run stops at the next check and returns
    ''' what it has counted so far. Nothing in this module sets it back to False.
    ''' </summary>
    Public globalProcessingInterruptionFlag_STOP_NOW As Boolean = False
    ' Bytes done so far in the group being processed; the refresh timers add it to their totals.
    Public forProgressDataLabel As Long = 0
    ' UIDs of plugins that an UNAVAILABLE IFEXE rule bars in this run.
    Public unavailablePrograms() As String = New String(-1) {}

    ' DisplayName, InstallLocation and DisplayVersion of every uninstall record.
    Private uninstallRecords As New List(Of String())

    ''' <summary>
    ''' One group's run: items found, error lines and the three byte totals.
    ''' </summary>
    Private Class GroupRun
        Public deleteOn As Boolean
        ''' <summary>
        ''' Receives the name of each deletion step; it may be Nothing.
        ''' </summary>
        Public issueLabel As Label
        Public progressLabel As Label
        Public items As New StringBuilder()
        Public errors As New StringBuilder()
        ''' <summary>
        ''' Every item counts here. Deleted and failed grow only when deleteOn is set, so after a
        ''' deleting run found equals deleted plus failed.
        ''' </summary>
        Public found As Long
        Public deleted As Long
        Public failed As Long
        ''' <summary>
        ''' MinValue makes the first processItem call refresh the progress label at once.
        ''' </summary>
        Public lastRefresh As DateTime = DateTime.MinValue
    End Class

#Region "Detection"

    ''' <summary>
    ''' Must run before isSoftwareInstalled, whose UNINS rule searches only this cache. The cache is
    ''' cleared and rebuilt on each call from the native and WOW6432Node uninstall lists under both
    ''' the machine and the user hives. A list that is missing or throws is skipped without a
    ''' message, so the cache may hold only part of the records.
    ''' </summary>
    Public Sub collectUninstallRecords()
        uninstallRecords.Clear()
        For Each hive As RegistryKey In New RegistryKey() {Registry.LocalMachine, Registry.CurrentUser}
            For Each path As String In New String() {"Software\Microsoft\Windows\CurrentVersion\Uninstall", "Software\WOW6432Node\Microsoft\Windows\CurrentVersion\Uninstall"}
                Try
                    Using list As RegistryKey = hive.OpenSubKey(path)
                        If list Is Nothing Then Continue For
                        For Each name As String In list.GetSubKeyNames()
                            Using record As RegistryKey = list.OpenSubKey(name)
                                If record Is Nothing Then Continue For
                                ' Missing values become empty strings. Each entry is indexed as 0
                                ' name, 1 folder and 2 version, which is how isSoftwareInstalled
                                ' reads it.
                                uninstallRecords.Add(New String() {CStr(record.GetValue("DisplayName", "")), CStr(record.GetValue("InstallLocation", "")), CStr(record.GetValue("DisplayVersion", ""))})
                            End Using
                        Next
                    End Using
                Catch ex As Exception
                End Try
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs the plugin's detection rules in order; the first that finds the program gives its
    ''' folder and version. The version always holds a ".", since the start splits it there.
    ''' </summary>
    Public Function isSoftwareInstalled(ByVal path2plugin As String) As Tuple(Of Boolean, String, String)
        Dim uid As String = readINI("GENERAL", "UID", path2plugin, "")
        ' DoNOTdetect holds UIDs wrapped in dashes, so the UID 34 is barred by "-12-34-". A barred
        ' plugin reports not installed with version "0.0".
        If sGet("DoNOTdetect").IndexOf("-" & uid & "-") > -1 Then Return Tuple.Create(False, "", "0.0")
        ' A missing or non-numeric count gives 0, so no rule runs and the plugin reads as not
        ' installed.
        Dim rulesCount As Integer = CInt(Val(readINI("GENERAL", "DETECTION-RULES-COUNT", path2plugin, "0")))
        For i As Integer = 1 To rulesCount
            Dim command As String = readINI("DETECTION-RULES", "RULE-" & i & "-PARAMETER-COMMAND", path2plugin, "")
            Dim exe As String = readINI("DETECTION-RULES", "RULE-" & i & "-PARAMETER-EXE", path2plugin, "")
            ' Environment variables in P1 are expanded; EXE is used as written.
            Dim p1 As String = Environment.ExpandEnvironmentVariables(readINI("DETECTION-RULES", "RULE-" & i & "-PARAMETER-P1", path2plugin, ""))
            Select Case command
                Case "UNINS"
                    For Each record As String() In uninstallRecords
                        ' The first record whose DisplayName contains P1, ignoring case, wins. An
                        ' empty P1 would match every name, which is why its length is checked. The
                        ' folder returned is InstallLocation, which may be empty.
                        If Len(p1) > 0 And record(0).IndexOf(p1, StringComparison.OrdinalIgnoreCase) > -1 Then Return Tuple.Create(True, record(1), versionWithDot(record(2)))
                    Next
                Case "FILEX"
                    If Len(exe) > 0 And checkFile(p1 & "\" & exe) Then
                        Dim version As String = ""
                        Try
                            ' A file without a version resource leaves this empty or Nothing;
                            ' versionWithDot turns that into "0.0".
                            version = FileVersionInfo.GetVersionInfo(p1 & "\" & exe).FileVersion
                        Catch ex As Exception
                        End Try
                        Return Tuple.Create(True, p1, versionWithDot(version))
                    End If
                Case "FOLDX"
                    ' A folder rule proves only that the folder exists, so no version is known.
                    If Len(p1) > 0 And checkFolder(p1) Then Return Tuple.Create(True, p1, "0.0")
            End Select
        Next
        Return Tuple.Create(False, "", "0.0")
    End Function

    ''' <summary>
    ''' Examples: Nothing or "  " gives "0.0", "7" gives "7.0", and " 1.2 " gives "1.2".
    ''' </summary>
    Private Function versionWithDot(ByVal version As String) As String
        If version Is Nothing OrElse Len(version.Trim()) = 0 Then Return "0.0"
        If version.IndexOf(".") = -1 Then Return version.Trim() & ".0"
        Return version.Trim()
    End Function

    Public Function getPluginPathByUID_scanPluginsFolder(ByVal uid As String) As String
        ' Without this check, an empty uid would match a plugin that has no UID, because readINI
        ' then returns "".
        If Len(uid) = 0 Then Return ""
        ' The first .ini whose GENERAL UID equals uid exactly is returned.
        For Each plugin As String In Directory.GetFiles(pluginsFolder, "*.ini")
            If readINI("GENERAL", "UID", plugin, "") = uid Then Return plugin
        Next
        Return ""
    End Function

#End Region

#Region "Groups"

    ''' <summary>
    ''' The user's choice (section Checkboxes), else the group's SELECTED-BY-DEFAULT: empty means
    ''' selected.
    ''' </summary>
    Public Function isCheckBoxSelected(ByVal uid As String, ByVal groupCode As Integer, ByVal path2plugin As String) As Boolean
        ' The key joins the UID and the group code: UID 12, group 3 reads "12_3".
        Dim choice As String = sGet(uid & "_" & groupCode, "Checkboxes")
        If choice = "Selected" Then Return True
        If choice = "UnSelected" Then Return False
        ' Any non-empty SELECTED-BY-DEFAULT value, even "NO", makes the group unselected by
        ' default.
        Return Len(readINI("GROUP-" & groupCode, "SELECTED-BY-DEFAULT", path2plugin, "")) = 0
    End Function

    ''' <summary>
    ''' Empty when the group may be processed, else why not.
    ''' </summary>
    Public Function isAny_PROBLEMS_ForProcessingOfThisGroup(ByVal groupCode As Integer, ByVal path2plugin As String) As String
        ' The checks run in order, and the first that fails returns its translated message.
        If readINI("GROUP-" & groupCode, "ADMIN-ONLY", path2plugin, "") = "YES" And Not isRunningAsAdministrator() Then Return getTranslation("167")
        If readINI("GROUP-" & groupCode, "PRO-ONLY", path2plugin, "") = "YES" And Not softwareActivated Then Return getTranslation("C010")
        ' A plugin without a UID is looked up as "000".
        If Array.IndexOf(unavailablePrograms, readINI("GENERAL", "UID", path2plugin, "000")) > -1 Then Return getTranslation("192")
        Return ""
    End Function

    ''' <summary>
    ''' Runs the group's ONSELECT commands: ALERT shows its text, ASK answered No refuses the group.
    ''' </summary>
    Public Function processingONSELECTgroup(ByVal path2plugin As String, ByVal groupCode As Integer) As Boolean
        ' All 30 slots are read. Empty or unknown lines do nothing, so gaps are allowed.
        ' splitCommand pads its result, so parts(1) always exists, and a command with no text
        ' shows an empty box.
        For i As Integer = 1 To 30
            Dim parts() As String = splitCommand(readINI("GROUP-" & groupCode, "ONSELECT-" & i, path2plugin, ""))
            If parts(0) = "ALERT" Then MsgBox(parts(1), MsgBoxStyle.Information, softwareTitle)
            If parts(0) = "ASK" Then
                ' Any answer other than Yes refuses the group, even though earlier commands have
                ' already run.
                If MsgBox(parts(1), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, softwareTitle) <> MsgBoxResult.Yes Then Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Splits a command line into the command word, its fixed parameters and the rest (the path,
    ''' which may hold spaces). A line with a grave accent is split on it, else on single spaces.
    ''' </summary>
    Private Function splitCommand(ByVal line As String) As String()
        ' One grave accent anywhere switches the whole line to grave-accent splitting, so middle
        ' fields can hold spaces. Empty entries are kept, so two separators in a row give an empty
        ' field.
        Dim separator As String = If(line.Contains("`"), "`", " ")
        Dim command As String = line.Split(New String() {separator}, 2, StringSplitOptions.None)(0).Trim()
        Dim parameters As Integer = 0
        Select Case command
            ' The parameter count depends only on the command word; every other command has none,
            ' and its whole rest becomes parts(1).
            Case "FILES", "REGFOLDER" : parameters = 2
            Case "INI" : parameters = 3
            Case "REGTREE" : parameters = 4
            Case "FOLDER" : parameters = 5
        End Select
        ' Splitting into parameters + 2 pieces keeps the last piece whole. For example, "FILES
        ' *.log NONE C:\My Logs" gives FILES, *.log, NONE and C:\My Logs.
        Dim parts() As String = line.Split(New String() {separator}, parameters + 2, StringSplitOptions.None)
        ' Pads short lines so that callers can index up to parameters + 1. The padded entries are
        ' Nothing until the loop below turns them into "".
        ReDim Preserve parts(parameters + 1)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = If(parts(i), "").Trim()
        Next
        Return parts
    End Function

    ''' <summary>
    ''' A name passes when it fits the include list and not the exclude list. Lists hold
    ''' wildcards joined by "|"; "*" and ALL fit every name, NONE none.
    ''' </summary>
    Private Function fitsList(ByVal name As String, ByVal list As String) As Boolean
        ' An empty list splits into one empty pattern, which is skipped, so it fits no name.
        For Each pattern As String In list.Split("|"c)
            If pattern = "*" Or pattern = "ALL" Then Return True
            If pattern = "NONE" Or Len(pattern) = 0 Then Continue For
            ' Each wildcard becomes an anchored, case-insensitive regex, with * for any run and ?
            ' for one character. For example, "*.tmp" fits "A.TMP" but not "a.tmp.bak".
            If Regex.IsMatch(name, "^" & Regex.Escape(pattern).Replace("\*", ".*").Replace("\?", ".") & "$", RegexOptions.IgnoreCase) Then Return True
        Next
        Return False
    End Function

    Private Function passes(ByVal name As String, ByVal include As String, ByVal exclude As String) As Boolean
        ' With include "*" and exclude "*.dat", "x.log" passes and "x.dat" does not. An exclude of
        ' "NONE" blocks nothing.
        Return fitsList(name, include) And Not fitsList(name, exclude)
    End Function

    ''' <summary>
    ''' Measures (deleteOn False) or deletes the items of the group's ONDELETE-1..30 commands.
    ''' Returns the item lines, the error lines, and bytes found, deleted and failed.
    ''' </summary>
    Public Function processingONDELETEgroupX(ByVal deleteOn As Boolean, ByVal issueLabel As Label, ByVal progressLabel As Label, ByVal path2plugin As String, ByVal groupCode As Integer) As Tuple(Of String, String, Long, Long, Long)
        ' All state for this one call lives in run. The shared progress value starts at zero for
        ' the group.
        Dim run As New GroupRun With {.deleteOn = deleteOn, .issueLabel = issueLabel, .progressLabel = progressLabel}
        forProgressDataLabel = 0
        For i As Integer = 1 To 30
            If globalProcessingInterruptionFlag_STOP_NOW Then Exit For
            Dim line As String = readINI("GROUP-" & groupCode, "ONDELETE-" & i, path2plugin, "")
            If Len(line) = 0 Then Continue For
            Dim p() As String = splitCommand(line)
            ' The target is always the last field, with environment variables expanded. The middle
            ' parameters are used as written.
            Dim target As String = Environment.ExpandEnvironmentVariables(p(p.Length - 1))
            ' An exception from a command is recorded with its line, and the loop goes on with the
            ' next command. Failures of single items are caught inside processItem and do not
            ' reach this point.
            Try
                Select Case p(0)
                    Case "FILE"
                        If checkFile(target) Then processFile(target, run)
                    Case "FILES"
                        If checkFolder(target) Then
                            For Each file As String In Directory.GetFiles(target)
                                If globalProcessingInterruptionFlag_STOP_NOW Then Exit For
                                ' FILES looks only at files directly inside the target folder, not
                                ' at its sub-folders.
                                If passes(Path.GetFileName(file), p(1), p(2)) Then processFile(file, run)
                            Next
                        End If
                    Case "FOLDER"
                        ' p(2) to p(5) are the folder include and exclude lists, then the file
                        ' include and exclude lists. p(1) is not read.
                        If checkFolder(target) Then processFolder(target, p(2), p(3), p(4), p(5), run)
                    Case "REGPAIR"
                        ' Splits at the last backslash: HKCU\Software\App\Last gives the key
                        ' HKCU\Software\App and the value Last. A target with no backslash, or
                        ' only a leading one, is skipped.
                        Dim cut As Integer = target.LastIndexOf("\")
                        If cut > 0 Then processRegistryValues(target.Substring(0, cut), target.Substring(cut + 1), "NONE", run, True)
                    Case "REGFOLDER"
                        ' REGFOLDER covers only the values of this key, not its sub-keys.
                        processRegistryValues(target, p(1), p(2), run, False)
                    Case "REGTREE"
                        processRegistryTree(target, p(1), p(2), p(3), p(4), run)
                    Case "INI"
                        ' For INI, p(1) is the section, p(2) the key and p(3) the value, where
                        ' NULL stands for an empty string; the target is the file.
                        processIni(p(1), p(2), If(p(3) = "NULL", "", p(3)), target, run)
                    Case "COOKIES"
                        If checkFile(target) Then processCookies(target, run)
                End Select
            Catch ex As Exception
                run.errors.AppendLine(line & ": " & ex.Message)
            End Try
        Next
        ' Cleared once the loop ends, because the returned totals now carry this group's bytes.
        forProgressDataLabel = 0
        ' Only a deleting run adds to the stats and appends to errors.txt. A measuring run still
        ' returns its errors but writes nothing.
        If deleteOn Then
            addToStats(run.deleted)
            If run.errors.Length > 0 Then File.AppendAllText(getProgramSettingsDirectoryIn_AppDataRoaming() & "\errors.txt", run.errors.ToString())
        End If
        Return Tuple.Create(run.items.ToString(), run.errors.ToString(), run.found, run.deleted, run.failed)
    End Function

    ''' <summary>
    ''' Counts one item of the given size, deletes it when the run deletes, and notes a failure.
    ''' </summary>
    Private Sub processItem(ByVal name As String, ByVal size As Long, ByVal run As GroupRun, ByVal delete As Action)
        ' The size counts as found before deletion is tried, whatever the outcome.
        run.found += size
        run.items.AppendLine(name)
        If run.deleteOn Then
            Try
                ' delete runs at most once. On success its size moves to deleted; on an exception
                ' it moves to failed and the message is recorded instead of thrown, so one locked
                ' item does not stop the group.
                delete()
                run.deleted += size
            Catch ex As Exception
                run.failed += size
                run.errors.AppendLine(name & ": " & ex.Message)
            End Try
        End If
        ' Progress shows the bytes deleted during a deleting run and the bytes found during a
        ' measuring run.
        forProgressDataLabel = If(run.deleteOn, run.deleted, run.found)
        ' The label is redrawn at most about every 200 ms. DoEvents lets the window handle pending
        ' messages during the long loop.
        If (DateTime.Now - run.lastRefresh).TotalMilliseconds > 200 Then
            run.lastRefresh = DateTime.Now
            If run.progressLabel IsNot Nothing Then
                run.progressLabel.Text = giveNiceNumber(forProgressDataLabel)
                Application.DoEvents()
            End If
        End If
    End Sub

    Private Sub processFile(ByVal file As String, ByVal run As GroupRun)
        ' The length is read before processItem and outside its try, so an error here reaches the
        ' per-command handler in processingONDELETEgroupX.
        processItem(file, New FileInfo(file).Length, run, Sub() deleteFileSecurely(file, run.issueLabel))
    End Sub

    ''' <summary>
    ''' Files that pass the file lists, then the sub-folders that pass the folder lists, each
    ''' handled the same way; a deleting run removes sub-folders left empty.
    ''' </summary>
    Private Sub processFolder(ByVal folder As String, ByVal folderInclude As String, ByVal folderExclude As String, ByVal fileInclude As String, ByVal fileExclude As String, ByVal run As GroupRun)
        ' Files are handled first, then sub-folders depth first.
        For Each file As String In Directory.GetFiles(folder)
            If globalProcessingInterruptionFlag_STOP_NOW Then Exit Sub
            If passes(Path.GetFileName(file), fileInclude, fileExclude) Then processFile(file, run)
        Next
        For Each subFolder As String In Directory.GetDirectories(folder)
            If globalProcessingInterruptionFlag_STOP_NOW Then Exit Sub
            ' A sub-folder that fails the folder lists is skipped together with everything inside
            ' it.
            If passes(Path.GetFileName(subFolder), folderInclude, folderExclude) Then
                processFolder(subFolder, folderInclude, folderExclude, fileInclude, fileExclude, run)
                ' Checked after the recursion, so a sub-folder emptied by this run is removed,
                ' while one still holding other files or failed items stays. The target folder
                ' itself is never removed here.
                If run.deleteOn AndAlso Directory.GetFileSystemEntries(subFolder).Length = 0 Then
                    Try
                        Directory.Delete(subFolder)
                    Catch ex As Exception
                        ' A failed folder removal adds an error line but changes none of the byte
                        ' totals.
                        run.errors.AppendLine(subFolder & ": " & ex.Message)
                    End Try
                End If
            End If
        Next
    End Sub

#End Region

#Region "Secure deletion"

    Private Sub showIssue(ByVal issueLabel As Label, ByVal text As String)
        If issueLabel Is Nothing Then Exit Sub
        issueLabel.Text = text
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Passes of each overwrite method in the settings' list (Start.Load.vb).
    ''' </summary>
    Private Function algorithmPasses(ByVal algorithm As String) As Integer
        ' Unknown names, including an empty setting, give 0, and deleteFileSecurely then falls
        ' back to the numeric OverwriteContent-Level.
        Select Case algorithm
            Case "DOD 5220.22-M", "HMG Infosec Standard 5", "US AR380-19", "US 5020" : Return 3
            Case "Gutmann method" : Return 35
            Case "GOST R 50739-95" : Return 2
            Case "RCMP TSSIT OPS-II", "Schneier", "VSITR" : Return 7
            Case "CPRNG" : Return 1
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Deletes a file with the secure-deletion settings (Settings, secure deletion tab). With
    ''' sdelete.exe linked, it does the work and the other options are ignored.
    ''' </summary>
    Private Sub deleteFileSecurely(ByVal path2file As String, ByVal issueLabel As Label)
        Dim sdelete As String = getProgramSettingsDirectoryIn_AppDataRoaming() & "\sdelete.exe"
        If checkFile(sdelete) Then
            showIssue(issueLabel, "SDelete")
            ' Passes -p with SDelete-Level converted to a number (non-numeric text gives 0), then
            ' -q, then the quoted path.
            Dim info As New ProcessStartInfo(sdelete, "-p " & CInt(Val(sGet("SDelete-Level"))) & " -q """ & path2file & """") With {.UseShellExecute = False, .CreateNoWindow = True}
            Using p As Process = Process.Start(info)
                p.WaitForExit()
            End Using
            ' Success is judged only by whether the file is gone; the exit code is not read. The
            ' exception makes processItem count the file as failed.
            If checkFile(path2file) Then Throw New IOException("SDelete did not delete the file")
            Exit Sub
        End If
        Dim r As New Random()
        If sGet("SecureDeletion-Rename2random") = "Yes" Then
            showIssue(issueLabel, getTranslation("172"))
            ' The new name is the first 12 hex digits of a new GUID, in the same folder and
            ' without an extension. All later steps and the final delete use this path.
            Dim renamed As String = Path.GetDirectoryName(path2file) & "\" & Guid.NewGuid().ToString("N").Substring(0, 12)
            File.Move(path2file, renamed)
            path2file = renamed
        End If
        If sGet("SecureDeletion-SetOldDate") = "Yes" Then
            showIssue(issueLabel, getTranslation("174"))
            ' All three timestamps are set to the same fixed old date.
            File.SetCreationTime(path2file, New DateTime(1980, 1, 1))
            File.SetLastWriteTime(path2file, New DateTime(1980, 1, 1))
            File.SetLastAccessTime(path2file, New DateTime(1980, 1, 1))
        End If
        ' One read-write stream serves every write step. It is closed before File.Delete, which
        ' would otherwise find the file in use.
        Using content As New FileStream(path2file, FileMode.Open, FileAccess.ReadWrite)
            Dim length As Long = content.Length
            If sGet("SecureDeletion-WriteRandom2randomPlaces") = "Yes" And length > 0 Then
                showIssue(issueLabel, getTranslation("176"))
                ' The number of one-byte writes is Level percent of the length, and at least one.
                ' A 2,000-byte file at level 5 gets 2000 × 5 \ 100 = 100 random lower-case letters
                ' at random offsets, which may repeat.
                Dim places As Long = Math.Max(1, length * CInt(Val(sGet("WriteRandomCharactersToRandomPlaces-Level"))) \ 100)
                For i As Long = 1 To places
                    content.Position = CLng(Math.Floor(r.NextDouble() * length))
                    content.WriteByte(CByte(r.Next(97, 123)))
                Next
            End If
            If sGet("SecureDeletion-OverwriteAll") = "Yes" And length > 0 Then
                showIssue(issueLabel, getTranslation("177"))
                ' A named algorithm fixes the pass count: "Gutmann method" gives 35. An unknown
                ' name with level 0 still gives one pass.
                Dim passCount As Integer = algorithmPasses(sGet("OverwriteContent-Algorithm"))
                If passCount = 0 Then passCount = Math.Max(1, CInt(Val(sGet("OverwriteContent-Level"))))
                Dim block(65535) As Byte
                ' Each pass rewrites from offset 0 to the original length in random blocks of
                ' 65,536 bytes, with the last block cut to fit. A 100,000-byte file gets 65,536
                ' and then 34,464 bytes. Flush(True) pushes each pass to disk before the next one
                ' starts.
                For pass As Integer = 1 To passCount
                    content.Position = 0
                    Dim left As Long = length
                    While left > 0
                        r.NextBytes(block)
                        Dim n As Integer = CInt(Math.Min(left, block.Length))
                        content.Write(block, 0, n)
                        left -= n
                    End While
                    content.Flush(True)
                Next
            End If
            ' The steps are independent, so any of them can be on. Truncation comes last, after
            ' the overwrites.
            If sGet("SecureDeletion-EmptyFileContentAfterOverwrite") = "Yes" Then
                showIssue(issueLabel, getTranslation("173"))
                content.SetLength(0)
            End If
        End Using
        File.Delete(path2file)
    End Sub

#End Region

#Region "Registry, INI and cookies"

    ''' <summary>
    ''' Opens a key written as HKCU\... or HKLM\... (or with the long hive names).
    ''' </summary>
    Private Function openRegistryKey(ByVal keyPath As String, ByVal writable As Boolean) As RegistryKey
        ' The hive is the text before the first backslash, compared without regard to case. Only
        ' the current-user and local-machine hives are recognised; any other prefix, or a path
        ' with no backslash, returns Nothing.
        Dim cut As Integer = keyPath.IndexOf("\")
        If cut = -1 Then Return Nothing
        Dim hive As RegistryKey = Nothing
        Select Case keyPath.Substring(0, cut).ToUpper()
            Case "HKCU", "HKEY_CURRENT_USER" : hive = Registry.CurrentUser
            Case "HKLM", "HKEY_LOCAL_MACHINE" : hive = Registry.LocalMachine
        End Select
        If hive Is Nothing Then Return Nothing
        ' OpenSubKey returns Nothing for a missing key, which the callers treat as nothing to do.
        Return hive.OpenSubKey(keyPath.Substring(cut + 1), writable)
    End Function

    Private Function registryValueSize(ByVal key As RegistryKey, ByVal name As String) As Long
        Dim value As Object = key.GetValue(name)
        ' The size is the name length plus the value length: bytes for binary data, characters of
        ' the joined text for multi-strings, and characters of CStr otherwise. A DWORD 1234 named
        ' "Count" gives 5 + 4 = 9.
        If TypeOf value Is Byte() Then Return Len(name) + DirectCast(value, Byte()).Length
        If TypeOf value Is String() Then Return Len(name) + Len(String.Join("", DirectCast(value, String())))
        Return Len(name) + Len(CStr(value))
    End Function

    ''' <summary>
    ''' The values of a key that pass the lists (or, for REGPAIR, the one value named).
    ''' </summary>
    Private Sub processRegistryValues(ByVal keyPath As String, ByVal include As String, ByVal exclude As String, ByVal run As GroupRun, ByVal exactName As Boolean)
        ' The key is opened for writing only in a deleting run, so measuring needs read access
        ' only.
        Using key As RegistryKey = openRegistryKey(keyPath, run.deleteOn)
            If key Is Nothing Then Exit Sub
            For Each name As String In key.GetValueNames()
                If globalProcessingInterruptionFlag_STOP_NOW Then Exit Sub
                ' For REGPAIR only the one named value matches, ignoring case, and the exclude
                ' list is not consulted.
                If If(exactName, String.Equals(name, include, StringComparison.OrdinalIgnoreCase), passes(name, include, exclude)) Then
                    Dim valueName As String = name
                    ' The lambda uses the open key, so it only works inside this Using;
                    ' processItem calls it straight away.
                    processItem(keyPath & "\" & name, registryValueSize(key, name), run, Sub() key.DeleteValue(valueName))
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Values that pass the key lists in the key and in every sub-key that passes the folder lists;
    ''' a deleting run removes sub-keys left empty.
    ''' </summary>
    Private Sub processRegistryTree(ByVal keyPath As String, ByVal folderInclude As String, ByVal folderExclude As String, ByVal keysInclude As String, ByVal keysExclude As String, ByVal run As GroupRun)
        ' The values of this key are handled first, then its sub-keys depth first.
        processRegistryValues(keyPath, keysInclude, keysExclude, run, False)
        Dim subKeys() As String
        ' Sub-key names are read through a read-only handle that is closed before the recursion.
        Using key As RegistryKey = openRegistryKey(keyPath, False)
            If key Is Nothing Then Exit Sub
            subKeys = key.GetSubKeyNames()
        End Using
        For Each name As String In subKeys
            If globalProcessingInterruptionFlag_STOP_NOW Then Exit Sub
            If passes(name, folderInclude, folderExclude) Then
                processRegistryTree(keyPath & "\" & name, folderInclude, folderExclude, keysInclude, keysExclude, run)
                If run.deleteOn Then
                    ' After the subtree has been processed, a sub-key left with no values and no
                    ' sub-keys is deleted, and one that still has content is kept. Passing False
                    ' to DeleteSubKey means a key that is already gone raises no error.
                    Using key As RegistryKey = openRegistryKey(keyPath, True)
                        Using subKey As RegistryKey = key.OpenSubKey(name)
                            If subKey.ValueCount + subKey.SubKeyCount > 0 Then Continue For
                        End Using
                        key.DeleteSubKey(name, False)
                    End Using
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' A key of an INI file that holds another value than the one the command sets.
    ''' </summary>
    Private Sub processIni(ByVal section As String, ByVal key As String, ByVal value As String, ByVal file As String, ByVal run As GroupRun)
        If Not checkFile(file) Then Exit Sub
        ' The target value is the read default, so a missing key reads as equal and is skipped.
        Dim current As String = readINI(section, key, file, value)
        If current = value Then Exit Sub
        ' The size is the length of the current value. If the key holds "abc" and the command sets
        ' "", 3 bytes are counted, and deleting writes "".
        processItem(file & " [" & section & "] " & key, Len(current), run, Sub() writeINI(section, key, value, file))
    End Sub

    ''' <summary>
    ''' Cookie rows of a Chromium or Firefox database whose host does not end with a domain kept in
    ''' cookie-keeper.txt (Settings, cookie keeper).
    ''' </summary>
    Private Sub processCookies(ByVal database As String, ByVal run As GroupRun)
        ' Defaults to the Firefox table and switches to the Chromium table and host column when a
        ' cookies table exists.
        Dim table As String = "moz_cookies"
        Dim hostColumn As String = "host"
        If sqliteTableExists(database, "cookies") Then table = "cookies" : hostColumn = "host_key"
        Dim kept As New List(Of String)
        If checkFile(getProgramSettingsDirectoryIn_AppDataRoaming() & "\cookie-keeper.txt") Then
            For Each line As String In File.ReadAllLines(getProgramSettingsDirectoryIn_AppDataRoaming() & "\cookie-keeper.txt")
                ' Blank lines are ignored and every entry is trimmed.
                If Len(line.Trim()) > 0 Then kept.Add(line.Trim())
            Next
        End If
        For Each row As DataRow In sqliteRows(database, "SELECT rowid, " & hostColumn & ", name, value FROM " & table).Rows
            If globalProcessingInterruptionFlag_STOP_NOW Then Exit Sub
            Dim host As String = CStr(row(1))
            If kept.Exists(Function(domain) ("." & host.TrimStart("."c)).EndsWith("." & domain.TrimStart("."c), StringComparison.OrdinalIgnoreCase)) Then Continue For
            Dim rowid As Long = CLng(row(0))
            ' The size is the length of the name plus the length of the value, where a null value
            ' counts as 0. Each row is deleted by its rowid, passed to sqliteExecute for @p0, one
            ' statement per row.
            processItem(host & ": " & CStr(row(2)), Len(CStr(row(2))) + Len(CStr(If(IsDBNull(row(3)), "", row(3)))), run, Sub() sqliteExecute(database, "DELETE FROM " & table & " WHERE rowid = @p0", rowid))
        Next
    End Sub

#End Region

#Region "Stats and icons"

    Private Function statsFile() As String
        Return getProgramSettingsDirectoryIn_AppDataRoaming() & "\stats.txt"
    End Function

    ''' <summary>
    ''' Kilobytes deleted since the first run; stats.txt keeps them with decimals, so small
    ''' groups add up.
    ''' </summary>
    Public Function getStatsULong_InKiloBytes() As ULong
        ' Takes the floor of the stored decimal. Val always reads "." as the decimal point, which
        ' matches the invariant format that addToStats writes.
        Return CULng(Math.Floor(Val(readINI("STATS", "KB", statsFile(), "0"))))
    End Function

    Private Sub addToStats(ByVal bytes As Long)
        ' Zero or negative totals leave the file untouched.
        If bytes <= 0 Then Exit Sub
        ' Bytes are divided by 1000: a stored 10.5 plus 2,300 bytes becomes 12.8.
        Dim kilobytes As Double = Val(readINI("STATS", "KB", statsFile(), "0")) + bytes / 1000
        writeINI("STATS", "KB", kilobytes.ToString(Globalization.CultureInfo.InvariantCulture), statsFile())
    End Sub

    ''' <summary>
    ''' The plugin's icon (its .png) at the given size, greyed when the plugin has nothing to clean.
    ''' </summary>
    Public Function loadAPPicon(ByVal path2plugin As String, ByVal size As Integer, ByVal active As Boolean) As Image
        ' Created before loading, so a missing or broken .png still returns a blank image of the
        ' requested size.
        Dim icon As New Bitmap(size, size)
        Try
            ' Every ".ini" in the path is replaced, not only the extension.
            Using original As Image = Image.FromFile(path2plugin.Replace(".ini", ".png").Replace("\", "/"))
                Using g As Graphics = Graphics.FromImage(icon)
                    Dim attributes As New Imaging.ImageAttributes()
                    If Not active Then
                        ' For an inactive icon, each colour channel becomes 0.3 R + 0.59 G + 0.11
                        ' B, which gives a grey, and alpha is halved.
                        attributes.SetColorMatrix(New Imaging.ColorMatrix(New Single()() {
                            New Single() {0.3F, 0.3F, 0.3F, 0, 0}, New Single() {0.59F, 0.59F, 0.59F, 0, 0},
                            New Single() {0.11F, 0.11F, 0.11F, 0, 0}, New Single() {0, 0, 0, 0.5F, 0}, New Single() {0, 0, 0, 0, 1}}))
                    End If
                    ' The image is stretched to size × size whatever its aspect ratio.
                    g.DrawImage(original, New Rectangle(0, 0, size, size), 0, 0, original.Width, original.Height, GraphicsUnit.Pixel, attributes)
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return icon
    End Function

#End Region

End Module
