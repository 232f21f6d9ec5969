' Stand-in for the Windows Script Host shell object ("WScript.Shell"), which is not on this
' machine. CreateObject("WScript.Shell") finds this class by its ProgId. A shortcut is saved as a
' small text file at its path, holding its target, working folder and arguments.
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell"), ComVisible(True)>
Public Class WScriptShell

    Public Function CreateShortcut(ByVal path As String) As WScriptShortcut
        Return New WScriptShortcut With {.FullName = path}
    End Function

End Class

<ComVisible(True)>
Public Class WScriptShortcut
    Public FullName As String
    Public TargetPath As String = ""
    Public WorkingDirectory As String = ""
    Public Arguments As String = ""

    Public Sub Save()
        IO.File.WriteAllText(FullName, "TargetPath=" & TargetPath & vbCrLf & "WorkingDirectory=" & WorkingDirectory & vbCrLf & "Arguments=" & Arguments & vbCrLf)
    End Sub
End Class
