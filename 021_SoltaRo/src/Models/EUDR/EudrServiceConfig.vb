' Holds connection and identity settings for the web service, with defaults of version V3,
' certificate checking off and an OperatorAccessIdentifier body identity.
Namespace Models.EUDR
Public Class EudrServiceConfig
    Public Property Username As String
    Public Property AuthKey As String
    Public Property WebServiceClientId As String
    Public Property ServiceUrl As String
    Public Property ServiceVersion As String = "V3"
    Public Property CheckCertificate As Boolean = False

    Public Property BodyIdentityKind As String = "OperatorAccessIdentifier"
    Public Property BodyIdentityValue As String = ""

End Class
End Namespace
