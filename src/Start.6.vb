Partial Public Class Start
    Inherits System.Windows.Forms.Form

    ' Top of the next plugin panel in milerex.
    Private beltatec As Integer = 0

    Private Sub appStart_Tick(sender As Object, e As EventArgs) Handles appStart.Tick
        appStart.Enabled = False
        detectInstalledApps_loadCleanSpaceInterface()
        panelHide(panelSTARTING, Me)
        panelShow(panelDASHBOARD, Me)
        preCalculationStarter.Enabled = True
    End Sub

    Private Sub load_CS_interface_plugin(ByVal path2plugin As String, ByVal installPath As String, ByVal version As String)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub refreshGIFprocessing(ByVal show As Boolean, ByVal uid As String, ByVal path2plugin As String, ByVal panel As Panel, ByVal groupCode As Integer)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub showMessageAboutNewOrRemovedApp(ByVal path2plugin As String, ByVal isNew As Boolean)
        Throw New NotImplementedException("issue 4")
    End Sub

End Class
