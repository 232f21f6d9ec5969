Imports System.IO
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Framework core: settings, INI files, translations and small helpers that every window uses.
''' </summary>
Module sysCore

    ''' <summary>
    ''' Set only by a real activation. Nothing in the program sets it.
    ''' </summary>
    Public softwareActivated As Boolean = False

    ''' <summary>
    ''' Cache key of the loaded translations: the language code followed by the images folder, e.g.
    ''' "de" and "C:\img" give "deC:\img". A change of either makes getTranslation reload.
    ''' </summary>
    Private translationsLanguage As String = ""
    ''' <summary>
    ''' Code-to-text table read from one lang-*.txt file; Nothing until the first getTranslation
    ''' call.
    ''' </summary>
    Private translations As Dictionary(Of String, String) = Nothing

#Region "Settings"

    ''' <summary>
    ''' Registry path under HKEY_CURRENT_USER for sGet and sSave: an empty section gives
    ''' Software\&lt;SCN&gt;, and a section "X" gives Software\&lt;SCN&gt;\X.
    ''' </summary>
    Private Function settingsKeyPath(ByVal section As String) As String
        If Len(section) = 0 Then Return "Software\" & SCN
        Return "Software\" & SCN & "\" & section
    End Function

    ''' <summary>
    ''' Reads a value saved by sSave. A missing value or key gives "".
    ''' </summary>
    Public Function sGet(ByVal key As String, Optional ByVal section As String = "") As String
        ' Any registry error, such as denied access, also reads as "", so callers cannot tell a
        ' failure from an unset value.
        Try
            Using rk As RegistryKey = Registry.CurrentUser.OpenSubKey(settingsKeyPath(section))
                If rk Is Nothing Then Return ""
                Dim v As Object = rk.GetValue(key)
                If v Is Nothing Then Return ""
                ' sSave always stores text, so CStr gives back what was saved; a value of another
                ' kind written by other means is converted by CStr.
                Return CStr(v)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub sSave(ByVal key As String, ByVal value As Object, Optional ByVal section As String = "")
        ' CreateSubKey opens the key, or creates it with any missing parents; errors are not
        ' caught here and reach the caller.
        Using rk As RegistryKey = Registry.CurrentUser.CreateSubKey(settingsKeyPath(section))
            ' Values are stored as strings: sSave("UpdateAvailable", 2) writes "2", which
            ' whichUPDATEavailable turns back into a number with Val.
            rk.SetValue(key, CStr(value))
        End Using
    End Sub

    Public Function getProgramSettingsDirectoryIn_AppDataRoaming() As String
        Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & SCN
        ' Creates the folder under the roaming application data on first use, so callers can write
        ' files into the returned folder at once.
        If Not checkFolder(folder) Then Directory.CreateDirectory(folder)
        Return folder
    End Function

#End Region

#Region "INI files"

    Private Function iniLines(ByVal file As String) As List(Of String)
        ' A missing file reads as no lines, which readINI turns into the default and
        ' WritePrivateProfileString into a new file.
        If Not checkFile(file) Then Return New List(Of String)
        Return New List(Of String)(IO.File.ReadAllLines(file))
    End Function

    ''' <summary>
    ''' Index of the "[section]" line, or -1. Names compare without case, as Windows does.
    ''' </summary>
    Private Function iniSectionLine(ByVal lines As List(Of String), ByVal section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            ' Spaces around the header line are ignored. Only the first matching header counts, so
            ' a second copy of a section is never seen.
            If String.Equals(lines(i).Trim(), "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Index of the "key=" line inside the section that starts at sectionLine, or -1. The
    ''' second result is the line where the section ends.
    ''' </summary>
    Private Function iniKeyLine(ByVal lines As List(Of String), ByVal sectionLine As Integer, ByVal key As String, ByRef sectionEnd As Integer) As Integer
        Dim found As Integer = -1
        ' With no later "[" line, the section runs to the end of the file.
        sectionEnd = lines.Count
        For i As Integer = sectionLine + 1 To lines.Count - 1
            Dim line As String = lines(i).Trim()
            ' Any trimmed line beginning with "[" ends the section, whether or not it is a
            ' well-formed header.
            If line.StartsWith("[") Then sectionEnd = i : Exit For
            Dim eq As Integer = line.IndexOf("=")
            ' The scan goes on after a match so that sectionEnd is still found, and only the first
            ' matching key counts. eq > 0 skips lines with no "=" or starting with "=". Because
            ' the line is trimmed, a matched name is never empty, so a key of "" never matches.
            If found = -1 And eq > 0 AndAlso String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then found = i
        Next
        Return found
    End Function

    Public Function readINI(ByVal section As String, ByVal key As String, ByVal file As String, Optional ByVal defaultValue As String = "") As String
        Try
            Dim lines As List(Of String) = iniLines(file)
            Dim s As Integer = iniSectionLine(lines, section)
            If s = -1 Then Return defaultValue
            Dim sectionEnd As Integer
            Dim k As Integer = iniKeyLine(lines, s, key, sectionEnd)
            If k = -1 Then Return defaultValue
            Dim line As String = lines(k)
            ' The value is everything after the first "=", trimmed: "Path = a=b " gives "a=b".
            Return line.Substring(line.IndexOf("=") + 1).Trim()
        Catch ex As Exception
            ' A read error, such as a locked file, gives the default instead of an exception.
            Return defaultValue
        End Try
    End Function

    Public Sub writeINI(ByVal section As String, ByVal key As String, ByVal value As String, ByVal file As String)
        ' Goes through the routine below, so every write rewrites the whole file.
        WritePrivateProfileString(section, key, value, file)
    End Sub

    ''' <summary>
    ''' Writes key=value in section. A Nothing key removes the whole section, a Nothing value
    ''' removes the key.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal section As String, ByVal key As String, ByVal value As String, ByVal file As String) As Boolean
        Dim lines As List(Of String) = iniLines(file)
        Dim s As Integer = iniSectionLine(lines, section)
        Dim sectionEnd As Integer
        If key Is Nothing Then
            If s = -1 Then Return True
            ' The key "" never matches a line, so this call is made only to get sectionEnd.
            iniKeyLine(lines, s, "", sectionEnd)
            ' Removes the header and every line up to the next "[" line, blank lines included.
            lines.RemoveRange(s, sectionEnd - s)
        ElseIf s = -1 Then
            If value Is Nothing Then Return True
            ' A new section is appended at the end of the file with no blank line before it.
            lines.Add("[" & section & "]")
            lines.Add(key & "=" & value)
        Else
            Dim k As Integer = iniKeyLine(lines, s, key, sectionEnd)
            If value Is Nothing Then
                ' Removing a key that is not there still rewrites the file unchanged.
                If k > -1 Then lines.RemoveAt(k)
            ElseIf k > -1 Then
                lines(k) = key & "=" & value
            Else
                ' A new key goes after the section's last non-empty line.
                Dim at As Integer = sectionEnd
                ' For the lines "[A]", "x=1", "", "[B]": s = 0 and sectionEnd = 3, and the blank
                ' line moves at to 2. So y=2 lands after x=1, and the blank line stays before [B].
                ' The s + 1 bound keeps the insert below the header.
                While at > s + 1 AndAlso lines(at - 1).Trim() = ""
                    at -= 1
                End While
                lines.Insert(at, key & "=" & value)
            End If
        End If
        ' Written in one call; unlike in readINI, exceptions here reach the caller.
        IO.File.WriteAllLines(file, lines.ToArray())
        Return True
    End Function

    ''' <summary>
    ''' Files are written through at once, so there is nothing to flush.
    ''' </summary>
    Public Function FlushPrivateProfileString(ByVal section As Integer, ByVal key As Integer, ByVal value As Integer, ByVal file As String) As Boolean
        Return True
    End Function

#End Region

#Region "Translations"

    Public Function getLanguage() As String
        ' A saved choice wins even when no file exists for it; getTranslation then falls back to
        ' English.
        Dim lang As String = sGet("Language")
        If Len(lang) > 0 Then Return lang
        lang = Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName
        ' The system language is used only when a lang file for it exists in the images folder.
        If checkFile(Detection.imagesFolder & "\lang-" & lang & ".txt") Then Return lang
        Return "en"
    End Function

    Public Function langNameConvertor(ByVal lang As String) As String
        Select Case lang
            ' Only "en" has a display name here; any other code is returned as it is.
            Case "en" : Return "English"
        End Select
        Return lang
    End Function

    ''' <summary>
    ''' Text for a code in the current language; a language without a file falls back to English,
    ''' and a code without text gives the code itself.
    ''' </summary>
    Public Function getTranslation(ByVal code As String) As String
        Dim lang As String = getLanguage()
        ' Checked again because a saved language may have no file.
        If Not checkFile(Detection.imagesFolder & "\lang-" & lang & ".txt") Then lang = "en"
        ' Reloads only when no table exists yet, or when the language or the images folder changed
        ' since the last load.
        If translations Is Nothing Or translationsLanguage <> lang & Detection.imagesFolder Then
            translations = New Dictionary(Of String, String)
            translationsLanguage = lang & Detection.imagesFolder
            If checkFile(Detection.imagesFolder & "\lang-" & lang & ".txt") Then
                ' Read as UTF-8. If the English file is missing too, the table stays empty and
                ' every code comes back unchanged.
                For Each line As String In IO.File.ReadAllLines(Detection.imagesFolder & "\lang-" & lang & ".txt", Encoding.UTF8)
                    Dim eq As Integer = line.IndexOf("=")
                    ' Split at the first "=", so a text may itself contain "=". A repeated code
                    ' keeps its last line, and the code part is not trimmed.
                    If eq > 0 Then translations(line.Substring(0, eq)) = line.Substring(eq + 1)
                Next
            End If
        End If
        If translations.ContainsKey(code) Then Return translations(code)
        Return code
    End Function

#End Region

#Region "Files and numbers"

    Public Function checkFile(ByVal path As String) As Boolean
        Return File.Exists(path)
    End Function

    Public Function checkFolder(ByVal path As String) As Boolean
        Return Directory.Exists(path)
    End Function

    Public Sub killFileIfExists(ByVal path As String)
        Try
            ' Any delete failure, such as a file in use, is ignored.
            If checkFile(path) Then File.Delete(path)
        Catch ex As Exception
        End Try
    End Sub

    Public Function getCRC32string(ByVal text As String) As String
        ' Reflected CRC-32 (polynomial EDB88320, start value all ones, final inversion) over the
        ' UTF-8 bytes; "123456789" gives "cbf43926".
        Dim crc As UInteger = &HFFFFFFFFUI
        For Each b As Byte In Encoding.UTF8.GetBytes(text)
            crc = crc Xor b
            For i As Integer = 1 To 8
                If (crc And 1UI) = 1UI Then crc = (crc >> 1) Xor &HEDB88320UI Else crc = crc >> 1
            Next
        Next
        ' Eight lowercase hex digits, zero-padded.
        Return (Not crc).ToString("x8")
    End Function

    ''' <summary>
    ''' Whole number with its digits grouped by spaces: 1234567 gives "1 234 567".
    ''' </summary>
    Public Function giveNiceNumber(ByVal number As Object) As String
        ' A copy of the invariant format, so the shared invariant culture is not changed and the
        ' group size stays three.
        Dim nfi As Globalization.NumberFormatInfo = CType(Globalization.CultureInfo.InvariantCulture.NumberFormat.Clone(), Globalization.NumberFormatInfo)
        nfi.NumberGroupSeparator = " "
        ' Truncate drops the fraction toward zero: 1234.9 gives "1 234", and -1234.9 gives "-1
        ' 234". CDec throws on a value that is not numeric.
        Return Math.Truncate(CDec(number)).ToString("#,0", nfi)
    End Function

    Public Function getUnixTime(ByVal moment As DateTime) As Long
        ' DateTime subtraction ignores Kind, so moment is taken as UTC and callers pass
        ' Date.UtcNow. Floor makes a fractional second count down, also before 1970.
        Return CLng(Math.Floor((moment - New DateTime(1970, 1, 1)).TotalSeconds))
    End Function

#End Region

#Region "Program"

    Public Function getApplicationVersion(Optional ByVal full As Boolean = False) As String
        Dim v As Version = Reflection.Assembly.GetExecutingAssembly().GetName().Version
        If full Then Return v.Major & "." & v.Minor & "." & v.Build
        Return v.Major & "." & v.Minor
    End Function

    Public Function isRunningAsAdministrator() As Boolean
        Try
            Dim principal As New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent())
            ' Checks the current token for the Administrator role; any failure reads as not an
            ' administrator.
            Return principal.IsInRole(Security.Principal.WindowsBuiltInRole.Administrator)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Update level found by the last update check (2 and 3: a newer version); 0 when none.
    ''' </summary>
    Public Function whichUPDATEavailable() As Integer
        ' Val reads "" or non-numeric text as 0, so before any check the level is 0.
        Return CInt(Val(sGet("UpdateAvailable")))
    End Function

    ''' <summary>
    ''' An identifier of this computer and user, the same on every run.
    ''' </summary>
    Public Function PCID() As String
        ' A CRC of the machine and user names, so it changes when either name changes and can
        ' collide between computers.
        Return getCRC32string(Environment.MachineName & "|" & Environment.UserName)
    End Function

    Public Sub panelHide(ByVal panel As Control, ByVal form As Form)
        panel.Visible = False
    End Sub

    Public Sub panelShow(ByVal panel As Control, ByVal form As Form)
        ' Moved to the top-left corner of its parent and brought in front of its siblings.
        panel.Location = New Point(0, 0)
        panel.Visible = True
        panel.BringToFront()
    End Sub

    Public Sub createAppShortcut(ByVal lnkFile As String, ByVal folder As String, ByVal exeName As String, ByVal arguments As String)
        ' Late-bound COM object found by its ProgId. Each member below is resolved at run time, so
        ' a misspelt name fails only when it is called.
        Dim shell As Object = CreateObject("WScript.Shell")
        Dim shortcut As Object = shell.CreateShortcut(lnkFile)
        ' The target is folder\exeName, and the working folder is set to that same folder.
        shortcut.TargetPath = folder & "\" & exeName
        shortcut.WorkingDirectory = folder
        shortcut.Arguments = arguments
        shortcut.Save()
    End Sub

#End Region

End Module
