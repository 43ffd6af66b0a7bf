''' <summary>
''' Host url of an FtpClient (FtpClient reads GetUrl, SetUrl, UrlHost and IsRootDirectory).
''' </summary>
Public Class FtpDirectory

    Private Shared ReadOnly _slashes() As Char = {"/"c, "\"c}
    Private _url As String = ""

    Public Function GetUrl() As String
        Return _url
    End Function

    Public Sub SetUrl(ByVal value As String)
        _url = If(value, "")
    End Sub

    ''' <summary>Host name of the url, without scheme, port and path.</summary>
    Public ReadOnly Property UrlHost As String
        Get
            Dim lUri As Uri = Nothing
            If Uri.TryCreate(_url, UriKind.Absolute, lUri) Then Return lUri.Host
            Return _url.Split(_slashes, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault()
        End Get
    End Property

    ''' <summary>True when the url names no directory below the server's root.</summary>
    Public ReadOnly Property IsRootDirectory As Boolean
        Get
            Dim lUri As Uri = Nothing
            If Not Uri.TryCreate(_url, UriKind.Absolute, lUri) Then Return True
            Return lUri.AbsolutePath.Trim(_slashes) = ""
        End Get
    End Property

End Class
