' Sends one prepared message through one of four transports chosen by the configuration: Microsoft
' Graph over REST, MailKit SMTP, Exchange Web Services, or System.Net.Mail SMTP as the fallback.
' SendEmail checks the client, settings and data, lets an OnBeforeEmailSending handler cancel, and
' then sends once or, when MaxEmailSize is set, spreads the attachments over several numbered
' messages sent one after another. Each transport receives the System.Net.Mail message built by
' CreateMailContent; the Net and MailKit paths send it, while Graph and EWS build their own
' requests from the mail data and use it only for the optional EML copy. Failures go into the
' inherited error list and raise OnEmailSended with False, and success raises it once with True.
' The nested token manager keeps shared caches of OAuth2 tokens and recent login failures for
' MailKit's OAuth2 login.
Imports System.IO
Imports System.Net.Mail
Imports MimeKit
Imports MailKit.Net.Smtp
Imports MailKit.Net.Imap
Imports Microsoft.Identity.Client
Imports Microsoft.Exchange.WebServices.Data

Partial Public Class C_MailClient
  Inherits C_ValidData

  ''' <summary>
  ''' Store of OAuth2 access tokens for the MailKit SMTP login. All its members are Shared, so every
  ''' C_MailClient with the same user, client id and tenant reuses one token, and every dictionary
  ''' access goes through _lockObject.
  ''' </summary>
  Private Class C_MailTokenManager

    Private Class CachedToken
      Public AccessTokenString As String
      Public Property ExpiryTime As DateTime

      Public ReadOnly Property IsValid As Boolean
        Get
          ' A token counts as usable only while it is non-empty and the local clock is before
          ' ExpiryTime. GetValidTokenAsync sets that time ten minutes after fetching.
          Return Not String.IsNullOrEmpty(AccessTokenString) AndAlso DateTime.Now < ExpiryTime
        End Get
      End Property

    End Class

    ''' <summary>
    ''' Keyed by CreateCacheKey, so a password change alone does not replace a cached token until
    ''' the token expires or InvalidateCache removes it.
    ''' </summary>
    Private Shared _tokenCache As Dictionary(Of String, CachedToken) = New Dictionary(Of String, CachedToken)()
    ''' <summary>
    ''' Guards both dictionaries. It is held only around reads and writes, never across the network
    ''' request, so two callers that miss the cache at the same moment both fetch a token and the
    ''' later write replaces the earlier one.
    ''' </summary>
    Private Shared _lockObject As Object = New Object()

    ' Fail cache entry - remembers recent failures and when to retry
    Private Class FailedToken
      Public ErrorText As String
      Public InnerError As Exception
      Public RetryAfter As DateTime
    End Class

    ''' <summary>
    ''' Keyed by CreateFailCacheKey, so an entry stops matching as soon as the user, client id,
    ''' tenant or password changes. Corrected settings can therefore retry at once instead of
    ''' waiting out the window.
    ''' </summary>
    Private Shared _failCache As Dictionary(Of String, FailedToken) = New Dictionary(Of String, FailedToken)()
    Private Const FailCacheMinutes As Integer = 5  ' Don't retry for 5 minutes after MsalUiRequiredException

    Private Shared Function CreateCacheKey(_mailSettings As C_MailConfigaration) As String
      ' Joins user, client id and tenant with pipes, e.g. "u", "c" and "t" give "u|c|t". A field
      ' that is Nothing becomes an empty segment.
      Return $"{_mailSettings.SmtpUserName}|{_mailSettings.AplicationClientId}|{_mailSettings.AplicationTenantId}".ToString
    End Function

    ''' <summary>
    ''' Appends the SHA-256 of the UTF-8 password to the token key, with Nothing treated as an empty
    ''' password. BitConverter writes the bytes as dash-separated uppercase hex pairs, and removing
    ''' the dashes leaves 64 hex characters.
    ''' </summary>
    Private Shared Function CreateFailCacheKey(_mailSettings As C_MailConfigaration) As String
      ' Use hash of password to avoid caching password in plain text as key
      ' Create a fingerprint of the current config to detect config changes
      Dim _passwordHash = BitConverter.ToString(System.Security.Cryptography.SHA256.Create().ComputeHash(
      System.Text.Encoding.UTF8.GetBytes(If(_mailSettings.SmtpPassword, "")))).Replace("-", "")
      Return $"{CreateCacheKey(_mailSettings)}|{_passwordHash}"
    End Function

    ' OAuth2 getTokenAuthenticateOAuth2Async
    Private Shared Async Function getTokenAuthenticateOAuth2Async(_mailSettings As C_MailConfigaration) As Task(Of String)

      ' Uses MSAL's username/password flow on a public client, so no window or prompt is ever
      ' shown. A tenant that needs user interaction makes MSAL throw MsalUiRequiredException,
      ' which GetValidTokenAsync watches for.
      Dim _userName As String = _mailSettings.SmtpUserName
      Dim _password As String = _mailSettings.SmtpPassword
      Dim _secure = New System.Net.NetworkCredential("", _password).SecurePassword

      Dim _publicClientApplicationOptions As New PublicClientApplicationOptions With {
        .ClientId = _mailSettings.AplicationClientId,
        .TenantId = _mailSettings.AplicationTenantId,
        .RedirectUri = _mailSettings.OAuthRedirectUri
      }

      If Not String.IsNullOrEmpty(_mailSettings.AplicationSecret) Then
        Dim _appOption = ConfidentialClientApplicationBuilder.Create(_mailSettings.AplicationClientId).
        WithClientSecret(_mailSettings.AplicationSecret).
        WithAuthority(AzureCloudInstance.AzurePublic, _mailSettings.AplicationTenantId, True).Build()
      End If

      Dim _publicClientApplication = PublicClientApplicationBuilder.CreateWithApplicationOptions(_publicClientApplicationOptions).Build()

      ' OAuthScopes is a semicolon-separated list, e.g. "a;b" becomes the two scopes "a" and "b".
      Dim _scopes As String() = Split(_mailSettings.OAuthScopes, ";")
      Try
        Dim _result = Await _publicClientApplication.AcquireTokenByUsernamePassword(_scopes, _userName, _password).ExecuteAsync()
        Return _result.AccessToken
      Catch ex As Exception
        ' Every failure is wrapped with a fixed prefix, and the MSAL exception is kept as
        ' InnerException. GetValidTokenAsync inspects that inner exception to decide whether to
        ' remember the failure.
        Throw New Exception($"Mail - OAuth AcquireTokenByUsernamePassword{vbCrLf}{ex.Message}", ex)
      End Try

    End Function

    ' Returns a cached OAuth2 token or requests a new one via MSAL
    Public Shared Async Function GetValidTokenAsync(_mailSettings As C_MailConfigaration) As Task(Of MailKit.Security.SaslMechanismOAuth2)

      ' Two keys are built: the token key without the password and the failure key with the
      ' password hash. Lookup order is a valid cached token first, then a recent failure, then a
      ' fresh request.
      Dim _cacheKey As String = CreateCacheKey(_mailSettings)
      Dim _failCacheKey As String = CreateFailCacheKey(_mailSettings)
      Dim _tokenStr As String = Nothing

      ' Check cache first - return immediately if valid
      SyncLock _lockObject
        ' An expired entry is ignored but left in the dictionary; the next successful fetch
        ' overwrites it.
        If _tokenCache.ContainsKey(_cacheKey) AndAlso
          _tokenCache(_cacheKey).IsValid Then
          _tokenStr = _tokenCache(_cacheKey).AccessTokenString
        End If

        ' If not in cache, check fail cache to prevent repeated UI prompts
        If String.IsNullOrEmpty(_tokenStr) AndAlso _failCache.ContainsKey(_failCacheKey) Then
          Dim failEntry = _failCache(_failCacheKey)
          ' Inside the retry window the stored error is thrown again with its next-attempt time,
          ' e.g. a failure at 10:00:00 blocks every call until 10:05:00. The original MSAL
          ' exception is passed along as the inner exception.
          If DateTime.Now < failEntry.RetryAfter Then
            Throw New Exception(failEntry.ErrorText & vbCrLf & $"(Next attempt after {failEntry.RetryAfter:HH:mm:ss})", failEntry.InnerError)
          Else
            ' Retry window expired, remove from fail cache
            _failCache.Remove(_failCacheKey)
          End If
        End If
      End SyncLock

      If Not String.IsNullOrEmpty(_tokenStr) Then
        ' Pairs the SMTP user name with the access token, which MailKit presents as an XOAUTH2
        ' login.
        Dim sasl = New MailKit.Security.SaslMechanismOAuth2(_mailSettings.SmtpUserName, _tokenStr)
        Return sasl
      Else
        ' Get new token using MSAL
        Try

          ' The request runs outside the lock, so a slow network call does not block other threads
          ' that are only reading the cache.
          _tokenStr = Await getTokenAuthenticateOAuth2Async(_mailSettings)

        Catch ex As Exception
          ' If MsalUiRequiredException, remember this failure to avoid repeated prompts
          If TypeOf ex.InnerException Is MsalUiRequiredException Then
            ' Only interactive-login failures are remembered. Any other error is thrown again
            ' without a cache entry, so the next call tries the network again immediately.
            SyncLock _lockObject
              _failCache(_failCacheKey) = New FailedToken With {.ErrorText = ex.Message, .InnerError = ex.InnerException, .RetryAfter = DateTime.Now.AddMinutes(FailCacheMinutes)}
            End SyncLock
          End If
          ' Throws the wrapped exception again unchanged, so callers see the prefixed message.
          Throw
        End Try

        ' Cache the token (tokens are valid for ~60 minutes)
        SyncLock _lockObject
          ' Stores the new token with a ten-minute lifetime counted from now, whatever lifetime
          ' the server granted.
          _tokenCache(_cacheKey) = New CachedToken With {
          .AccessTokenString = _tokenStr,
          .ExpiryTime = DateTime.Now.AddMinutes(10)
        }
          ' Clear any fail cache entry on success
          _failCache.Remove(_failCacheKey)

        End SyncLock

        Dim _Sasl = New MailKit.Security.SaslMechanismOAuth2(_mailSettings.SmtpUserName, _tokenStr)
        Return _Sasl
      End If

    End Function

    ' Optional: Clear cache when needed (e.g., on settings change)
    Public Shared Sub InvalidateCache(Optional cacheKey As String = Nothing)
      SyncLock _lockObject
        ' Without a key, both caches are emptied. With a key, only the token entry is removed and
        ' any failure entry stays, because failure entries use the longer password-based key.
        If String.IsNullOrEmpty(cacheKey) Then
          _tokenCache.Clear()
          _failCache.Clear()
        Else
          _tokenCache.Remove(cacheKey)
        End If
      End SyncLock
    End Sub

    ' OAuth2 authentication function similar to getTokenAuthenticateOAuth2Async
    Private Shared Async Function getTokenAuthenticateOAuth2RequestAsync(_mailSettings As C_MailConfigaration) As Task(Of String)
      ' Extract credentials from mail settings
      Dim userName = _mailSettings.SmtpUserName
      ' Builds the token request by hand rather than through MSAL: a password grant posted as a
      ' form to the tenant's v2.0 token endpoint.
      Dim password = _mailSettings.SmtpPassword

      ' OAuth2 configuration
      Dim tokenEndpoint = $"https://login.microsoftonline.com/{_mailSettings.AplicationTenantId}/oauth2/v2.0/token"

      ' Define required scopes for Office 365 SMTP/EWS access
      Dim scopes = "openid;offline_access;https://outlook.office365.com/.default"
      ' This is the scope list that is sent; each entry becomes one space-separated item in the
      ' form field below.
      scopes = "openid;offline_access;https://outlook.office365.com/IMAP.AccessAsUser.All;https://outlook.office365.com/POP.AccessAsUser.All;https://outlook.office365.com/SMTP.Send"

      ' Use Resource Owner Password Credentials flow for service accounts
      Dim tokenRequest = New Dictionary(Of String, String) From {
        {"client_id", _mailSettings.AplicationClientId},
        {"scope", scopes.Replace(";", " ")},
        {"username", userName},
        {"password", password},
        {"grant_type", "password"}
      }

      ' Add client secret if available
      If Not String.IsNullOrEmpty(_mailSettings.AplicationSecret) Then
        ' The secret is sent only when configured; without it the request is that of a public
        ' client.
        tokenRequest.Add("client_secret", _mailSettings.AplicationSecret)
      End If

      Try
        Using httpClient As New Net.Http.HttpClient()

          ' A request running longer than 30 seconds is cancelled, and the resulting exception
          ' lands in the outer Catch.
          httpClient.Timeout = TimeSpan.FromSeconds(30)

          Dim content = New Net.Http.FormUrlEncodedContent(tokenRequest)
          Dim response = Await httpClient.PostAsync(tokenEndpoint, content)
          Dim result = Await response.Content.ReadAsStringAsync()

          If response.IsSuccessStatusCode Then
            ' Parse JSON response to extract_accessToken
            Using jsonDoc = System.Text.Json.JsonDocument.Parse(result)
              Dim root = jsonDoc.RootElement
              Dim tokenElement As System.Text.Json.JsonElement
              ' A success response without access_token is turned into an exception rather than
              ' returning Nothing.
              If root.TryGetProperty("access_token", tokenElement) Then
                Dim accessToken = tokenElement.GetString()
                Return accessToken
              Else
                Throw New Exception("Access token not found in OAuth2 response")
              End If
            End Using
          Else
            ' Parse error response for better error messages
            Dim errorMessage = $"Status: {response.StatusCode}"
            ' An error body that is not JSON, or JSON without error_description, leaves the
            ' message as the HTTP status, e.g. "Status: BadRequest".
            Try
              Using jsonDoc = System.Text.Json.JsonDocument.Parse(result)
                Dim root = jsonDoc.RootElement
                Dim errorElement As System.Text.Json.JsonElement
                If root.TryGetProperty("error_description", errorElement) Then
                  errorMessage = errorElement.GetString()
                End If
              End Using
            Catch
              ' If JSON parsing fails, keep the status text
            End Try

            ' This exception and the one above are caught by the outer Catch and wrapped once
            ' more. The caller's message therefore starts with the "Mail - OAuth2 authentication
            ' error" line, followed by this text.
            Throw New Exception($"OAuth2 authentication failed: {errorMessage}")
          End If
        End Using

      Catch ex As Exception
        Throw New Exception($"Mail - OAuth2 authentication error{vbCrLf}{ex.Message}", ex)
      End Try
    End Function

  End Class


  ''' <summary>
  ''' Raised with sended False for each transport failure and from ShowError, and with True once per
  ''' successful SendEmail call. ReturnErrorMsg carries the short exception message, not the full
  ''' text stored in the error list.
  ''' </summary>
  Public Delegate Sub EmailSendedEventHandler(mailValues As C_MailData, sended As Boolean, ReturnErrorMsg As String)
  Public Event OnEmailSended As EmailSendedEventHandler

  ''' <summary>
  ''' Handlers may set AllowSend to False to cancel; SendEmail then returns False without recording
  ''' an error.
  ''' </summary>
  Public Delegate Sub EmailSendingEventHandler(mailValues As C_MailData, ByRef AllowSend As Boolean)
  Public Event OnBeforeEmailSending As EmailSendingEventHandler

  Private ReadOnly _mailSettings As C_MailConfigaration
  Private _mailData As C_MailData

  Private _mailMaxEmailSize As Decimal

  ''' <summary>
  ''' Size limit in units of 1024 KB, since SplitEmailSize multiplies it by 1024 before comparing
  ''' with file sizes in KB. Zero, the constructor default, sends one message with every attachment.
  ''' </summary>
  Public Property MaxEmailSize As Decimal
    Get
      Return _mailMaxEmailSize
    End Get
    Set(value As Decimal)
      _mailMaxEmailSize = value
    End Set
  End Property

  Public Sub New(pMailSettings As C_MailConfigaration, pMailData As C_MailData)
    _mailSettings = pMailSettings
    _mailData = pMailData
    _mailMaxEmailSize = 0
  End Sub

  ''' <summary>
  ''' Replacing EmailData between calls changes what the next SendEmail sends. During a split send
  ''' the field temporarily points at each part in turn.
  ''' </summary>
  Public Property EmailData As C_MailData
    Set(value As C_MailData)
      _mailData = value
    End Set
    Get
      Return _mailData
    End Get
  End Property

  Public ReadOnly Property SmtpSettings As C_MailConfigaration
    Get
      Return _mailSettings
    End Get
  End Property


  ''' <summary>
  ''' Lets the caller push the errors collected so far to OnEmailSended handlers. Nothing is raised
  ''' while the inherited state is valid.
  ''' </summary>
  Public Sub ShowError()

    If Not IsValid Then
      RaiseEvent OnEmailSended(_mailData, False, ErrorMessage)
    End If

  End Sub


  Public Function SendEmail() As Boolean

    Dim _ret As Boolean = False

    ' Clearing first makes the return value and ErrorMessage describe only this call.
    CleaErrors()

    ' This check only requires that settings and data exist. Their own ValidData calls follow, and
    ' their messages are copied into this client's errors.
    If Not ValidData() Then
      Return _ret
    End If

    If Not _mailSettings.ValidData() Then
      AddErrorMsg(_mailSettings.ErrorMessage)
      ' Exit Function returns the Boolean default, False.
      Exit Function
    End If

    If Not _mailData.ValidData() Then
      AddErrorMsg(_mailData.ErrorMessage)
      Exit Function
    End If

    Dim _tmp As Boolean = True

    ' Handlers see the current mail data before any content is built, so changes they make to it
    ' are included in the message.
    RaiseEvent OnBeforeEmailSending(EmailData, _tmp)

    If Not _tmp Then
      Exit Function
    End If


    Dim _sended As Boolean = False
    If _mailMaxEmailSize = 0 Then


      ' Graph takes precedence over SMTP, then EWS; System.Net.Mail is used when none of the flags
      ' is set. CreateMailContent can throw on a malformed address, and because it runs outside
      ' the transports' Try blocks, that exception leaves SendEmail.
      If _mailSettings.UseSendClientGraph Then
        _sended = Send_Client_Graph(CreateMailContent())
      ElseIf _mailSettings.UseSendClientSMTP Then
        _sended = Send_Client_MailKit(CreateMailContent())
      ElseIf _mailSettings.UseSendClientEWS Then
        _sended = Send_Client_EWS(CreateMailContent())
      Else
        _sended = Send_Client_Net(CreateMailContent())
      End If

      If _sended Then
        ' Each transport raises its own failure event, so only the success event is raised here.
        RaiseEvent OnEmailSended(_mailData, True, "")
      End If
      _ret = _sended

    Else

      Dim _newMailItems As List(Of C_MailData) = SplitEmailSize(EmailData)

      If _newMailItems.Count = 0 Then
        Return False
      End If

      ' Collects the attachment paths of every part sent, so the final success event can report
      ' them together.
      Dim _allAttachments As New List(Of String)
      ' The transports and CreateMailContent all read _mailData, which is why the field is swapped
      ' for each part. This reference restores the caller's object on both the failure and the
      ' success path.
      Dim _originalMailData As C_MailData = _mailData

      For _a = 0 To _newMailItems.Count - 1

        _mailData = _newMailItems(_a)

        _allAttachments.AddRange(_mailData.MailAttachment)

        If _mailSettings.UseSendClientGraph Then
          _sended = Send_Client_Graph(CreateMailContent())
        ElseIf _mailSettings.UseSendClientSMTP Then
          _sended = Send_Client_MailKit(CreateMailContent())
        ElseIf _mailSettings.UseSendClientEWS Then
          _sended = Send_Client_EWS(CreateMailContent())
        Else
          _sended = Send_Client_Net(CreateMailContent())
        End If

        ' A failed part stops the loop. Parts already sent stay sent, and the failing transport
        ' has already raised OnEmailSended with False.
        If Not _sended Then
          _mailData = _originalMailData
          Return False
        End If

      Next


      ' After the loop _mailData is the last part, so the success event receives that part's
      ' numbered subject, e.g. "Mail 3/3 : ...", together with the combined attachment list.
      _mailData.MailAttachment = _allAttachments

      If _sended Then
        RaiseEvent OnEmailSended(_mailData, True, "")
      End If

      _mailData = _originalMailData
      _ret = _sended

      Return _sended

    End If

    Return _ret

  End Function

  ''' <summary>
  ''' Fills parts greedily in attachment order, giving every part the same values as the original
  ''' except for its own attachment list.
  ''' </summary>
  Private Function SplitEmailSize(pDataItem As C_MailData) As List(Of C_MailData)

    Dim _ret As New List(Of C_MailData)

    If _mailMaxEmailSize = 0 Then
      _ret.Add(pDataItem)
      Return _ret
    End If

    ' The first part always exists, so a message without attachments still yields one part.
    Dim _newItem As C_MailData = pDataItem.CopyValues()
    _newItem.MailAttachment = New List(Of String)
    _ret.Add(_newItem)

    Dim _maxEmailSize As Long = Convert.ToInt64(_mailMaxEmailSize * 1024)
    Dim _currentMailSize As Long = 0
    For _i = 0 To pDataItem.MailAttachment.Count - 1

      Dim _fileSize As Long = 0

      Dim _item As String = pDataItem.MailAttachment(_i)

      ' Paths that do not exist are dropped silently and count toward no part.
      If File.Exists(_item) Then

        ' The byte length divided by 1024 is stored as a whole number of KB.
        _fileSize = FileLen(_item) / 1024

        Dim _bigger As Boolean = False

        ' Example: a limit of 10 gives 10240 KB. With files of 4000, 5000 and 3000 KB, the first
        ' two fit together (9000 KB), but the third would reach 12000 KB, so it opens part two.
        If _fileSize >= _maxEmailSize Then
          _bigger = True
        ElseIf (_currentMailSize + _fileSize) >= _maxEmailSize Then
          _bigger = True
        End If

        ' A new part is opened only when the current one already holds a file. A single file
        ' larger than the limit therefore still goes into an empty part, and the next file then
        ' starts a new part because the running total already exceeds the limit.
        If _bigger AndAlso _ret(_ret.Count - 1).MailAttachment.Count > 0 Then
          Dim _newItem1 As C_MailData = pDataItem.CopyValues()
          _newItem1.MailAttachment = New List(Of String)
          _ret.Add(_newItem1)
          _currentMailSize = 0
        End If

        _currentMailSize += _fileSize

        Dim _lastEmailItem As C_MailData = _ret(_ret.Count - 1)

        _lastEmailItem.AddAttachemnt(_item)

      End If
    Next

    If _ret.Count > 1 Then
      For _i2 = 0 To _ret.Count - 1
        ' Subjects are numbered only when a split happened, e.g. "Mail 1/2 : Report" and "Mail 2/2
        ' : Report"; a single part keeps its subject unchanged.
        _ret(_i2).MailSubject = $"Mail {_i2 + 1}/{_ret.Count} : " & _ret(_i2).MailSubject
      Next
    End If

    Return _ret

  End Function

  ''' <summary>
  ''' Builds an anonymous object shaped like the Graph sendMail request body.
  ''' SendMailViaGraphApiAsync serializes it while dropping members that are Nothing, so empty CC,
  ''' BCC and attachment lists are left out of the JSON.
  ''' </summary>
  Private Function CreateGraphMailContent() As Object
    Dim _sender As String = ""
    If _mailData.MailFrom <> "" Then
      _sender = _mailData.MailFrom
    ElseIf _mailSettings.SmtpFrom <> "" Then
      _sender = _mailSettings.SmtpFrom
    End If

    ' Add recipients
    Dim _toRecipients As New List(Of Object)
    Dim recipients = SplitAddresses(_mailData.MailTo)
    For i = 0 To recipients.Count - 1
      If Trim(recipients(i)) <> "" Then
        ' Graph expects each recipient as an object wrapping an emailAddress object with the
        ' address.
        _toRecipients.Add(New With {.emailAddress = New With {.address = Trim(recipients(i))}})
      End If
    Next

    Dim _ccRecipients As New List(Of Object)
    Dim ccRecipients = SplitAddresses(_mailData.MailCC)
    For i = 0 To ccRecipients.Count - 1
      If Trim(ccRecipients(i)) <> "" Then
        _ccRecipients.Add(New With {.emailAddress = New With {.address = Trim(ccRecipients(i))}})
      End If
    Next

    Dim _bccRecipients As New List(Of Object)
    Dim bccRecipients = SplitAddresses(_mailData.MailBCC)
    For i = 0 To bccRecipients.Count - 1
      If Trim(bccRecipients(i)) <> "" Then
        _bccRecipients.Add(New With {.emailAddress = New With {.address = Trim(bccRecipients(i))}})
      End If
    Next

    ' Add attachments
    Dim attachments As New List(Of Object)()
    ' Each existing file is read whole and Base64-encoded. Attachments are dictionaries because
    ' "@odata.type" is not a legal property name on an anonymous type, and dictionary keys are
    ' written as given rather than camel-cased.
    For i = 0 To _mailData.MailAttachment.Count - 1
      If File.Exists(_mailData.MailAttachment(i)) Then
        Try
          Dim fileBytes As Byte()
          Using fileStream As New FileStream(_mailData.MailAttachment(i), FileMode.Open, FileAccess.Read)
            Using memoryStream As New MemoryStream()
              fileStream.CopyTo(memoryStream)
              fileBytes = memoryStream.ToArray()
            End Using
          End Using

          Dim base64Content = Convert.ToBase64String(fileBytes)
          Dim fileName = Path.GetFileName(_mailData.MailAttachment(i))

          Dim attachment = New Dictionary(Of String, Object) From {
          {"@odata.type", "#microsoft.graph.fileAttachment"},
          {"name", fileName},
          {"contentBytes", base64Content}
        }

          attachments.Add(attachment)
        Catch ex As Exception
          Console.WriteLine($"Chyba pri načítaní attachmentu {_mailData.MailAttachment(i)}: {ex.Message}")
          ' Thrown again after logging, so Send_Client_Graph reports it as a content-creation
          ' failure and nothing is sent.
          Throw
        End Try
      End If
    Next

    ' Handle inline resources for image view
    Dim body As String = _mailData.MailBody
    Dim _contentType As String = "HTML"
    If _mailData.IsBodyView Then
      Dim _views As AlternateView = _mailData.MailBodyView

      ' The view's stream is also read by the EWS path and the EML export. It is rewound before
      ' reading and again afterwards so the next reader starts at position 0.
      _views.ContentStream.Position = 0
      body = New System.IO.StreamReader(_views.ContentStream).ReadToEnd()
      _views.ContentStream.Position = 0

      ' Add inline resources as attachments
      For Each res As LinkedResource In _views.LinkedResources
        Using memoryStream As New MemoryStream()
          res.ContentStream.Position = 0
          res.ContentStream.CopyTo(memoryStream)
          res.ContentStream.Position = 0

          ' Each linked resource becomes an inline attachment whose contentId matches the cid:
          ' reference in the HTML, so the image shows inside the body instead of as a separate
          ' file.
          Dim inlineAttachmentDict = New Dictionary(Of String, Object) From {
          {"@odata.type", "#microsoft.graph.fileAttachment"},
          {"name", res.ContentId},
          {"contentType", res.ContentType.MediaType},
          {"contentBytes", Convert.ToBase64String(memoryStream.ToArray())},
          {"contentId", res.ContentId},
          {"isInline", True}
        }

          attachments.Add(inlineAttachmentDict)
        End Using
      Next

      _contentType = "HTML"
    Else
      _contentType = "HTML"
      ' Plain bodies are still sent as HTML, with each CRLF pair turned into a line-break tag; a
      ' lone LF is left as it is.
      body = Replace(_mailData.MailBody, vbCrLf, "<br>")
    End If


    ' saveToSentItems keeps a copy of the message in the sending mailbox.
    Return New With {
      .message = New With {
        .subject = _mailData.MailSubject,
        .body = New With {.contentType = _contentType, .content = body},
        .toRecipients = _toRecipients.ToArray(),
        .ccRecipients = If(_ccRecipients.Count > 0, _ccRecipients.ToArray(), Nothing),
        .bccRecipients = If(_bccRecipients.Count > 0, _bccRecipients.ToArray(), Nothing),
        .importance = If(_mailData.IsUrgent, "high", "normal"),
        .attachments = If(attachments.Count > 0, attachments.ToArray(), Nothing)
      },
      .saveToSentItems = True
    }
  End Function

  Private Function CreateMailContent() As MailMessage

    ' Fallback sender, used only when neither the mail data nor the settings supply one; MailFrom
    ' takes precedence over SmtpFrom.
    Dim _sender As New System.Net.Mail.MailAddress("noreply@sender.example")

    If _mailData.MailFrom <> "" Then
      _sender = New System.Net.Mail.MailAddress(_mailData.MailFrom)
    ElseIf _mailSettings.SmtpFrom <> "" Then
      _sender = New System.Net.Mail.MailAddress(_mailSettings.SmtpFrom)
    End If


    Dim _msg As New System.Net.Mail.MailMessage

    _msg.From = _sender
    _msg.Subject = _mailData.MailSubject

    Dim _tmpAddresses As List(Of String) = SplitAddresses(_mailData.MailTo)
    For _t = 0 To _tmpAddresses.Count - 1
      If Trim(_tmpAddresses(_t)) <> "" Then
        ' MailAddress throws FormatException for an entry it cannot parse.
        Dim _to As New MailAddress(_tmpAddresses(_t))
        _msg.To.Add(_to)
      End If
    Next

    _tmpAddresses = SplitAddresses(_mailData.MailCC)
    For _t = 0 To _tmpAddresses.Count - 1
      If Trim(_tmpAddresses(_t)) <> "" Then
        Dim _cc As New MailAddress(_tmpAddresses(_t))
        _msg.CC.Add(_cc)
      End If
    Next

    _tmpAddresses = SplitAddresses(_mailData.MailBCC)
    For _t = 0 To _tmpAddresses.Count - 1
      If Trim(_tmpAddresses(_t)) <> "" Then
        Dim _bcc As New MailAddress(_tmpAddresses(_t))
        _msg.Bcc.Add(_bcc)
      End If
    Next

    For _a = 0 To _mailData.MailAttachment.Count - 1
      If File.Exists(_mailData.MailAttachment(_a)) Then
        ' The file is copied into a MemoryStream so the file handle closes at End Using. The
        ' memory stream stays open because the Attachment reads it at send time and is disposed
        ' together with the message.
        Using _FileStream As New System.IO.FileStream(_mailData.MailAttachment(_a), System.IO.FileMode.Open, System.IO.FileAccess.Read)
          Dim _ms As New System.IO.MemoryStream
          _FileStream.CopyTo(_ms)
          _ms.Position = 0
          Dim _attachment As New System.Net.Mail.Attachment(_ms, System.IO.Path.GetFileName(_mailData.MailAttachment(_a)))
          _msg.Attachments.Add(_attachment)
        End Using
      End If
    Next

    ' With notification on, the server is asked to report delivery failures and replies go back to
    ' the sender; otherwise no delivery notice is requested.
    _msg.DeliveryNotificationOptions = If(_mailSettings.SmtpNotifyEmail, DeliveryNotificationOptions.OnFailure, DeliveryNotificationOptions.Never)

    If _mailSettings.SmtpNotifyEmail Then
      _msg.ReplyToList.Add(_sender)
    End If

    ' Every variant is sent as HTML, whether the content comes from the prepared view or from the
    ' converted plain body.
    _msg.IsBodyHtml = True

    If _mailData.IsBodyView Then
      ' The shared body view is attached itself, not a copy; Send_Client_Net detaches it again
      ' before disposing the message.
      _msg.AlternateViews.Add(_mailData.MailBodyView)
    Else
      _msg.Body = Replace(_mailData.MailBody, vbCrLf, "<br>")
    End If

    Return _msg

  End Function

  Private Function Send_Client_Net(pMsg As MailMessage) As Boolean
    Dim _ret As Boolean = False

    Dim lSmtpClient As New System.Net.Mail.SmtpClient
    Dim nwCredential As New System.Net.NetworkCredential

    nwCredential.UserName = _mailSettings.SmtpUserName
    nwCredential.Password = _mailSettings.SmtpPassword

    If _mailSettings.SmtpDomain <> "" Then
      nwCredential.Domain = _mailSettings.SmtpDomain
    End If


    ' if havent user/password => try with default credentials
    lSmtpClient.UseDefaultCredentials = True
    ' Default process credentials are used unless UseUserCredentials is set. The domain only
    ' affects the explicit credential.
    If _mailSettings.UseUserCredentials Then
      lSmtpClient.UseDefaultCredentials = False
      lSmtpClient.Credentials = nwCredential
    End If

    lSmtpClient.Host = _mailSettings.SmtpHost
    lSmtpClient.Port = _mailSettings.SmtpPort
    lSmtpClient.EnableSsl = _mailSettings.SmtpSSL

    If _mailData.IsUrgent Then
      ' Only urgent mail changes the priority; other mail keeps the MailMessage default.
      pMsg.Priority = MailPriority.High
    End If

    Try

      lSmtpClient.Send(pMsg)
      ' Errors are cleared only after a successful send, so validation messages from earlier do
      ' not outlive a message that went out.
      CleaErrors()

      ' The EML export runs after the real send. A failed export adds an error, but the method
      ' still returns True.
      If _mailData.MailEmlFilePath <> "" Then
        SaveMsgFile(pMsg, _mailData.MailEmlFilePath, False)
      End If

      _ret = True

    Catch ex As SmtpException

      AddErrorMsg("Net.Smtp Fehler: " & vbCrLf & vbCrLf & ex.ToString)
      RaiseEvent OnEmailSended(_mailData, False, ex.Message)

    Catch ex As Exception

      AddErrorMsg("Net. Fehler: " & vbCrLf & vbCrLf & ex.ToString)
      RaiseEvent OnEmailSended(_mailData, False, ex.Message)

    Finally

      ' The prepared body view belongs to the mail data and is reused by later messages.
      If _mailData.IsBodyView Then pMsg.AlternateViews.Remove(_mailData.MailBodyView)
      ' Disposing the message also disposes its attachment streams and any views still attached,
      ' which is why the shared view is detached first.
      pMsg.Dispose()
      lSmtpClient.Dispose()

    End Try

    Return _ret
  End Function

  Public Function Send_Client_EWS(pMsg As MailMessage) As Boolean


    Dim _service As Microsoft.Exchange.WebServices.Data.ExchangeService = Nothing

    Try
      ' Exchange2016 is the fallback. MailServerVersion must match an ExchangeVersion member name,
      ' e.g. "Exchange2013_SP1", and any value that Enum.Parse rejects silently keeps the
      ' fallback.
      Dim _ewsExchangeVersion As ExchangeVersion = ExchangeVersion.Exchange2016

      If _mailSettings.MailServerVersion <> "" Then
        Try
          _ewsExchangeVersion = [Enum].Parse(GetType(ExchangeVersion), _mailSettings.MailServerVersion)
        Catch ex As Exception
        End Try
      End If

      ' On this path SmtpHost holds the full EWS endpoint URL. A bare host name is not an absolute
      ' URI, so Uri throws and the Catch below reports it.
      _service = New ExchangeService(_ewsExchangeVersion) With {
      .Url = New Uri(_mailSettings.SmtpHost)
    }

      ' A blank domain uses the two-argument credential; otherwise the domain is added for Windows
      ' authentication.
      If String.IsNullOrWhiteSpace(_mailSettings.SmtpDomain) Then
        _service.Credentials = New System.Net.NetworkCredential(_mailSettings.SmtpUserName, _mailSettings.SmtpPassword)
      Else
        _service.Credentials = New System.Net.NetworkCredential(_mailSettings.SmtpUserName, _mailSettings.SmtpPassword, _mailSettings.SmtpDomain)
      End If

      _service.Url = New Uri(_mailSettings.SmtpHost)

      ' Das Zertifikat des Exchange-Servers wird nur ohne Fehler der TLS-Prüfung akzeptiert; ein selbstsigniertes muss dem Rechner vertraut sein:
      _service.ServerCertificateValidationCallback = Function(sender, cert, chain, errors) errors = System.Net.Security.SslPolicyErrors.None

    Catch ex As Exception
      AddErrorMsg("EWS - ExchangeService Fehler: " & vbCrLf & vbCrLf & ex.ToString)
      RaiseEvent OnEmailSended(_mailData, False, ex.Message)
      Return False
    End Try

    ' Reached only when construction succeeded, because every failure above returns from the
    ' Catch.
    If _service Is Nothing Then
      Return False
    End If

    Try

      Dim _msg As New Microsoft.Exchange.WebServices.Data.EmailMessage(_service)
      _msg.Subject = _mailData.MailSubject

      Dim _bodyContent As String = _mailData.MailBody

      If _mailData.IsBodyView Then
        Try
          Dim _views As AlternateView = _mailData.MailBodyView
          Dim reader As New System.IO.StreamReader(_views.ContentStream)
          ' Rewinds before reading and again after, so the stream is left at its start for the EML
          ' export and for later sends.
          _views.ContentStream.Position = 0
          _bodyContent = reader.ReadToEnd()
          _views.ContentStream.Position = 0
        Catch
          ' If the view's stream cannot be read, the plain body is used instead, with CRLF turned
          ' into line-break tags.
          _bodyContent = Replace(_mailData.MailBody, vbCrLf, "<br>")
        End Try
      Else
        _bodyContent = Replace(_mailData.MailBody, vbCrLf, "<br>")
      End If

      _msg.Body = New MessageBody(BodyType.HTML, _bodyContent)

      ' Empfänger hinzufügen
      If Not String.IsNullOrWhiteSpace(_mailData.MailTo) Then
        ' The EWS collection accepts plain address strings, so the trimmed entries from
        ' SplitAddresses are added as they are.
        For Each _item In SplitAddresses(_mailData.MailTo)
          _msg.ToRecipients.Add(_item)
        Next
      End If

      If Not String.IsNullOrWhiteSpace(_mailData.MailCC) Then
        For Each _item In SplitAddresses(_mailData.MailCC)
          _msg.CcRecipients.Add(_item)
        Next
      End If

      If Not String.IsNullOrWhiteSpace(_mailData.MailBCC) Then
        For Each _item In SplitAddresses(_mailData.MailBCC)
          _msg.BccRecipients.Add(_item)
        Next
      End If

      ' Attachments hinzufügen
      For Each _file In _mailData.MailAttachment
        ' Missing files are skipped silently; existing ones are read into memory and attached by
        ' file name.
        If System.IO.File.Exists(_file) Then
          Using _fileStream As New System.IO.FileStream(_file, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim _ms As New System.IO.MemoryStream()
            _fileStream.CopyTo(_ms)
            _ms.Position = 0
            _msg.Attachments.AddFileAttachment(Path.GetFileName(_file), _ms.ToArray())
          End Using
        End If
      Next

      ' Inline
      If _mailData.IsBodyView Then
        Try
          For Each _resource As LinkedResource In _mailData.MailBodyView.LinkedResources
            Using memoryStream As New MemoryStream()
              _resource.ContentStream.Position = 0
              _resource.ContentStream.CopyTo(memoryStream)
              _resource.ContentStream.Position = 0

              ' Inline resources are named by their content id and flagged IsInline, so the cid:
              ' references in the HTML body resolve to them.
              Dim _inlineFile = _msg.Attachments.AddFileAttachment(_resource.ContentId, memoryStream.ToArray())
              _inlineFile.ContentType = _resource.ContentType.MediaType
              ' Inline Attachment als Inline-Resource markieren
              _inlineFile.ContentId = _resource.ContentId
              _inlineFile.IsInline = True
            End Using
          Next
        Catch ex As Exception
          ' Inline-image failures are only written to the console; the message is still sent,
          ' possibly without its images.
          Console.WriteLine("EWS inline image Error: " & ex.Message)
        End Try
      End If

      If _mailData.IsUrgent Then
        _msg.Importance = Microsoft.Exchange.WebServices.Data.Importance.High
      End If

      _msg.Send()

      If _mailData.MailEmlFilePath <> "" Then
        ' The EML copy is written from the System.Net.Mail message, not from the EWS message that
        ' was sent, so settings made only on the EWS message, such as importance, do not appear in
        ' it.
        SaveMsgFile(pMsg, _mailData.MailEmlFilePath, False)
      End If

      Return True

    Catch ex As Exception
      AddErrorMsg("EWS - Fehler: " & vbCrLf & vbCrLf & ex.ToString)
      RaiseEvent OnEmailSended(_mailData, False, ex.Message)
      Return False
    End Try

  End Function

  Private Function SplitAddresses(pMailAddresses As String) As List(Of String)
    Dim _errorMsg As String = ""
    ' Runs the raw list through C_MailChecking.ValidEmailAddress and splits the string it returns
    ' on semicolons and commas, trimming each entry and dropping empty ones. The checker's error
    ' text is discarded.
    Dim _arr As String = C_MailChecking.ValidEmailAddress(pMailAddresses, _errorMsg)
    Dim _ret As New List(Of String)

    For Each _part As String In _arr.Split({";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
      Dim _item As String = _part.Trim()
      If _item <> "" Then
        _ret.Add(_item)
      End If
    Next

    Return _ret
  End Function

  ''' <summary>
  ''' Writes the message as an .eml file at pFilename: a pickup-directory SmtpClient drops it into a
  ''' fresh temporary folder next to the target, and the file is then copied over.
  ''' </summary>
  Private Sub SaveMsgFile(pMessage As MailMessage, ByRef pFilename As String, Optional pAddUnsentHeader As Boolean = True)

    Dim _tempDir As String = ""

    Try

      ' A GUID-named subfolder under WfpEMLTemp keeps concurrent exports from picking up each
      ' other's files.
      _tempDir = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(pFilename), "WfpEMLTemp", Guid.NewGuid.ToString("N"))
      System.IO.Directory.CreateDirectory(_tempDir)

      Using _client As New System.Net.Mail.SmtpClient
        _client.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory
        _client.PickupDirectoryLocation = _tempDir
        _client.Send(pMessage)
      End Using

      Dim _emlFiles() As String = Directory.GetFiles(_tempDir, "*.eml")
      If _emlFiles.Length > 0 Then
        ' The newest .eml is taken in case several exist, and the copy overwrites any existing
        ' file at pFilename.
        Dim _lastEml As String = _emlFiles.OrderByDescending(Function(f) File.GetCreationTime(f)).First()
        System.IO.File.Copy(_lastEml, pFilename, True)
        System.IO.File.Delete(_lastEml)
      End If

      ' Prepending X-Unsent: 1 as the first header marks the file as an unsent draft for mail
      ' programs that honour it. Every caller in this class passes False.
      If pAddUnsentHeader Then
        Dim _content As String = System.IO.File.ReadAllText(pFilename, System.Text.Encoding.UTF8)
        _content = "X-Unsent: 1" & Environment.NewLine & _content
        System.IO.File.WriteAllText(pFilename, _content, System.Text.Encoding.UTF8)
      End If

    Catch ex As Exception
      AddErrorMsg("Error: Exporting EML" & vbCrLf & ex.Message)
      ' On failure pFilename is blanked. Callers pass MailEmlFilePath ByRef, so if that property
      ' is writable Visual Basic writes the blank back to it, and later sends skip the export.
      pFilename = ""
    Finally
      Try
        If _tempDir <> "" Then
          ' Cleanup errors are swallowed so they never replace the export result. The WfpEMLTemp
          ' parent folder itself is left in place.
          If Directory.Exists(_tempDir) Then Directory.Delete(_tempDir, True)
        End If
      Catch
      End Try
    End Try

  End Sub

  Public Overrides Function ValidData() As Boolean

    ' Clearing first means errors from earlier calls do not count. Only the presence of settings
    ' and data is checked here.
    CleaErrors()
    If _mailSettings Is Nothing Then
      AddErrorMsg("Mail Einstellungen sind nicht vorhanden.")
    End If

    If _mailData Is Nothing Then
      AddErrorMsg("Mail Data sind nicht vorhanden.")
    End If

    Return IsValid
  End Function

#Region " Microsoft Graph "

  ' For Client Credentials Flow, we need a _client_secret to authenticate as an application
  ' This uses Application permissions and requires admin consent in Azure AD
  Private Async Function GetGraphAccessTokenAsync() As Task(Of String)
    Try

      Using httpClient As New System.Net.Http.HttpClient()
        Dim tokenEndpoint = $"https://login.microsoftonline.com/{_mailSettings.AplicationTenantId}/oauth2/v2.0/token"
        ' Client-credentials grant: the app authenticates with its own secret, and the .default
        ' scope covers the Graph application permissions already granted. Nothing is cached, so
        ' every Graph send fetches a new token.
        Dim tokenRequest = New Dictionary(Of String, String) From {
    {"client_id", _mailSettings.AplicationClientId},
    {"client_secret", _mailSettings.AplicationSecret},
    {"scope", "https://graph.microsoft.com/.default"},
    {"grant_type", "client_credentials"}
  }

        Dim content = New System.Net.Http.FormUrlEncodedContent(tokenRequest)
        Dim response = Await httpClient.PostAsync(tokenEndpoint, content)
        Dim result = Await response.Content.ReadAsStringAsync()

        If response.IsSuccessStatusCode Then
          ' Parse JSON response to extract access_token
          Dim jsonDoc = System.Text.Json.JsonDocument.Parse(result)
          Dim root = jsonDoc.RootElement
          ' GetProperty throws if access_token is missing, and the Catch below turns that into
          ' Nothing.
          Dim accessToken = root.GetProperty("access_token").GetString()
          Return accessToken
        Else
          ' Any failure, whether an HTTP error or an exception, is logged to the console and
          ' returned as Nothing, which Send_Client_Graph treats as no token.
          Console.WriteLine("Token Error: " & result)
          Return Nothing
        End If
      End Using
    Catch ex As Exception
      Console.WriteLine("GetAccessToken Error: " & ex.Message)
      Return Nothing
    End Try
  End Function

  Private Async Function SendMailViaGraphApiAsync(accessToken As String, messageObject As Object) As Task(Of String)
    Try


      Using httpClient As New System.Net.Http.HttpClient()

        ' Each call creates its own HttpClient carrying the bearer token.
        httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & accessToken)

        ' Use the _mailSettings.SmtpFrom address (which is an admin account with Mail.Send permission)
        Dim sendUrl = $"https://graph.microsoft.com/v1.0/users/{_mailSettings.SmtpFrom}/sendMail"

        ' Serialize the message object to JSON
        Dim jsonContent = System.Text.Json.JsonSerializer.Serialize(
        messageObject,
        New System.Text.Json.JsonSerializerOptions With {
          .PropertyNamingPolicy = System.Text.Json.JsonNamingPolicy.CamelCase,
          .WriteIndented = False,
          .DefaultIgnoreCondition = System.Text.Json.Serialization.JsonIgnoreCondition.WhenWritingNull
        })


        ' The JSON goes to the sendMail action of the SmtpFrom mailbox, so that mailbox is the
        ' sender whatever MailFrom holds. Camel-case naming leaves the already lower-case
        ' anonymous property names unchanged.
        Dim httpContent = New System.Net.Http.StringContent(jsonContent, System.Text.Encoding.UTF8, "application/json")
        Dim response = Await httpClient.PostAsync(sendUrl, httpContent)

        ' Success returns an empty string. Failure returns the response body or the exception
        ' message and also adds it to the error list.
        If response.IsSuccessStatusCode Then
          Return ""
        Else
          Dim errorContent = Await response.Content.ReadAsStringAsync()
          Console.WriteLine($"SendMail Error ({response.StatusCode}): {errorContent}")
          AddErrorMsg($"Graph API Error ({response.StatusCode}): {errorContent}")
          Return errorContent
        End If

      End Using
    Catch ex As Exception
      Console.WriteLine($"SendMail Error: {ex.Message}")
      AddErrorMsg($"SendMail Error: {ex.Message}")
      Return ex.Message
    End Try
  End Function

  ''' <summary>
  ''' Runs three stages in order: token, request body, send. Each stage has its own Catch that
  ''' records an error, raises OnEmailSended with False and returns False.
  ''' </summary>
  Private Function Send_Client_Graph(pMsg As MailMessage) As Boolean

    Dim _resultSended As Boolean = False
    Try
      Dim accessToken As String = Nothing
      Try
        ' Task.Run moves the async work onto the thread pool, so blocking on Result does not wait
        ' on a synchronization context that the calling thread holds. Exceptions arrive wrapped in
        ' AggregateException and land in the Catch below.
        accessToken = System.Threading.Tasks.Task.Run(Async Function() Await GetGraphAccessTokenAsync()).Result

        If String.IsNullOrEmpty(accessToken) Then
          AddErrorMsg("Graph-Token Fehler: " & "Could not obtain access token")
          RaiseEvent OnEmailSended(_mailData, False, "Could not obtain access token")
          Return False
        End If

      Catch ex As Exception
        AddErrorMsg("Graph-Token Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Return False
      End Try

      Dim msgObject As Object = Nothing
      Try
        msgObject = CreateGraphMailContent()
      Catch ex As Exception
        AddErrorMsg("Graph-CreateContent Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Return False
      End Try

      Try
        Dim _sendedError As String = System.Threading.Tasks.Task.Run(Async Function() Await SendMailViaGraphApiAsync(accessToken, msgObject)).Result

        ' The send counts as successful only when the returned text is empty.
        _resultSended = (_sendedError = "")

        If _resultSended Then
          ' Clearing here removes the error left by any earlier failure, so a successful send
          ' reports no errors unless the EML export adds one.
          CleaErrors()
          If _mailData.MailEmlFilePath <> "" Then
            SaveMsgFile(pMsg, _mailData.MailEmlFilePath, False)
          End If

        Else
          AddErrorMsg("Graph-Send Fehler: " & "Email could not be sent")
          RaiseEvent OnEmailSended(_mailData, False, $"Graph-Send Fehler: {_sendedError}")
        End If

      Catch ex As Exception
        AddErrorMsg("Graph-Send Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Return False
      End Try

    Catch ex As Exception
      AddErrorMsg("Graph Fehler: " & vbCrLf & vbCrLf & ex.ToString)
      RaiseEvent OnEmailSended(_mailData, False, ex.Message)
      Return False
    End Try

    Return _resultSended

  End Function

#End Region

  Private Function Send_Client_MailKit(pMsg As MailMessage) As Boolean

    Dim _ret As Boolean = False
    ' The MIME message is converted once from the System.Net.Mail message. Later changes such as
    ' Priority are made on this copy, and pMsg is used only for the EML export.
    Dim _message = MimeMessage.CreateFromMailMessage(pMsg)

    Using _client = New MailKit.Net.Smtp.SmtpClient

      If _mailSettings.SmtpDomain <> "" Then
        ' LocalDomain is the name MailKit announces in its EHLO/HELO greeting.
        _client.LocalDomain = _mailSettings.SmtpDomain
      End If


      Try
        ' Auto lets MailKit choose the encryption by port and server offer: SSL on connect for
        ' port 465, and STARTTLS when the server advertises it.
        Dim _ssLOptions = MailKit.Security.SecureSocketOptions.Auto
        _client.Connect(_mailSettings.SmtpHost, CInt(_mailSettings.SmtpPort), _ssLOptions)
        If Not _client.IsConnected Then
          AddErrorMsg("Connection-Fehler: " & "The connection to the server is not established")
          RaiseEvent OnEmailSended(_mailData, False, "The connection to the server is not established")
          Return False
        End If
      Catch ex As MailKit.Net.Smtp.SmtpCommandException
        AddErrorMsg("MailKit.Smtp-Connect Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Return False
      Catch ex As MailKit.Net.Smtp.SmtpProtocolException
        AddErrorMsg("MailKit.Protocol-Connect Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Return False
      Catch ex As Exception
        AddErrorMsg("MailKit-Connect Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Return False
      End Try

      Try
        ' Without UseUserCredentials, no authentication is attempted and the message is sent
        ' without logging in.
        If _mailSettings.UseUserCredentials Then

          If _mailSettings.SendAuthType = C_MailConfigaration.AuthType.OAuth2 Then
            ' Check if OAuth2 token is required (e.g., for Microsoft 365 with 2FA)

            Dim _token As MailKit.Security.SaslMechanismOAuth2 = Nothing

            ' Uses the same Task.Run pattern as the Graph path. A remembered interactive-login
            ' failure surfaces here as an exception until its five-minute window ends.
            _token = System.Threading.Tasks.Task.Run(Async Function() Await C_MailTokenManager.GetValidTokenAsync(_mailSettings)).Result

            _client.Authenticate(_token)
          Else
            _client.Authenticate(_mailSettings.SmtpUserName, _mailSettings.SmtpPassword)
          End If


          ' The authentication result is checked after each successful Authenticate call before
          ' anything is sent.
          If Not _client.IsAuthenticated Then
            AddErrorMsg("Authenticate-Fehler: " & "User is not authenticated")
            RaiseEvent OnEmailSended(_mailData, False, "User is not authenticated")
            Return False
          End If

        End If

      Catch ex As MailKit.Net.Smtp.SmtpCommandException
        AddErrorMsg("MailKit.Smtp-Authenticate Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Return False
      Catch ex As MailKit.Net.Smtp.SmtpProtocolException
        AddErrorMsg("MailKit.Protocol-Authenticate Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Return False
      Catch ex As Exception
        AddErrorMsg("MailKit-Authenticate Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Return False
      End Try

      If _mailData.IsUrgent Then
        ' Set on the MIME copy, because changes to pMsg after conversion would not reach the
        ' message being sent.
        _message.Priority = MessagePriority.Urgent
      End If


      Try

        _client.Send(_message)
        CleaErrors()

        If _mailData.MailEmlFilePath <> "" Then
          SaveMsgFile(pMsg, _mailData.MailEmlFilePath, False)
        End If

        ' Disconnect(True) sends QUIT after the EML export. On every earlier return, the Using
        ' block closes the connection.
        _client.Disconnect(True)

        _ret = True

      Catch ex As MailKit.Net.Smtp.SmtpCommandException
        AddErrorMsg("MailKit.Smtp Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
      Catch ex As MailKit.Net.Smtp.SmtpProtocolException
        AddErrorMsg("MailKit.Protocol Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
      Catch ex As Exception
        AddErrorMsg("MailKit Fehler: " & vbCrLf & vbCrLf & ex.ToString)
        RaiseEvent OnEmailSended(_mailData, False, ex.Message)
      End Try

    End Using

    Return _ret
  End Function

End Class
