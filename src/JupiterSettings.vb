''' <summary>
''' Module members are shared and reachable without qualification inside CleanSpace. Both hooks
''' below are empty, so today they add nothing to install or uninstall. Keep them even when empty,
''' and put only code that can run with no user present.
''' </summary>
Module JupiterSettings

    ' you should customize this string with your company name or something the like.
    ' Jupiter uses it to calculate certain locations where some data are stored for your program.
    Public SCN As String = "clnspc"

    ' this is the title of your product (shorter is better, 30 characters tops please)
    Public softwareTitle As String = "Clean Space"

    ' ============================================================================================================================================================
    ' INSTALL
    Public Sub systemExecutedDuringInstallation()
        ' DO NOT REMOVE
        ' this routine is executed by the installer, right before executing your own routine
        ' type Jupiter code that is to be executed during install here. make sure, however, that there are no modal dialogs being presented to the user.
    End Sub

    ' ============================================================================================================================================================
    ' UNINSTALL
    Public Sub systemExecutedDuringUninstall()
        ' DO NOT REMOVE
        ' this routine is executed by the uninstaller, right before executing your own routine
        ' type Jupiter code that is to be executed during uninstallation here. make sure, however, that there are no modal dialogs being presented to the user.
    End Sub

End Module
