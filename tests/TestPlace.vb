<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program's settings (registry key and settings folder) and its Images and Plugins
''' folders at places of the tests' own, so a test run leaves the user's settings alone.
''' </summary>
Public Class TestPlace
    Implements IDisposable

    Public ReadOnly Root As String

    Public Sub New()
        Root = Path.Combine(Path.GetTempPath(), "cs-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Root & "/plugins")
        JupiterSettings.SCN = "clnspc-test-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Detection.imagesFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Images")
        Detection.pluginsFolder = Root & "/plugins"
    End Sub

    ''' <summary>
    ''' Writes a plugin file into the tests' plugins folder and returns its path.
    ''' </summary>
    Public Function Plugin(name As String, ParamArray lines() As String) As String
        Dim file As String = Detection.pluginsFolder & "/" & name & ".ini"
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\" & JupiterSettings.SCN, False)
            Directory.Delete(sysCore.getProgramSettingsDirectoryIn_AppDataRoaming(), True)
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub
End Class
