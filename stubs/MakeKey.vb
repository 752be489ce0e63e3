' STAND-IN: the licence-key issuer (MakeKey) is not part of this source.
' This stand-in derives no key: it returns Nothing, so no typed key ever matches and
' frmRegLicence refuses every registration.
Public Module LicenceKeyIssuerStandIn
    Public Function MakeKey(ByVal mailAddress As String) As String
        Return Nothing
    End Function
End Module
