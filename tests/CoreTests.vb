''' <summary>
''' Checks sysCore's translation fallback, INI reading and writing, sectioned settings, number
''' grouping and CRC-32 text. The first three tests run inside a TestPlace Using block, which is
''' disposed when each test ends.
''' </summary>
Public Class CoreTests

    <Fact>
    Public Sub TranslationFallsBackToEnglishAndToTheCode()
        Using place As New TestPlace()
            ' "xx" is a language with no translations, so lookups must fall through to English.
            sysCore.sSave("Language", "xx")
            Assert.Equal("Settings", sysCore.getTranslation("119"))
            ' A code found in no language comes back unchanged.
            Assert.Equal("NO-SUCH-CODE", sysCore.getTranslation("NO-SUCH-CODE"))
            ' An empty Language setting is expected to resolve to English.
            sysCore.sSave("Language", "")
            Assert.Equal("English", sysCore.langNameConvertor(sysCore.getLanguage()))
        End Using
    End Sub

    <Fact>
    Public Sub IniWritesReadsAndDeletesASection()
        Using place As New TestPlace()
            Dim file As String = place.Root & "/a.ini"
            sysCore.writeINI("GROUP-1", "TITLE", "One", file)
            sysCore.writeINI("GROUP-2", "TITLE", "Two", file)
            sysCore.writeINI("GROUP-1", "CHECKLIST", "x = y", file)
            ' A second write to the same key is expected to win.
            sysCore.writeINI("GROUP-1", "TITLE", "First", file)
            ' Section and key names are matched regardless of case here.
            Assert.Equal("First", sysCore.readINI("group-1", "title", file, "?"))
            Assert.Equal("x = y", sysCore.readINI("GROUP-1", "CHECKLIST", file))
            Assert.Equal("?", sysCore.readINI("GROUP-1", "MISSING", file, "?"))
            ' A null key and value drop the whole GROUP-1 section, while GROUP-2 stays.
            sysCore.WritePrivateProfileString("GROUP-1", Nothing, Nothing, file)
            sysCore.FlushPrivateProfileString(0, 0, 0, file)
            Assert.Equal("gone", sysCore.readINI("GROUP-1", "TITLE", file, "gone"))
            Assert.Equal("Two", sysCore.readINI("GROUP-2", "TITLE", file))
            ' A missing file yields the given default.
            Assert.Equal("0", sysCore.readINI("GENERAL", "GROUPS-COUNT", place.Root & "/none.ini", "0"))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsRoundTripInSections()
        Using place As New TestPlace()
            Assert.Equal("", sysCore.sGet("Detected", "Apps Detection"))
            sysCore.sSave("Detected", "a.ini|", "Apps Detection")
            ' The Long is saved as its text in the default section, apart from the Apps Detection
            ' entry of the same name.
            sysCore.sSave("Detected", 42L)
            Assert.Equal("a.ini|", sysCore.sGet("Detected", "Apps Detection"))
            Assert.Equal("42", sysCore.sGet("Detected"))
        End Using
    End Sub

    <Fact>
    Public Sub NumbersAreGroupedBySpaces()
        Assert.Equal("1 234 567", sysCore.giveNiceNumber(1234567L))
        Assert.Equal("999", sysCore.giveNiceNumber(999))
        ' Int truncates 2500.7 to 2500, so no fraction shows.
        Assert.Equal("2 500", sysCore.giveNiceNumber(Int(2500.7)))
        ' "123456789" is the usual CRC-32 check input, and the hash is expected in lower-case hex.
        Assert.Equal("cbf43926", sysCore.getCRC32string("123456789"))
    End Sub

End Class
