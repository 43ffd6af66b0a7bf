' Stand-in for System.Security.Cryptography.X509Certificates.X509CertificateLoader of .NET 9, which .NET Framework 4.8
' lacks: only the members that 017's C_BEVService and 024's ucPDF_Signature call. The package that brings it to .NET
' Framework (Microsoft.Bcl.Cryptography) rebuilds each PKCS#12 file before handing it on, and Mono's import refuses
' every rebuilt file; here the file goes to the framework's own X509Certificate2 and collection import. Compiled into
' CalbeTra.
Namespace Global.System.Security.Cryptography.X509Certificates

    Public NotInheritable Class X509CertificateLoader

        Private Sub New()
        End Sub

        Public Shared Function LoadCertificateFromFile(ByVal path As String) As X509Certificate2
            Return New X509Certificate2(path)
        End Function

        Public Shared Function LoadPkcs12FromFile(ByVal path As String, ByVal password As String, Optional ByVal keyStorageFlags As X509KeyStorageFlags = X509KeyStorageFlags.DefaultKeySet) As X509Certificate2
            Return New X509Certificate2(path, password, keyStorageFlags)
        End Function

        Public Shared Function LoadPkcs12CollectionFromFile(ByVal path As String, ByVal password As String, Optional ByVal keyStorageFlags As X509KeyStorageFlags = X509KeyStorageFlags.DefaultKeySet) As X509Certificate2Collection
            Dim certificates As New X509Certificate2Collection()
            certificates.Import(path, password, keyStorageFlags)
            Return certificates
        End Function

    End Class

End Namespace
