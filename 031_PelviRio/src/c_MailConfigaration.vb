''' <summary>
''' Holds the settings for sending mail over SMTP, for reading an inbox and for OAuth2 sign-in, and
''' checks them before use. ValidData clears the error list kept by C_ValidData, adds a German
''' message for each missing or malformed setting, and returns the base IsValid result. Address
''' checks go through CheckEmailAddres. Several getters resolve a value instead of returning the
''' field: inbox credentials fall back to the SMTP ones, OAuth scopes and redirect URI have
''' defaults, and OAuth2 forces UseSmtpClientNet off. CloneData copies the object by a JSON round
''' trip through these properties.
''' </summary>
Public Class C_MailConfigaration
  Inherits C_ValidData

  Private _smtpFrom As String
  Private _smtpHost As String
  Private _smtpPassword As String
  Private _smtpPort As String
  Private _smtpUserName As String
  Private _smtpDomain As String
  Private _smtpSslTls As Boolean = False
  Private _notifyEmail As Boolean = False
  ''' <summary>
  ''' When True, ValidData also requires SmtpUserName to pass the mail address check; only
  ''' CheckUserNameMailFormat changes it.
  ''' </summary>
  Private _usernameEmailFormat As Boolean = True
  Private _useUserCredentials As Boolean = True
  Private _useSmtpNet As Boolean = True
  Private _useAuthenticateOAuth2 As Boolean = False

  'OAuth2
  Private _OAuthClientId As String
  Private _OAuthTenantId As String
  Private _OAuthScopes As String
  Private _OAuthRedirectUri As String

  'Inbox
  Private _smtpInboxFolder As String
  Private _smtpMailbox As String
  Private _smtpInboxHost As String
  Private _smtpInboxPort As String
  Private _smtpInboxUserName As String
  Private _smtpInboxPassword As String
  Private _smtpInboxSslTls As Boolean = False
  Private _useInboxAuthenticateOAuth2 As Boolean = False
  Private _smtpInboxImap As Boolean = False

  ''' <summary>
  ''' Sets the same value as the field initializer, so a plain instance starts with UseSmtpClientNet
  ''' enabled.
  ''' </summary>
  Public Sub New()
    _useSmtpNet = True
  End Sub

  ''' <summary>
  ''' Chains to the parameterless constructor first so its defaults apply before host and port are
  ''' stored; the port stays text and is never parsed here.
  ''' </summary>
  Public Sub New(pSmtpHost As String, pSmtpPort As String)
    Me.New
    Me._smtpHost = pSmtpHost
    Me._smtpPort = pSmtpPort
  End Sub

  ''' <summary>
  ''' Write-only, so JavaScriptSerializer has no getter to read and CloneData must copy this flag by
  ''' hand.
  ''' </summary>
  Public WriteOnly Property CheckUserNameMailFormat As Boolean
    Set(value As Boolean)
      _usernameEmailFormat = value
    End Set
  End Property

  ''' <summary>
  ''' Serializes every public readable property and deserializes into a new instance through the
  ''' setters. Because getters with fallbacks are read, the copy stores resolved values in its own
  ''' fields: an empty inbox user name comes back as the SMTP user name, an empty scope list as the
  ''' default list, and UseSmtpClientNet as False whenever OAuth2 was on.
  ''' </summary>
  Public Function CloneData() As C_MailConfigaration
    ' Serialize object into JSON format string
    Dim xmlValue As String = New System.Web.Script.Serialization.JavaScriptSerializer().Serialize(Me)
    'Deserialize object into DATA OBJECT from JSON format string
    Dim NewMailConfigaration As C_MailConfigaration = New System.Web.Script.Serialization.JavaScriptSerializer().Deserialize(Of C_MailConfigaration)(xmlValue)
    NewMailConfigaration.CheckUserNameMailFormat = _usernameEmailFormat
    Return NewMailConfigaration
  End Function

  ''' <summary>
  ''' Clears earlier messages first so each call reports only the current state; every rule is
  ''' checked even after a failure, so all problems are collected in one pass.
  ''' </summary>
  Public Overrides Function ValidData() As Boolean
    Call MyBase.CleaErrors
    ' In VB a Nothing string compares equal to "", so an unset field counts as missing here.
    If SmtpHost = "" Then
      MyBase.AddErrorMsg("Smtp Host ist nicht vorhanden.")
    End If
    If SmtpPort = "" Then
      MyBase.AddErrorMsg("Smtp Port ist nicht vorhanden.")
    End If
    If SmtpUserName = "" Then
      MyBase.AddErrorMsg("Smtp UserName ist nicht vorhanden.")
    Else
      If _usernameEmailFormat Then
        Dim pMsg As String = ""
        If Not CheckEmailAddres(SmtpUserName, pMsg) Then MyBase.AddErrorMsg("Smtp UserName ist ungültig. [" & pMsg & "]")
      End If
    End If
    If SmtpFrom = "" Then
      MyBase.AddErrorMsg("Smtp MailFrom ist nicht vorhanden.")
    Else
      Dim pMsg As String = ""
      ' The sender is always checked as an address, whatever the user-name flag says.
      If Not CheckEmailAddres(SmtpFrom, pMsg) Then MyBase.AddErrorMsg("Smtp MailFrom ist ungültig. [" & pMsg & "]")
    End If
    ' Scopes and redirect URI are not required because their getters supply defaults when empty.
    If UseAuthenticateOAuth2 Then
      If OAuthClientId = "" Then MyBase.AddErrorMsg("Client-Id ist nicht vorhanden.")
      If OAuthTenantId = "" Then MyBase.AddErrorMsg("Tenant-Id ist nicht vorhanden.")
    End If
    Return MyBase.IsValid
  End Function

  Public Property SmtpFrom As String
    Get
      Return _smtpFrom
    End Get
    Set(value As String)
      _smtpFrom = value
    End Set
  End Property

  Public Property SmtpHost As String
    Get
      Return _smtpHost
    End Get
    Set(value As String)
      _smtpHost = value
    End Set
  End Property

  Public Property SmtpPort As String
    Get
      Return _smtpPort
    End Get
    Set(value As String)
      _smtpPort = value
    End Set
  End Property

  Public Property SmtpPassword As String
    Get
      Return _smtpPassword
    End Get
    Set(value As String)
      _smtpPassword = value
    End Set
  End Property

  Public Property SmtpUserName As String
    Get
      Return _smtpUserName
    End Get
    Set(value As String)
      _smtpUserName = value
    End Set
  End Property

  Public Property SmtpDomain As String
    Get
      Return _smtpDomain
    End Get
    Set(value As String)
      _smtpDomain = value
    End Set
  End Property

  Public Property UseUserCredentials As Boolean
    Get
      Return _useUserCredentials
    End Get
    Set(value As Boolean)
      _useUserCredentials = value
    End Set
  End Property

  Public Property UseAuthenticateOAuth2 As Boolean
    Get
      Return _useAuthenticateOAuth2
    End Get
    Set(value As Boolean)
      _useAuthenticateOAuth2 = value
    End Set
  End Property

  Public Property SmtpSSL As Boolean
    Get
      Return _smtpSslTls
    End Get
    Set(value As Boolean)
      _smtpSslTls = value
    End Set
  End Property

  Public Property SmtpNotifyEmail As Boolean
    Get
      Return _notifyEmail
    End Get
    Set(value As Boolean)
      _notifyEmail = value
    End Set
  End Property

  Public Property InboxFolder As String
    Get
      Return _smtpInboxFolder
    End Get
    Set(value As String)
      _smtpInboxFolder = value
    End Set
  End Property
  Public Property Mailbox As String
    Get
      Return Trim(_smtpMailbox)
    End Get
    Set(value As String)
      _smtpMailbox = value
    End Set
  End Property
  Public Property OAuthClientId As String
    Get
      Return _OAuthClientId
    End Get
    Set(value As String)
      _OAuthClientId = value
    End Set
  End Property
  Public Property OAuthTenantId As String
    Get
      Return _OAuthTenantId
    End Get
    Set(value As String)
      _OAuthTenantId = value
    End Set
  End Property
  ''' <summary>
  ''' When unset, returns a semicolon-separated default scope list covering email, IMAP, POP and
  ''' SMTP access.
  ''' </summary>
  Public Property OAuthScopes As String
    Get
      If _OAuthScopes <> "" Then Return _OAuthScopes
      Return "email;https://outlook.office365.com/IMAP.AccessAsUser.All;https://outlook.office365.com/POP.AccessAsUser.All;https://outlook.office365.com/SMTP.Send"
    End Get
    Set(value As String)
      _OAuthScopes = value
    End Set
  End Property
  Public Property OAuthRedirectUri As String
    Get
      If _OAuthRedirectUri <> "" Then Return _OAuthRedirectUri
      Return "https://login.microsoftonline.com/common/oauth2/nativeclient"
    End Get
    Set(value As String)
      _OAuthRedirectUri = value
    End Set
  End Property

  Public Property InboxHost As String
    Get
      Return _smtpInboxHost
    End Get
    Set(value As String)
      _smtpInboxHost = value
    End Set
  End Property
  Public Property InboxPort As String
    Get
      Return _smtpInboxPort
    End Get
    Set(value As String)
      _smtpInboxPort = value
    End Set
  End Property
  Public Property InboxUserName As String
    Get
      Return Trim(If(_smtpInboxUserName = "", _smtpUserName, _smtpInboxUserName))
    End Get
    Set(value As String)
      _smtpInboxUserName = value
    End Set
  End Property
  ''' <summary>
  ''' Falls back to the SMTP password when no inbox password is set; unlike the user name it is not
  ''' trimmed.
  ''' </summary>
  Public Property InboxPassword As String
    Get
      Return If(_smtpInboxPassword <> "", _smtpInboxPassword, _smtpPassword)
    End Get
    Set(value As String)
      _smtpInboxPassword = value
    End Set
  End Property
  Public Property InboxSSL As Boolean
    Get
      Return _smtpInboxSslTls
    End Get
    Set(value As Boolean)
      _smtpInboxSslTls = value
    End Set
  End Property
  Public Property InboxUseAuthenticateOAuth2 As Boolean
    Get
      Return _useInboxAuthenticateOAuth2
    End Get
    Set(value As Boolean)
      _useInboxAuthenticateOAuth2 = value
    End Set
  End Property
  Public Property UseInboxImap As Boolean
    Get
      Return _smtpInboxImap
    End Get
    Set(value As Boolean)
      _smtpInboxImap = value
    End Set
  End Property

  ''' <summary>
  ''' OAuth2 overrides the stored choice: with UseAuthenticateOAuth2 True this reads False whatever
  ''' was set.
  ''' </summary>
  Public Property UseSmtpClientNet As Boolean
    Get

      If UseAuthenticateOAuth2 Then Return False
      Return _useSmtpNet
    End Get
    Set(value As Boolean)
      _useSmtpNet = value
    End Set
  End Property

End Class
