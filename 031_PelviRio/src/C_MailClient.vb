' Sends one mail described by a C_MailData over SMTP, using System.Net.Mail or MailKit as the
' C_MailConfigaration settings choose. SendEmail validates the client, the settings and the data,
' and lets OnBeforeEmailSending veto. It then builds a System.Net.Mail MailMessage in
' CreateMailContent and hands it to Send_Client_Net or Send_Client_MailKit. When MaxEmailSize is
' non-zero, SplitEmailSize spreads the attachments over several mails sent in order, and _mailData
' is swapped for each part because CreateMailContent and both senders read that field. Failures go
' into the inherited error list and out through OnEmailSended with sended False; a successful
' SendEmail raises it once with True.
Imports System.IO
Imports System.Net.Mail
Imports System.Text
Imports System.Net
Imports MailKit.Net.Smtp
Imports MimeKit
Imports System.Threading
Imports Microsoft.Identity.Client

Public Class C_MailClient
    Inherits C_ValidData
    Private ReadOnly _mailSettings As C_MailConfigaration
    Private _mailData As C_MailData
    ''' <summary>
    ''' Zero disables splitting; otherwise it is multiplied by 1024 and compared with attachment
    ''' sizes counted in whole kilobytes, so 5 allows about 5120 KB per mail.
    ''' </summary>
    Private _mailMaxEmailSize As Decimal

    ''' <summary>
    ''' Raised with sended True once per successful SendEmail, and with False by each failing send
    ''' attempt and by ShowError, so a split mail can report a failure for the part that stopped it.
    ''' </summary>
    Public Delegate Sub EmailSendedEventHandler(mailValues As C_MailData, sended As Boolean, ReturnErrorMsg As String)
    ''' <summary>
    ''' Handlers may set AllowSend to False; SendEmail then returns False without sending and
    ''' without raising OnEmailSended.
    ''' </summary>
    Public Delegate Sub EmailSendingEventHandler(mailValues As C_MailData, ByRef AllowSend As Boolean)

    Public Event OnEmailSended As EmailSendedEventHandler
    Public Event OnBeforeEmailSending As EmailSendingEventHandler


    Public Property MaxEmailSize() As Decimal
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

        ' Nothing converts to 0 for a Decimal, so a new client sends everything as one mail until
        ' MaxEmailSize is set.
        _mailMaxEmailSize = Nothing
    End Sub

    Public Property EmailData() As C_MailData
        Get
            Return _mailData
        End Get
        Set(value As C_MailData)
            _mailData = value
        End Set
    End Property

    Public ReadOnly Property SmtpSettings() As C_MailConfigaration
        Get
            Return _mailSettings
        End Get
    End Property

    ''' <summary>
    ''' Lets a caller route a failure from ValidData or SendEmail through the same OnEmailSended
    ''' handler used for send errors.
    ''' </summary>
    Public Sub ShowError()
        If Not IsValid Then
            RaiseEvent OnEmailSended(_mailData, False, ErrorMessage)
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the client, settings or data fail validation, when a handler vetoes, or
    ''' when any send fails; only the send paths raise the failure event themselves.
    ''' </summary>
    Public Function SendEmail() As Boolean
        SendEmail = False

        CleaErrors()

        If ValidData() Then
            If Not _mailSettings.ValidData Then
                AddErrorMsg(_mailSettings.ErrorMessage)
                Exit Function
            End If
            If Not _mailData.ValidData Then
                AddErrorMsg(_mailData.ErrorMessage)
                Exit Function
            End If

            Dim send = True

            ' The handler always sees the whole original mail, before any split by size.
            RaiseEvent OnBeforeEmailSending(EmailData, send)

            If send Then

                Dim sendOK As Boolean = False


                If _mailMaxEmailSize = 0 Then
                    If _mailSettings.UseSmtpClientNet Then
                        ' CreateMailContent is invoked here without parentheses, so a fresh
                        ' MailMessage is built from the current _mailData for this send.
                        sendOK = Send_Client_Net(CreateMailContent)
                    Else
                        sendOK = Send_Client_MailKit(CreateMailContent)
                    End If

                    If sendOK Then
                        RaiseEvent OnEmailSended(_mailData, True, "")
                    End If
                    Return sendOK
                Else
                    ' Nach Größe aufteilen
                    Dim listEmailSize = SplitEmailSize(EmailData)

                    If listEmailSize.Count = 0 Then
                        SendEmail = False
                        Exit Function
                    End If
                    Dim listAllAttachemnts = New List(Of String)
                    ' Kept so the caller's EmailData is restored on both the failure exit and the
                    ' normal end of the loop.
                    Dim originalMailData = _mailData

                    For i = 0 To listEmailSize.Count - 1
                        ' _mailData is replaced by each part, so CreateMailContent builds that
                        ' part. When the send ends, EmailData is set back to the original mail.
                        _mailData = listEmailSize(i)

                        ' Collects only files that SplitEmailSize placed in a part, so attachments
                        ' that did not exist on disk are not reported.
                        listAllAttachemnts.AddRange(_mailData.MailAttachment)

                        If _mailSettings.UseSmtpClientNet Then
                            sendOK = Send_Client_Net(CreateMailContent)
                        Else
                            sendOK = Send_Client_MailKit(CreateMailContent)
                        End If
                        If sendOK = False Then
                            _mailData = originalMailData
                            SendEmail = False
                            Exit Function
                        End If
                    Next
                    ' At this point _mailData is the last part; the success event receives that
                    ' part carrying the full list of sent attachments, before the original is put
                    ' back.
                    _mailData.MailAttachment = listAllAttachemnts
                    If sendOK Then
                        RaiseEvent OnEmailSended(_mailData, True, "")
                    End If
                    _mailData = originalMailData
                    Return sendOK
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Wenn MaxEmailSize eingestellt ist, wird ein Email in mehrere Emails aufgeteilt
    ''' </summary>
    ''' <param name="pDataItem">Original Email</param>
    ''' <returns>Liste(Of EmailData)</returns>
    Private Function SplitEmailSize(pDataItem As C_MailData) As List(Of C_MailData)
        Dim Result As New List(Of C_MailData)


        If _mailMaxEmailSize = 0 Then
            Result.Add(pDataItem)
            Return Result
        End If

        ' The first mail always exists. A file that reaches the limit starts a new mail only when
        ' the current one already holds a file.
        Dim basicMailIteem = pDataItem.CopyValues
        'Basic
        basicMailIteem.MailAttachment = New List(Of String)
        Result.Add(basicMailIteem)

        ' Example: MaxEmailSize 5 gives 5120; files of 3000 KB and 2500 KB go into mail 1, then
        ' 3000 + 2500 = 5500 reaches 5120 and the second file opens mail 2.
        Dim limitBytes As Long = _mailMaxEmailSize * 1024
        Dim curSumBytes As Long = 0
        For i = 0 To pDataItem.MailAttachment.Count - 1
            Dim fileSizeK As Long = 0
            Dim MailItem = pDataItem.MailAttachment(i)
            ' Missing files are skipped silently here and again in CreateMailContent, so they
            ' never count toward a size.
            If Not File.Exists(MailItem) Then
                Continue For
            End If

            ' CLng rounds the kilobyte value to the nearest whole number, with halves going to the
            ' even neighbour, so a 1536 byte file counts as 2 KB.
            fileSizeK = CLng(FileLen(MailItem) / 1024)

            Dim newMailItem As Boolean = False
            If fileSizeK >= limitBytes Then
                newMailItem = True
            ElseIf curSumBytes + fileSizeK >= limitBytes Then
                newMailItem = True
            End If
            ' A file alone larger than the limit still gets sent, in its own mail; if the current
            ' mail is still empty it simply goes there instead of leaving an empty part behind.
            If newMailItem AndAlso Result(Result.Count - 1).MailAttachment.Count > 0 Then
                Dim basicMailIteem2 = pDataItem.CopyValues
                'Basic
                basicMailIteem2.MailAttachment = New List(Of String)
                Result.Add(basicMailIteem2)

                ' The running total restarts for the new part and then receives the current file's
                ' size on the next step.
                curSumBytes = 0
            End If
            curSumBytes += fileSizeK

            Result(Result.Count - 1).AddAttachemnt(MailItem)
        Next
        If Result.Count > 1 Then
            For i = 0 To Result.Count - 1
                ' Only split mails are numbered, for example "Mail 1/2 : " followed by the
                ' original subject.
                Result(i).MailSubject = $"Mail {i + 1}/{Result.Count} : " + Result(i).MailSubject
            Next
        End If
        Return Result
    End Function

#Region "Send Email2"
    ''' <summary>
    ''' The sender comes from the mail data first, then from the SMTP settings, and otherwise from a
    ''' fixed default address; with SmtpNotifyEmail the same sender is also the reply-to.
    ''' </summary>
    Private Function CreateMailContent() As MailMessage
        Dim msgFrom As MailAddress = New MailAddress("noreply@mailer.example")
        If _mailData.MailFrom <> "" Then
            msgFrom = New MailAddress(_mailData.MailFrom)
        ElseIf _mailSettings.SmtpFrom <> "" Then
            msgFrom = New MailAddress(_mailSettings.SmtpFrom)
        End If
        Dim msg As New MailMessage With {
            .From = msgFrom
        }

        msg.Subject = _mailData.MailSubject

        Dim AllAddress As List(Of String) = Nothing
        Dim AllAddressStr As String() = Nothing
        Dim TestTo = _mailData.MailTo : Dim Rtn1 = ""
        ' The result of C_MailChecking.ValidEmailAddress is split on semicolons and blank entries
        ' are skipped; each remaining entry must parse as a MailAddress or the constructor throws
        ' out of CreateMailContent.
        AllAddressStr = Split(C_MailChecking.ValidEmailAddress(TestTo, Rtn1), _
                      ";")

        For i = 0 To AllAddressStr.Count - 1
            If Trim(AllAddressStr(i)) = "" Then
                Continue For
            End If

            Dim toAddress As New MailAddress(AllAddressStr(i))
            msg.To.Add(toAddress)
        Next
        AllAddressStr = {}
        Dim TestCC = _mailData.MailCC : Dim Rtn2 = ""
        AllAddressStr = Split(C_MailChecking.ValidEmailAddress(TestCC, Rtn2), _
                      ";")

        For i = 0 To AllAddressStr.Count - 1
            If Trim(AllAddressStr(i)) = "" Then
                Continue For
            End If

            Dim ccAddress As New MailAddress(AllAddressStr(i))

            msg.CC.Add(ccAddress)
        Next
        AllAddressStr = {}
        Dim TestBcc = _mailData.MailBCC : Dim Rtn3 = ""
        AllAddressStr = Split(C_MailChecking.ValidEmailAddress(TestBcc, Rtn3), _
                      ";")
        For i = 0 To AllAddressStr.Count - 1
            If Trim(AllAddressStr(i)) = "" Then
                Continue For
            End If

            Dim bccAddress As New MailAddress(AllAddressStr(i))

            msg.Bcc.Add(bccAddress)

        Next
        For i = 0 To _mailData.MailAttachment.Count - 1
            If Not File.Exists(_mailData.MailAttachment(i)) Then
                Continue For
            End If
            Using fileStream = New FileStream(_mailData.MailAttachment(i), FileMode.Open, FileAccess.Read)
                ' The file is copied into memory so its handle closes at End Using while the
                ' attachment keeps the data; the streams are released when the MailMessage is
                ' disposed.
                Dim memoryStream = New MemoryStream()
                fileStream.CopyTo(memoryStream)
                memoryStream.Position = 0
                Dim attachment As New Attachment(memoryStream, Path.GetFileName(_mailData.MailAttachment(i)))
                msg.Attachments.Add(attachment)
            End Using
        Next

        ' Asks the server for a delivery notification on success when SmtpNotifyEmail is set, and
        ' explicitly for none otherwise.
        msg.DeliveryNotificationOptions = If(_mailSettings.SmtpNotifyEmail, DeliveryNotificationOptions.OnSuccess, DeliveryNotificationOptions.Never)
        If _mailSettings.SmtpNotifyEmail Then
            msg.ReplyToList.Add(msgFrom)
        End If


        msg.IsBodyHtml = True

        If _mailData.IsBodyView Then
            msg.AlternateViews.Add(_mailData.MailBodyView)
        Else
            ' The body is always sent as HTML, so plain line breaks become br tags; a prepared
            ' body view is attached as an alternate view instead.
            msg.Body = Replace(_mailData.MailBody, vbCrLf, "<br>")
        End If

        Return msg
    End Function

    ''' <summary>
    ''' Send Email from mailSettings to mailTo
    ''' </summary>
    ''' <param name="pMsg"></param>
    ''' <returns></returns>
    Private Function Send_Client_Net(pMsg As MailMessage) As Boolean
        Send_Client_Net = False

        Dim SmtpClient As New System.Net.Mail.SmtpClient
        Dim userCredential As New NetworkCredential With {
            .UserName = _mailSettings.SmtpUserName,
            .Password = _mailSettings.SmtpPassword
        }
        If _mailSettings.SmtpDomain <> "" Then
            userCredential.Domain = _mailSettings.SmtpDomain
        End If

        ' The process's default credentials are used unless UseUserCredentials is set; the domain
        ' is added to the explicit credentials only when configured.
        SmtpClient.UseDefaultCredentials = True
        If _mailSettings.UseUserCredentials Then
            ' Provide network credentials
            SmtpClient.UseDefaultCredentials = False
            SmtpClient.Credentials = userCredential
        End If
        SmtpClient.Host = _mailSettings.SmtpHost
        SmtpClient.Port = _mailSettings.SmtpPort
        SmtpClient.EnableSsl = _mailSettings.SmtpSSL

        Try
            pMsg.BodyEncoding = Encoding.UTF8

            SmtpClient.Send(pMsg)
            ' Clears messages from earlier attempts after a successful send; an eml export failure
            ' afterwards adds an error but leaves the return value True.
            CleaErrors()

            If _mailData.MailEmlFilePath <> "" Then
                SaveMsgFile(pMsg, _mailData.MailEmlFilePath, False)
            End If

            Send_Client_Net = True

        Catch err As SmtpException

            AddErrorMsg("Net.Smtp Fehler: " & vbCrLf & vbCrLf & err.ToString)
            RaiseEvent OnEmailSended(_mailData, False, err.Message)
            Exit Function
        Catch err As Exception

            AddErrorMsg("Net. Fehler: " & vbCrLf & vbCrLf & err.ToString)
            RaiseEvent OnEmailSended(_mailData, False, err.Message)
            Exit Function
        Finally
            ' The prepared body view belongs to the mail data and is reused by later messages.
            If _mailData.IsBodyView Then pMsg.AlternateViews.Remove(_mailData.MailBodyView)
            ' Disposing the message also disposes its attachments and their memory streams, which
            ' is why the shared body view is detached first.
            pMsg.Dispose()
            SmtpClient.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The message is serialized through the framework's non-public MailWriter by reflection; any
    ''' failure there, including a missing member, lands in the catch and is only recorded.
    ''' pFilename is cleared on failure, and because it is ByRef the caller's argument is cleared
    ''' too.
    ''' </summary>
    Private Sub SaveMsgFile(pMessage As System.Net.Mail.MailMessage, ByRef pFilename As String, Optional pAddUnsentHeader As Boolean = True)
        Try
            Using fs = File.Open(pFilename, FileMode.Create)
                If pAddUnsentHeader Then

                    Dim binaryWriter As New BinaryWriter(fs)
                    ' Optionally writes an X-Unsent header line first; both callers in this class
                    ' pass False.
                    binaryWriter.Write(System.Text.Encoding.UTF8.GetBytes("X-Unsent: 1" + Environment.NewLine))
                End If

                Dim mailWriterContentStream = GetType(System.Net.Mail.SmtpClient).Assembly.GetType("System.Net.Mail.MailWriter").GetConstructor(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, New Type() {GetType(Stream)}, Nothing).Invoke(New Object() {fs})
                GetType(MailMessage).GetMethod("Send", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pMessage, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, New Object() {mailWriterContentStream, True, True}, Nothing)
                mailWriterContentStream.GetType().GetMethod("Close", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(mailWriterContentStream, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, New Object() {}, Nothing)

            End Using
        Catch err As Exception
            AddErrorMsg("Fehler: Export eml" + vbCrLf & err.Message)
            pFilename = ""
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Only checks that settings and data exist; their own rules are checked separately by
    ''' SendEmail.
    ''' </summary>
    Public Overrides Function ValidData() As Boolean
        CleaErrors()
        If _mailSettings Is Nothing Then
            AddErrorMsg("Mail Einstellungen sind nicht vorhanden.")
        End If

        If _mailData Is Nothing Then
            AddErrorMsg("Mail Data sind nicht vorhanden.")
        End If
        Return IsValid
    End Function

#Region "Send Email3"

    ''' <summary>
    ''' Gets an access token from Microsoft Identity with the configured user name and password and
    ''' the semicolon-separated scopes, and wraps any error in an exception whose message begins
    ''' with an OAuth label.
    ''' </summary>
    Private Async Function authenticateOAuth2Async() As Task(Of MailKit.Security.SaslMechanismOAuth2)
        Dim userName As String = _mailSettings.SmtpUserName
        Dim password As String = _mailSettings.SmtpPassword
        Dim securePassword = New NetworkCredential("", password).SecurePassword
        Dim publicClient2 As IPublicClientApplication = PublicClientApplicationBuilder.CreateWithApplicationOptions(New PublicClientApplicationOptions With {
            .ClientId = _mailSettings.OAuthClientId,
            .TenantId = _mailSettings.OAuthTenantId,
            .RedirectUri = _mailSettings.OAuthRedirectUri
        }).Build()
        Dim scopes As String() = Split(_mailSettings.OAuthScopes, ";")

        Try
            Dim authResult = Await publicClient2.AcquireTokenByUsernamePassword(scopes, userName, password).ExecuteAsync()

            Return New MailKit.Security.SaslMechanismOAuth2(authResult.Account.Username, authResult.AccessToken)

        Catch ex As Exception

            Throw New Exception($"Mail - OAuth Authentication{vbCrLf}{ex.Message}", ex)
        End Try
    End Function

    Private Function Send_Client_MailKit(pMsg As MailMessage) As Boolean
        Dim Result = False
        ' MailKit sends a MimeMessage converted from the MailMessage, while the eml export below
        ' still uses the original MailMessage.
        Dim source = MimeMessage.CreateFromMailMessage(pMsg)

        Using Smtp As New MailKit.Net.Smtp.SmtpClient
            ' The server certificate is accepted only when the platform reports no SSL policy
            ' errors.
            Smtp.ServerCertificateValidationCallback = Function(s, c, h, e) e = Net.Security.SslPolicyErrors.None
            If _mailSettings.SmtpDomain <> "" Then
                Smtp.LocalDomain = _mailSettings.SmtpDomain
            End If

            Try
                ' Auto lets MailKit choose implicit SSL or STARTTLS from the port and what the
                ' server offers.
                Smtp.Connect(_mailSettings.SmtpHost, _mailSettings.SmtpPort, MailKit.Security.SecureSocketOptions.Auto)
                If Not Smtp.IsConnected Then
                    AddErrorMsg("Connection-Fehler: The connection to the server is not established")
                    RaiseEvent OnEmailSended(_mailData, False, "The connection to the server is not established")
                    Exit Function
                End If
            Catch err As SmtpCommandException
                AddErrorMsg("MailKit.Smtp-Connect Fehler: " & vbCrLf & vbCrLf & err.ToString)
                RaiseEvent OnEmailSended(_mailData, False, err.Message)
                Exit Function
            Catch err As SmtpProtocolException
                AddErrorMsg("MailKit.Protocol-Connect Fehler: " & vbCrLf & vbCrLf & err.ToString)
                RaiseEvent OnEmailSended(_mailData, False, err.Message)
                Exit Function
            Catch err As Exception
                AddErrorMsg("MailKit-Connect Fehler: " & vbCrLf & vbCrLf & err.ToString)
                RaiseEvent OnEmailSended(_mailData, False, err.Message)
                Exit Function
            End Try


            Try
                If _mailSettings.UseUserCredentials Then
                    If _mailSettings.UseAuthenticateOAuth2 Then
                        Dim smtp1OAuth2 As MailKit.Security.SaslMechanismOAuth2 = Nothing
                        ' The token request runs on a pool thread and is awaited by blocking on
                        ' Result, so its errors arrive wrapped in an AggregateException and reach
                        ' the general catch below.
                        smtp1OAuth2 = System.Threading.Tasks.Task.Run(Async Function() Await authenticateOAuth2Async()).Result
                        Smtp.Authenticate(smtp1OAuth2)
                    Else
                        Smtp.Authenticate(_mailSettings.SmtpUserName, _mailSettings.SmtpPassword)
                    End If
                    If Not Smtp.IsAuthenticated Then
                        AddErrorMsg("Authenticate-Fehler: User is not authenticated")
                        RaiseEvent OnEmailSended(_mailData, False, "User is not authenticated")
                        Exit Function
                    End If
                End If

            Catch err As SmtpCommandException
                AddErrorMsg("MailKit.Smtp-Authenticate Fehler: " & vbCrLf & vbCrLf & err.ToString)
                RaiseEvent OnEmailSended(_mailData, False, err.Message)
                Exit Function
            Catch err As SmtpProtocolException
                AddErrorMsg("MailKit.Protocol-Authenticate Fehler: " & vbCrLf & vbCrLf & err.ToString)
                RaiseEvent OnEmailSended(_mailData, False, err.Message)
                Exit Function
            Catch err As Exception
                AddErrorMsg("MailKit-Authenticate Fehler: " & vbCrLf & vbCrLf & err.ToString)
                RaiseEvent OnEmailSended(_mailData, False, err.Message)
                Exit Function
            End Try
            Try
                ' Every failure path raises OnEmailSended with False and leaves Result False; the
                ' connection is closed by the Using block even when Disconnect is not reached.
                Smtp.Send(source)
                CleaErrors()
                If _mailData.MailEmlFilePath <> "" Then
                    SaveMsgFile(pMsg, _mailData.MailEmlFilePath, False)
                End If
                Smtp.Disconnect(True)


                Result = True
            Catch err As SmtpCommandException
                AddErrorMsg("MailKit.Smtp Fehler: " & vbCrLf & vbCrLf & err.ToString)
                RaiseEvent OnEmailSended(_mailData, False, err.Message)
            Catch err As SmtpProtocolException
                AddErrorMsg("MailKit.Protocol Fehler: " & vbCrLf & vbCrLf & err.ToString)
                RaiseEvent OnEmailSended(_mailData, False, err.Message)
            Catch err As Exception
                AddErrorMsg("MailKit Fehler: " & vbCrLf & vbCrLf & err.ToString)
                RaiseEvent OnEmailSended(_mailData, False, err.Message)
            End Try
        End Using

        Return Result

    End Function

#End Region

End Class
