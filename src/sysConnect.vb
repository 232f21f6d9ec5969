''' <summary>
''' Framework connection: the protocolN starts, the update and feedback services and the links.
''' </summary>
Module sysConnect

    Public Function sysInitialization(ByVal form As Form) As Boolean
        Throw New NotImplementedException("issue 5")
    End Function

    Public Sub postInitialization(ByVal form As Form)
        Throw New NotImplementedException("issue 5")
    End Sub

    Public Function getURL(ByVal name As String, Optional ByVal extra As String = "") As String
        Throw New NotImplementedException("issue 5")
    End Function

    Public Sub pulse_CheckOrInvite_Subscription(ByVal form As Form)
        Throw New NotImplementedException("issue 5")
    End Sub

    Public Sub pulse_CheckOrInvite_PurchasePRO()
        Throw New NotImplementedException("issue 5")
    End Sub

    Public Sub pulse_CheckOrInvite_OfferOurOtherPrograms()
        Throw New NotImplementedException("issue 5")
    End Sub

    Public Sub pulse_CheckOrInvite_Feedback()
        Throw New NotImplementedException("issue 5")
    End Sub

End Module
