' Holds the mail account settings for sending (SMTP, the GraphAPI protocol or EWS) and for reading
' an inbox (POP3, IMAP, GraphAPI or EWS), and checks them before use. Callers set the properties
' and then call ValidData, which records error messages through the inherited C_ValidData helpers.
' ValidData checks one set of required fields for the GraphAPI send protocol and another for the
' other send protocols. Several getters derive their values instead of returning the stored field:
' the auth types are forced to OAuth2 for GraphAPI, the inbox credentials fall back to the SMTP
' ones, and the OAuth scopes and redirect URI have defaults. CloneData copies an instance by a
' JSON round trip, so any value a getter derives is stored explicitly in the copy.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Public Class C_MailConfigaration
    Inherits C_ValidData

    ''' <summary>
    ''' Parameterless constructor, which System.Text.Json uses in CloneData to create the copy
    ''' during deserialization.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Sets only host and port; every other setting keeps its field default, e.g. SMTP send
    ''' protocol, Basic auth and SSL off.
    ''' </summary>
    Public Sub New(pSmtpHost As String, pSmtpPort As String)
        Me.New
        _smtpHost = pSmtpHost
        _smtpPort = pSmtpPort
    End Sub

    ''' <summary>
    ''' Defaults to True, so ValidData requires SmtpUserName to pass the address check unless a
    ''' caller turns this off; the property is write-only, so it is read only inside this class.
    ''' </summary>
    Private _usernameEmailFormat As Boolean = True
    Public WriteOnly Property CheckUserNameMailFormat As Boolean
        Set(value As Boolean)
            _usernameEmailFormat = value
        End Set
    End Property
    Public Function CloneData() As C_MailConfigaration
        ' The JSON round trip covers only public properties that have a getter, so the write-only
        ' CheckUserNameMailFormat flag is copied by hand on the next line. Values come from the
        ' getters: with the GraphAPI send protocol, SendAuthType serializes as OAuth2, and an
        ' empty InboxUserName serializes as the SMTP user name, so the copy stores these derived
        ' values in its own fields. Read-only properties such as UseInboxImap are written to JSON
        ' but ignored when reading back.
        Dim valueCopy As C_MailConfigaration = System.Text.Json.JsonSerializer.Deserialize(Of C_MailConfigaration)(System.Text.Json.JsonSerializer.Serialize(Me))
        valueCopy.CheckUserNameMailFormat = Me._usernameEmailFormat
        Return valueCopy
    End Function
    Public Overrides Function ValidData() As Boolean
        ValidData = False
        CleaErrors()
        ' SendAuthType reads as OAuth2 whenever the send protocol is GraphAPI, so GraphAPI always
        ' demands Client-Id and Tenant-Id, and only GraphAPI sending demands the secret. Unset
        ' fields are Nothing, which VB's = treats as equal to an empty string, so they are
        ' reported as missing too.
        If Me.SendAuthType = AuthType.OAuth2 Then
            If Me.AplicationClientId = "" Then AddErrorMsg("Client-Id ist nicht vorhanden.")
            If Me.AplicationTenantId = "" Then AddErrorMsg("Tenant-Id ist nicht vorhanden.")
            If Me.UseSendClientGraph AndAlso Me.AplicationSecret = "" Then AddErrorMsg("Client-Secret ist nicht vorhanden.")
        End If
        ' Returns early if the inherited IsValid reports errors, so the host and address checks
        ' below run only once the OAuth2 identifiers are present.
        If Me.IsValid = False Then Return False

        ' GraphAPI sending needs only a valid sender address; host, port and user name are not
        ' checked on this branch.
        If Me.UseSendClientGraph Then
            If Me.SmtpFrom = "" Then
                AddErrorMsg("Smtp MailFrom ist nicht vorhanden.")
            Else
                Dim strInvMails As String = ""
                If Not C_MailChecking.CheckEmailAddres(Me.SmtpFrom, strInvMails) Then AddErrorMsg("Smtp MailFrom ist ungültig. [" & strInvMails & "]")
            End If
        Else
            ' Every other send protocol, including SMTP_NET and EWS, needs host, port, user name
            ' and sender; SmtpPort is a string and only its presence is checked here.
            If Me.SmtpHost = "" Then AddErrorMsg("Smtp Host ist nicht vorhanden.")
            If Me.SmtpPort = "" Then AddErrorMsg("Smtp Port ist nicht vorhanden.")
            If Me.SmtpUserName = "" Then
                AddErrorMsg("Smtp UserName ist nicht vorhanden.")
            Else
                ' A user name that is not an address is accepted only when CheckUserNameMailFormat
                ' was set to False.
                If Me._usernameEmailFormat Then
                    Dim strInvMails As String = ""
                    If Not C_MailChecking.CheckEmailAddres(Me.SmtpUserName, strInvMails) Then AddErrorMsg("Smtp UserName ist ungültig. [" & strInvMails & "]")
                End If
            End If

            If Me.SmtpFrom = "" Then
                AddErrorMsg("Smtp MailFrom ist nicht vorhanden.")
            Else
                Dim strInvMails As String = ""
                If Not C_MailChecking.CheckEmailAddres(Me.SmtpFrom, strInvMails) Then AddErrorMsg("Smtp MailFrom ist ungültig. [" & strInvMails & "]")
            End If
        End If

        ValidData = Me.IsValid
    End Function

    Private _smtpFrom As String
    Public Property SmtpFrom As String
        Get
            Return _smtpFrom
        End Get
        Set(value As String)
            _smtpFrom = value
        End Set
    End Property
    Private _smtpHost As String
    Public Property SmtpHost As String
        Get
            Return _smtpHost
        End Get
        Set(value As String)
            _smtpHost = value
        End Set
    End Property
    Private _smtpPort As String
    Public Property SmtpPort As String
        Get
            Return _smtpPort
        End Get
        Set(value As String)
            _smtpPort = value
        End Set
    End Property
    Private _smtpPassword As String
    Public Property SmtpPassword As String
        Get
            Return _smtpPassword
        End Get
        Set(value As String)
            _smtpPassword = value
        End Set
    End Property
    Private _smtpUserName As String
    Public Property SmtpUserName As String
        Get
            Return _smtpUserName
        End Get
        Set(value As String)
            _smtpUserName = value
        End Set
    End Property
    Private _smtpDomain As String
    Public Property SmtpDomain As String
        Get
            Return _smtpDomain
        End Get
        Set(value As String)
            _smtpDomain = value
        End Set
    End Property
    Private _useUserCredentials As Boolean = True
    Public Property UseUserCredentials As Boolean
        Get
            Return _useUserCredentials
        End Get
        Set(value As Boolean)
            _useUserCredentials = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults are the SMTP send protocol and Basic auth, for both constructors and for
    ''' deserialized copies unless the JSON supplies other values.
    ''' </summary>
    Private _sendProtocol As SendProtocol = SendProtocol.SMTP
    Public Enum AuthType
        Basic = 0
        OAuth2 = 1
    End Enum
    Private _sendAuthType As AuthType = AuthType.Basic
    Public Property SendMailProtocol As SendProtocol
        Get
            Return _sendProtocol
        End Get
        Set(value As SendProtocol)
            _sendProtocol = value
        End Set
    End Property

    Public Property SendAuthType As AuthType
        Get
            ' GraphAPI forces OAuth2 on read while the setter still stores the given value, so
            ' switching the protocol away from GraphAPI brings the previously stored auth type
            ' back.
            If _sendProtocol = SendProtocol.GraphAPI Then Return AuthType.OAuth2
            Return _sendAuthType
        End Get
        Set(value As AuthType)
            _sendAuthType = value
        End Set
    End Property
    Private _inboxProtocol As InboxProtocol = InboxProtocol.POP3
    Private _inboxAuthType As AuthType = AuthType.Basic
    Public Property InboxMailProtocol As InboxProtocol
        Get
            Return _inboxProtocol
        End Get
        Set(value As InboxProtocol)
            _inboxProtocol = value
            ' Keeps the private IMAP flag in step with the protocol; the UseInbox properties below
            ' read _inboxProtocol instead.
            _smtpInboxImap = (value = InboxProtocol.IMAP)
        End Set
    End Property

    Public Property InboxAuthType As AuthType
        Get
            ' Same rule as SendAuthType: a GraphAPI inbox always reports OAuth2.
            If _inboxProtocol = InboxProtocol.GraphAPI Then Return AuthType.OAuth2
            Return _inboxAuthType
        End Get
        Set(value As AuthType)
            _inboxAuthType = value
        End Set
    End Property
    Private _smtpSslTls As Boolean = False
    Public Property SmtpSSL As Boolean
        Get
            Return _smtpSslTls
        End Get
        Set(value As Boolean)
            _smtpSslTls = value
        End Set
    End Property
    Private _notifyEmail As Boolean = False
    Public Property SmtpNotifyEmail As Boolean
        Get
            Return _notifyEmail
        End Get
        Set(value As Boolean)
            _notifyEmail = value
        End Set
    End Property
    Private _smtpInboxFolder As String
    Public Property InboxFolder As String
        Get
            Return _smtpInboxFolder
        End Get
        Set(value As String)
            _smtpInboxFolder = value
        End Set
    End Property
    Private _smtpMailbox As String
    Public Property Mailbox As String
        Get
            ' Trimmed only on read; the field keeps any surrounding spaces, and a Nothing field
            ' reads as an empty string.
            Return Trim(_smtpMailbox)
        End Get
        Set(value As String)
            _smtpMailbox = value
        End Set
    End Property

    Private _AplicationClientId As String
    Public Property AplicationClientId As String
        Get
            Return _AplicationClientId
        End Get
        Set(value As String)
            _AplicationClientId = value
        End Set
    End Property
    Private _AplicationTenantId As String
    Public Property AplicationTenantId As String
        Get
            Return _AplicationTenantId
        End Get
        Set(value As String)
            _AplicationTenantId = value
        End Set
    End Property
    Private _AplicationSecret As String
    Public Property AplicationSecret As String
        Get
            Return _AplicationSecret
        End Get
        Set(value As String)
            _AplicationSecret = value
        End Set
    End Property
    Private _OAuthScopes As String
    Public Property OAuthScopes As String
        Get
            ' With no value set (Nothing or empty), the getter returns a built-in
            ' semicolon-separated list of OAuth2 scopes for mail access, so callers never get an
            ' empty scope string.
            Return If(_OAuthScopes <> "", _OAuthScopes, "email;https://outlook.office365.com/IMAP.AccessAsUser.All;https://outlook.office365.com/POP.AccessAsUser.All;https://outlook.office365.com/SMTP.Send")
        End Get
        Set(value As String)
            _OAuthScopes = value
        End Set
    End Property
    Private _OAuthRedirectUri As String
    Public Property OAuthRedirectUri As String
        Get
            ' Same fallback for the redirect URI when none is set.
            Return If(_OAuthRedirectUri <> "", _OAuthRedirectUri, "https://login.microsoftonline.com/common/oauth2/nativeclient")
        End Get
        Set(value As String)
            _OAuthRedirectUri = value
        End Set
    End Property

    Private _smtpInboxHost As String
    Public Property InboxHost As String
        Get
            Return _smtpInboxHost
        End Get
        Set(value As String)
            _smtpInboxHost = value
        End Set
    End Property
    Private _smtpInboxPort As String
    Public Property InboxPort As String
        Get
            Return _smtpInboxPort
        End Get
        Set(value As String)
            _smtpInboxPort = value
        End Set
    End Property

    Private _smtpInboxUserName As String
    Public Property InboxUserName As String
        Get
            Return Trim(If(_smtpInboxUserName = "", _smtpUserName, _smtpInboxUserName))
        End Get
        Set(value As String)
            _smtpInboxUserName = value
        End Set
    End Property
    Private _smtpInboxPassword As String
    Public Property InboxPassword As String
        Get
            ' An empty or unset inbox password falls back to SmtpPassword, untrimmed.
            Return If(_smtpInboxPassword <> "", _smtpInboxPassword, _smtpPassword)
        End Get
        Set(value As String)
            _smtpInboxPassword = value
        End Set
    End Property

    Private _smtpInboxSslTls As Boolean = False
    Public Property InboxSSL As Boolean
        Get
            Return _smtpInboxSslTls
        End Get
        Set(value As Boolean)
            _smtpInboxSslTls = value
        End Set
    End Property
    Private _useInboxAuthenticateOAuth2 As Boolean = False
    Private _smtpInboxImap As Boolean = False
    ''' <summary>
    ''' POP and MicrosoftGraphApi share their values with POP3 and GraphAPI, so comparisons cannot
    ''' tell them apart, and the JSON copy in CloneData stores the number rather than the name.
    ''' </summary>
    Public Enum InboxProtocol
        POP3
        IMAP
        GraphAPI
        EWS
        ''' <summary>
        ''' Other names 028_ObneZo's settings form uses.
        ''' </summary>
        POP = POP3
        MicrosoftGraphApi = GraphAPI
    End Enum

    Public ReadOnly Property UseInboxImap As Boolean
        Get
            Return _inboxProtocol = InboxProtocol.IMAP
        End Get
    End Property
    Public ReadOnly Property UseInboxPOP3 As Boolean
        Get
            Return _inboxProtocol = InboxProtocol.POP3
        End Get
    End Property
    Public ReadOnly Property UseInboxGraph As Boolean
        Get
            Return _inboxProtocol = InboxProtocol.GraphAPI
        End Get
    End Property
    ''' <summary>
    ''' SMTP_NET is -1 so that SMTP is 0, the enum's default value; DotNet and SmtpClient are
    ''' aliases of -1 and 0.
    ''' </summary>
    Public Enum SendProtocol
        SMTP_NET = -1
        SMTP = 0
        GraphAPI = 1
        EWS = 2
        ''' <summary>
        ''' Other names 028_ObneZo's mail settings use: System.Net.Mail and the SMTP client.
        ''' </summary>
        DotNet = SMTP_NET
        SmtpClient = SMTP
    End Enum
    ''' <summary>
    ''' True only for SMTP (0); SMTP_NET (-1) has its own check further down.
    ''' </summary>
    Public ReadOnly Property UseSendClientSMTP As Boolean
        Get
            Return _sendProtocol = SendProtocol.SMTP
        End Get
    End Property
    Public ReadOnly Property UseSendClientGraph As Boolean
        Get
            Return _sendProtocol = SendProtocol.GraphAPI
        End Get
    End Property
    Public ReadOnly Property UseSendClientEWS As Boolean
        Get
            Return _sendProtocol = SendProtocol.EWS
        End Get
    End Property
    ''' <summary>
    ''' Name of the Exchange version for EWS (e.g. Exchange2016); empty for the default.
    ''' </summary>
    Public Property MailServerVersion As String = ""
    ''' <summary>
    ''' True only for SMTP_NET, so for any one setting it never agrees with UseSendClientSMTP.
    ''' </summary>
    <Obsolete("Use UseSendClientSMTP instead")>
    Public ReadOnly Property UseSendClientSMTP_Net As Boolean
        Get
            Return _sendProtocol = SendProtocol.SMTP_NET
        End Get
    End Property


End Class
