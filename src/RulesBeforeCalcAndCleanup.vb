' Reads up to 30 numbered rules from a plugin's INI file and checks whether the executables they
' name are running. In removal mode only "CLOSE EXE" rules are used, otherwise only "UNAVAILABLE
' IFEXE" rules, and each match passes the rest of the rule text to rule_CloseThisApp. That
' function uses the three flags to refuse, close automatically or ask the user, and closing asks
' the window to close, polls for up to three seconds and then kills the process. The overall
' result is True only if every matched app ends up not running.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Win32
Imports System.Math
Imports System.Threading

Module RulesBeforeCalcAndCleanup

    Public Function runRulesBeforeCalcAndCleanup_returnsMayItBeProcessed(pluginFullPath As String, removalMode_notJustPreCalc As Boolean, autoShutDown As Boolean, askShutDown As Boolean, skipRunningDontTryToClose As Boolean) As Boolean
        ' Falls back to "???" when the INI has no TITLE, so messages still have a prefix.
        Dim pluginName As String = readINI("GENERAL", "TITLE", pluginFullPath, "???")
        Dim success As Boolean = True

        'Beehaviour rule to close this application
        For i As Integer = 1 To 30
            ' Keys RULE-1 to RULE-30 are read, and empty or missing keys are skipped, so numbering
            ' may have gaps but anything past 30 is ignored.
            Dim ruleCheck As String = readINI("CLOSE-BEFORE-CLEANUP", "RULE-" & i, pluginFullPath, "")

            If Len(ruleCheck) > 0 Then
                Dim arrOfWords() As String = ruleCheck.Split(" ")

                If removalMode_notJustPreCalc = True Then
                    If arrOfWords(0) = "CLOSE" And arrOfWords(1) = "EXE" Then

                        ' Words from index 2 onward are rejoined with single spaces, so "CLOSE EXE
                        ' my app.exe" yields "my app.exe".
                        Dim typeOfAppToShutdown As String = getWordsTillTheEndOfArray(arrOfWords, 2)
                        ' The rule call comes before "And success", so every matching rule still
                        ' runs after an earlier failure.
                        success = rule_CloseThisApp(autoShutDown, askShutDown, skipRunningDontTryToClose, typeOfAppToShutdown, pluginFullPath, pluginName) And success
                    End If
                End If

                If removalMode_notJustPreCalc = False Then
                    If arrOfWords(0) = "UNAVAILABLE" And arrOfWords(1) = "IFEXE" Then

                        Dim typeOfAppToShutdown As String = getWordsTillTheEndOfArray(arrOfWords, 2)
                        success = rule_CloseThisApp(autoShutDown, askShutDown, skipRunningDontTryToClose, typeOfAppToShutdown, pluginFullPath, pluginName) And success
                    End If
                End If
            End If

        Next i

        Return success
    End Function

    ''' <summary>
    ''' Example: for {"CLOSE","EXE","a","b"} with startPosition 2 the loop builds "a b " and the
    ''' trim returns "a b"; a start past the end returns "".
    ''' </summary>
    Private Function getWordsTillTheEndOfArray(arr As Array, startPosition As Integer) As String
        Dim dictOfWords As String = ""
        Dim counter As Integer = 0

        For Each oneWord As String In arr
            If counter >= startPosition Then
                dictOfWords = dictOfWords & oneWord & " "
            End If

            counter = counter + 1
        Next

        ' Drops the single trailing space added after the last word.
        If Len(dictOfWords) > 0 Then dictOfWords = dictOfWords.Substring(0, Len(dictOfWords) - 1)
        Return dictOfWords
    End Function

    Public Function rule_CloseThisApp(autoShutDown As Boolean, askShutDown As Boolean, skipRunningDontTryToClose As Boolean, appName As String, path2plugin As String, programTitle As String) As Boolean
        ' The logo is expected beside the INI file, with the same name and a .png extension.
        Dim pathToProgramLogo As String = path2plugin.Replace(".ini", ".png")

        'If app isn't open
        If isAppOnline(appName) = False Then
            ' An app that is not running never blocks processing.
            Return True
        End If

        'Don't even try to close it
        If skipRunningDontTryToClose = True Then
            ' A running app with this flag set makes the rule fail without any attempt to close
            ' it.
            Return False
        End If

        'AutoShutdown all applications that keep open data files
        If autoShutDown = True Then
            Dim success As Boolean = closeThisApp(appName)
            If success = False Then MsgBox(programTitle & ": " & getTranslation("160"), MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)
            Return success
        End If

        'this command cannot be undone automatically. ask the user before doing it.
        If askShutDown = True Then
            Dim dialogBox As New sysMsgBox
            dialogBox.textHeader = getTranslation("109") & " " & programTitle
            dialogBox.textMessage = getTranslation("100")
            dialogBox.someImage = Image.FromFile(pathToProgramLogo.Replace("\", "/"))
            dialogBox.button1text = getTranslation("108")
            dialogBox.button2text = getTranslation("107")
            dialogBox.button2show = True
            dialogBox.button3show = False
            dialogBox.textfieldShow = False
            dialogBox.checkboxShow = True
            dialogBox.checkboxText = getTranslation("109") & " (auto)"
            dialogBox.checkboxSelection = True

            Dim result As DialogResult = dialogBox.ShowDialog()
            dialogBox.Dispose()
            dialogBox.someImage.Dispose()

            ' OK counts only while the checkbox stays ticked; unticking it, or cancelling, leaves
            ' the app running and returns False.
            If result = DialogResult.OK And dialogBox.checkboxSelection = True Then
                Dim success As Boolean = closeThisApp(appName)
                If success = False Then MsgBox(programTitle & ": " & getTranslation("160"), MsgBoxStyle.Exclamation, JupiterSettings.softwareTitle)
                Return success

            ElseIf result = DialogResult.Cancel Then
                Return False
            Else
                Return False
            End If
        End If

        ' With neither autoShutDown nor askShutDown set, a running app makes the rule fail.
        Return False
    End Function


    Private Function closeThisApp(app As String) As Boolean
        ' Processes are matched on their uppercased main module file name, so app must include the
        ' extension, such as "NAME.EXE".
        Dim allApps() As Process = Process.GetProcesses()
        app = UCase(app)

        For Each one As Process In allApps
            Dim moduleName As String = ""

            Try
                ' Reading MainModule can throw for some processes, and those are treated as
                ' non-matching.
                moduleName = one.MainModule.ModuleName.ToUpper
            Catch ex As Exception
                moduleName = ""
            End Try

            If Len(moduleName) > 0 And moduleName = app Then
                Try
                    one.CloseMainWindow()
                Catch ex As Exception
                End Try

                'checks whether the app is still running after 1, 2 and 3 seconds.
                'if app didn't react at all and didn't respond to CloseMainWindow() - we will kill it
                waitFewSeconds(1000)
                If isAppOnline(app) = True Then waitFewSeconds(1000)
                If isAppOnline(app) = True Then waitFewSeconds(1000)

                If isAppOnline(app) = True Then
                    Try
                        one.Kill()
                    Catch ex As Exception
                    End Try

                    waitFewSeconds(2000)
                End If
                ' Only the first matching process is closed, but the final check scans all
                ' processes, so a second running instance makes the result False.
                Exit For
            End If
        Next

        'checks if app is closed
        If isAppOnline(app) = True Then Return False Else Return True
    End Function

    Private Sub waitFewSeconds(milliseconds As Integer)
        ' With Option Strict Off the division converts to Integer, so 1000 ms gives 100 steps of
        ' 10 ms, and DoEvents keeps the UI responsive while waiting.
        For i As Integer = 1 To milliseconds / 10
            Thread.Sleep(10)
            Application.DoEvents()
        Next
    End Sub

    Private Function isAppOnline(app As String) As Boolean
        app = UCase(app)

        For Each one As Process In Process.GetProcesses
            Dim moduleName As String = ""

            Try
                moduleName = one.MainModule.ModuleName.ToUpper
            Catch ex As Exception
                moduleName = ""
            End Try
            ' Each Process object is disposed once its name has been read, before the name is
            ' compared.
            one.Dispose()

            If Len(moduleName) > 0 And moduleName = app Then
                Return True
            End If
        Next

        Return False
    End Function

End Module
