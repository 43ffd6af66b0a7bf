' Pairs a display caption with a GMap.NET provider and optional user credentials; the provider is
' fixed at construction while caption, credentials and the standard flag stay settable.
Imports GMap.NET.MapProviders
Public Class MapType
    Protected _caption As String
    Protected _map As GMapProvider
    Protected _userpsw As String
    Protected _username As String

    Protected _isStandard As Boolean

    Public Sub New(ByVal caption As String, mapProvider As GMapProvider)
        _caption = caption
        _map = mapProvider
    End Sub
    ''' <summary>
    ''' Runs the two-argument constructor first, then stores the user name and password.
    ''' </summary>
    Public Sub New(ByVal caption As String, mapProvider As GMapProvider, username As String, userpsw As String)
        Me.New(caption, mapProvider)
        _userpsw = userpsw
        _username = username
    End Sub
    Public Property MapName As String
        Get
            Return _caption
        End Get
        Set(value As String)
            _caption = value
        End Set
    End Property
    Public ReadOnly Property Map As GMapProvider
        Get
            Return _map
        End Get
    End Property

    ''' <summary>
    ''' GetMapProviderByName copies this into the provider's UserAccount for one provider tag.
    ''' </summary>
    Public Property UserName As String
        Get
            Return _username
        End Get
        Set(value As String)
            _username = value
        End Set
    End Property
    Public Property UserPsw As String
        Get
            Return _userpsw
        End Get
        Set(value As String)
            _userpsw = value
        End Set
    End Property


    Public Property IsStandart As Boolean
        Get
            Return _isStandard
        End Get
        Set(value As Boolean)
            _isStandard = value

        End Set
    End Property
    ''' <summary>
    ''' Returning the caption lets list controls display MapType items by name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return MapName
    End Function
End Class
