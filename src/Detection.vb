Imports System.IO

''' <summary>
''' The engine: detects the programs that plugins describe, measures and deletes their traces.
''' </summary>
Module Detection

    Public imagesFolder As String = ""
    Public pluginsFolder As String = ""
    Public globalProcessingInterruptionFlag_STOP_NOW As Boolean = False
    Public forProgressDataLabel As Long = 0
    Public unavailablePrograms() As String = New String(-1) {}

    Public Sub collectUninstallRecords()
        Throw New NotImplementedException("issue 3")
    End Sub

    Public Function isSoftwareInstalled(ByVal path2plugin As String) As Tuple(Of Boolean, String, String)
        Throw New NotImplementedException("issue 3")
    End Function

    Public Function isCheckBoxSelected(ByVal uid As String, ByVal groupCode As Integer, ByVal path2plugin As String) As Boolean
        Throw New NotImplementedException("issue 3")
    End Function

    Public Function isAny_PROBLEMS_ForProcessingOfThisGroup(ByVal groupCode As Integer, ByVal path2plugin As String) As String
        Throw New NotImplementedException("issue 3")
    End Function

    Public Function processingONSELECTgroup(ByVal path2plugin As String, ByVal groupCode As Integer) As Boolean
        Throw New NotImplementedException("issue 3")
    End Function

    Public Function processingONDELETEgroupX(ByVal deleteOn As Boolean, ByVal issueLabel As Label, ByVal progressLabel As Label, ByVal path2plugin As String, ByVal groupCode As Integer) As Tuple(Of String, String, Long, Long, Long)
        Throw New NotImplementedException("issue 3")
    End Function

    Public Function getStatsULong_InKiloBytes() As ULong
        Throw New NotImplementedException("issue 3")
    End Function

    Public Function loadAPPicon4wurmurder(ByVal path2plugin As String, ByVal size As Integer, ByVal active As Boolean) As Image
        Throw New NotImplementedException("issue 3")
    End Function

    Public Function getPluginPathByUID_scanPluginsFolder(ByVal uid As String) As String
        Throw New NotImplementedException("issue 3")
    End Function

End Module
