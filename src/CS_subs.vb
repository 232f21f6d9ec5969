' Startup and UI helpers: two routines locate the Images and Plugins folders, preferring a folder
' beside the executable over a development tree two levels up and ending the application if
' neither exists. The group-title translator reads from Detection.imagesFolder, so
' detectImagesFolder must run before it. A tooltip helper attaches balloon tips to controls.
Imports System.IO
Imports System.Data.SQLite

Module CS_subs

    Public runningOnDevelopmentMachine As Boolean = False
    
    Public Function getTranslationOfGroupTitle(ByVal groupID As Integer, ByVal path2plugin As String) As String
        Dim localLanguage As String

        localLanguage = sysCore.getLanguage

        Dim groupTitle As String = sysCore.readINI("GROUP-" & groupID, "TITLE", path2plugin, "")

        ' English titles come back unchanged, with no lookup in a translation file.
        If localLanguage = "en" Then
            Return groupTitle
        End If

        If sysCore.checkFile(Detection.imagesFolder & "\groups-" & localLanguage & ".txt") = True Then
            Dim translated As String = ""
            ' Translation lines are keyed by the lowercase CRC32 string of the English title
            ' followed by "=".
            Dim trLine As String = LCase(sysCore.getCRC32string(groupTitle)) & "="

            Try
                Using sr As New StreamReader(Detection.imagesFolder & "\groups-" & localLanguage & ".txt")
                    Dim line As String
                    ' Reading continues past a match, so if several lines share the key, the last
                    ' one wins.
                    Do
                        line = sr.ReadLine()
                        If Not (line Is Nothing) Then
                            If (line.IndexOf(trLine) = 0) Then
                                ' Only the text between the first and second "=" is kept, so a
                                ' translation containing "=" gets cut short there.
                                translated = line.Split(Chr(61))(1)
                            End If
                        End If
                    Loop While Not (line Is Nothing)
                End Using
            Catch ex As Exception

            End Try

            ' If the file can't be read or has no match, translated stays empty and the INI title
            ' is returned.
            If Len(translated) > 0 Then
                groupTitle = translated
            End If
        End If

        Return groupTitle
    End Function

    Public Sub detectImagesFolder()
        If sysCore.checkFolder(Application.StartupPath & "\..\..\EXE-Images") = True Then Detection.imagesFolder = Application.StartupPath & "\..\..\EXE-Images"
        If sysCore.checkFolder(Application.StartupPath & "\..\..\EXE-Images") = True Then runningOnDevelopmentMachine = True
        ' This check runs last, so an Images folder beside the executable overrides the
        ' development path, though the development flag stays set.
        If sysCore.checkFolder(Application.StartupPath & "\Images") = True Then Detection.imagesFolder = Application.StartupPath & "\Images"
        ' End stops the whole application when no folder was found.
        If Len(Detection.imagesFolder) = 0 Then
            MsgBox("Unable to detect Images folder.", MsgBoxStyle.Critical, JupiterSettings.softwareTitle)
            End
        End If
    End Sub

    Public Sub detectPluginsfolder()
        If sysCore.checkFolder(Application.StartupPath & "\..\..\EXE-Plugins") = True Then Detection.pluginsFolder = Application.StartupPath & "\..\..\EXE-Plugins"
        If sysCore.checkFolder(Application.StartupPath & "\..\..\EXE-Plugins") = True Then runningOnDevelopmentMachine = True
        If sysCore.checkFolder(Application.StartupPath & "\Plugins") = True Then Detection.pluginsFolder = Application.StartupPath & "\Plugins"
        If Len(Detection.pluginsFolder) = 0 Then
            MsgBox("Unable to detect Plugins folder.", MsgBoxStyle.Critical, JupiterSettings.softwareTitle)
            End
        End If
    End Sub

    Public Sub bindToolTip(ByVal obj As Control, ByVal header As String, ByVal text As String)
        Try
            ' Each call creates a new ToolTip; the delays are in milliseconds.
            Dim cTT As New ToolTip
            cTT.ToolTipTitle = header
            cTT.UseFading = False
            cTT.UseAnimation = False
            cTT.IsBalloon = True
            cTT.ShowAlways = True
            cTT.AutoPopDelay = 5000
            cTT.InitialDelay = 1000
            cTT.ReshowDelay = 500
            cTT.IsBalloon = True
            cTT.SetToolTip(obj, text)
        Catch ex As Exception
        End Try
    End Sub


    Public RedCircle1 As Long
    Public RedCircle2 As Long

End Module
