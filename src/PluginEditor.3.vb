Partial Public Class PluginEditor
    Inherits System.Windows.Forms.Form

    Private Sub loadDetectionRules()
        Throw New NotImplementedException("issue 6")
    End Sub

End Class
