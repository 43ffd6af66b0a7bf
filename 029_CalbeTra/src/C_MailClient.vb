' Sends one email described by a C_MailData through one of three transports chosen by the
' C_MailConfigaration: the Microsoft Graph HTTP API, MailKit SMTP, or System.Net.Mail SmtpClient.
' SendEmail validates this object, the settings and the data, then raises OnBeforeEmailSending so
' a subscriber can cancel. When MaxEmailSize is nonzero it splits the attachments over several
' messages and sends them in order. The content builders and send routines all read the shared
' _mailData field, so SendEmail swaps in each part and restores the original afterwards. Failures
' go into the inherited error list and out through OnEmailSended with sended False, and a nested
' token manager caches OAuth2 tokens for MailKit.
Imports System.Net
Imports System.Net.Mail
Imports System.Text
Imports MimeKit
Imports MailKit.Security

''' <summary>
''' Error state comes through the inherited IsValid, ErrorMessage, AddErrorMsg and CleaErrors; every
''' send routine clears it on success and appends to it on failure, so after a failed SendEmail the
''' ErrorMessage holds the full exception text.
''' </summary>
Public Class C_MailClient
    Inherits C_ValidData

    ''' <summary>
    ''' Fixed at construction and read by every transport for host, port, credentials, sender and
    ''' OAuth values; there is no setter, so another configuration needs another client.
    ''' </summary>
    ReadOnly _mailSettings As C_MailConfigaration
    ''' <summary>
    ''' The message currently being built and sent; during a split send it temporarily points at one
    ''' part, so anything reading it mid-send sees that part rather than the caller's object.
    ''' </summary>
    Dim _mailData As C_MailData
    ''' <summary>
    ''' Limit in units of 1024 KiB, so effectively MiB; SplitEmailSize multiplies it by 1024 and
    ''' compares against file sizes in KiB. Zero turns splitting off.
    ''' </summary>
    Private _mailMaxEmailSize As Decimal

    ''' <summary>
    ''' sended is True with an empty ReturnErrorMsg on success; on failure ReturnErrorMsg carries
    ''' the short exception or server message, while the long text stays in ErrorMessage.
    ''' </summary>
    Public Delegate Sub EmailSendedEventHandler(ByVal mailValues As C_MailData, ByVal sended As Boolean, ByVal ReturnErrorMsg As String)
    ''' <summary>
    ''' AllowSend is ByRef: a handler sets it to False to cancel, and SendEmail then returns False
    ''' with no error recorded and no OnEmailSended raised.
    ''' </summary>
    Public Delegate Sub EmailSendingEventHandler(ByVal mailValues As C_MailData, ByRef AllowSend As Boolean)

    ''' <summary>
    ''' Raised once per successful SendEmail, from SendEmail itself; failures raise it from inside
    ''' the send routines, so a split send that fails in part 2 raises one failure event for part 2
    ''' only.
    ''' </summary>
    Public Event OnEmailSended As EmailSendedEventHandler
    Public Event OnBeforeEmailSending As EmailSendingEventHandler

    ''' <summary>
    ''' Fractions are allowed: 2.5 becomes a 2560 KiB limit per message part; 0 sends everything in
    ''' one message.
    ''' </summary>
    Public Property MaxEmailSize As Decimal
        Get
            Return _mailMaxEmailSize
        End Get
        Set(ByVal Value As Decimal)
            _mailMaxEmailSize = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing is validated here; a Nothing settings or data object is caught later by ValidData
    ''' when SendEmail runs.
    ''' </summary>
    Public Sub New(ByVal pMailSettings As C_MailConfigaration, ByVal pMailData As C_MailData)
        Me._mailSettings = pMailSettings
        Me._mailData = pMailData
        _mailMaxEmailSize = 0

    End Sub

    Public Property EmailData As C_MailData
        Get
            Return Me._mailData
        End Get
        Set(value As C_MailData)
            Me._mailData = value
        End Set
    End Property
    Public ReadOnly Property SmtpSettings As C_MailConfigaration
        Get
            Return Me._mailSettings
        End Get
    End Property

    ''' <summary>
    ''' Reports whatever the last validation or send left in the error list, so it is only
    ''' meaningful after ValidData or SendEmail has run.
    ''' </summary>
    Public Sub ShowError()
        If IsValid = False Then
            RaiseEvent OnEmailSended(_mailData, False, ErrorMessage)
        End If
    End Sub
    ''' <summary>
    ''' Email senden
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SendEmail() As Boolean

        Dim resV As Boolean = False
        ' Clears errors from any previous send so they are not reported again; ValidData below
        ' clears them a second time before its own checks.
        Me.CleaErrors()

        ' Must run before the two checks below, because those dereference _mailSettings and
        ' _mailData and would throw if either were Nothing. Returns False without raising
        ' OnEmailSended; ShowError can report it.
        If Me.ValidData = False Then Return resV
        ' The settings' and data's own validation messages are copied into this object's error
        ' list, so the caller reads one ErrorMessage whatever failed.
        If _mailSettings.ValidData = False Then
            Me.AddErrorMsg(_mailSettings.ErrorMessage)
            Return resV
        End If
        If _mailData.ValidData = False Then
            Me.AddErrorMsg(_mailData.ErrorMessage)
            Return resV
        End If

        Dim vAllowedSend As Boolean = True
        ' EmailData returns _mailData, so handlers get the same object that will be sent and can
        ' still change it before content is built.
        RaiseEvent OnBeforeEmailSending(EmailData, vAllowedSend)
        If vAllowedSend = False Then Return resV

        Dim vResult As Boolean = False
        ' Unsplit path: one message built from _mailData and sent by the transport the settings
        ' select, Graph taking precedence over MailKit.
        If _mailMaxEmailSize = 0 Then

            Dim vContent As MailMessage
            ' Graph builds its own JSON-shaped content inside Send_Client_Graph; the two SMTP
            ' transports share the System.Net MailMessage from CreateMailContent.
            If _mailSettings.UseSendClientGraph = True Then
                vResult = Me.Send_Client_Graph()
            ElseIf _mailSettings.UseSendClientSMTP Then
                vContent = CreateMailContent()
                vResult = Me.Send_Client_MailKit(vContent)
            Else
                vContent = CreateMailContent()
                vResult = Me.Send_Client_Net(vContent)
            End If
            ' Only success is raised here; on failure the send routine has already raised the
            ' event and recorded the error.
            If vResult = True Then
                RaiseEvent OnEmailSended(_mailData, True, "")
            End If
            resV = vResult
            Return resV
        End If

        ' One C_MailData per part, each a copy with its own attachment list and, when there is
        ' more than one part, a numbered subject.
        Dim vMsgSplited As List(Of C_MailData) = SplitEmailSize(EmailData)
        If vMsgSplited.Count = 0 Then
            resV = False
            Return resV
        End If

        ' Gathers the attachments of every part sent, so the final success event reports all
        ' files, not just those of the last part.
        Dim vAttachmentList As New List(Of String)
        ' Held so the caller's object can be put back on both the failure and the success exit.
        Dim vOriginalMailData As C_MailData = _mailData
        For i = 0 To vMsgSplited.Count - 1
            ' _mailData is replaced by each part because the send routines and
            ' CreateMailContent read only _mailData. When the send ends it is set back to the
            ' original mail.
            _mailData = vMsgSplited(i)
            ' Appended before the send, but only read after the loop completes, which requires
            ' every part to have succeeded.
            vAttachmentList.AddRange(_mailData.MailAttachment)

            Dim vContent As MailMessage
            If _mailSettings.UseSendClientGraph = True Then
                vResult = Me.Send_Client_Graph()
            ElseIf _mailSettings.UseSendClientSMTP Then
                vContent = CreateMailContent()
                vResult = Me.Send_Client_MailKit(vContent)
            Else
                vContent = CreateMailContent()
                vResult = Me.Send_Client_Net(vContent)
            End If
            ' A failed part stops the loop. Parts already sent stay sent; the failure event was
            ' raised inside the send routine.
            If vResult = False Then
                _mailData = vOriginalMailData
                resV = False
                Return resV
            End If
        Next i
        ' At this point _mailData is the last part, so the success event carries its numbered
        ' subject, e.g. "Mail 3/3 : ...", with the combined attachment list of all parts.
        _mailData.MailAttachment = vAttachmentList

        ' Reaching this point means every part returned True, since any failure returned from
        ' inside the loop.
        If vResult = True Then
            RaiseEvent OnEmailSended(_mailData, True, "")
        End If
        ' Restored after the event, so handlers still see the last part and the caller gets its
        ' own object back.
        _mailData = vOriginalMailData

        resV = vResult
        Return resV

    End Function


    ''' <summary>
    ''' Distributes attachments greedily in their original order: each file goes into the current
    ''' part unless it would reach the limit, in which case a new part is opened. Files that do not
    ''' exist are skipped and appear in no part.
    ''' </summary>
    Private Function SplitEmailSize(ByVal pDataItem As C_MailData) As List(Of C_MailData)

        Dim vResult As New List(Of C_MailData)

        ' With no limit the original object is returned as is, not a copy, so its subject is not
        ' numbered.
        If _mailMaxEmailSize = 0 Then
            vResult.Add(pDataItem)
            SplitEmailSize = vResult
            Exit Function
        End If
        ' The first part is a copy with an empty attachment list; files are added to whichever
        ' part is last in vResult.
        Dim vMailData As C_MailData = pDataItem.CopyValues
        'natürlich muss hier was gesplittet werden
        vMailData.MailAttachment = New List(Of String)
        vResult.Add(vMailData)
        Dim vMaxAttachmentSize As Int64
        ' Converts the limit to KiB: MaxEmailSize 10 gives 10240, the limit used in the example
        ' below.
        vMaxAttachmentSize = CLng(_mailMaxEmailSize * 1024)
        Dim vSumFilesSize As Int64 = 0
        For i = 0 To pDataItem.MailAttachment.Count - 1
            Dim vFileSize As Int64 = 0
            Dim vFile As String = pDataItem.MailAttachment(i)
            If IO.File.Exists(vFile) = True Then
                ' FileLen gives bytes, and CLng rounds the KiB value: a 511-byte file counts as 0
                ' KiB, and 1536 bytes (1.5) counts as 2.
                vFileSize = CLng(FileLen(vFile) / 1024)
                Dim vAddNewMail As Boolean = False
                ' A single file at or above the limit is still sent, alone in its own part; it
                ' is never dropped or cut. Example with limit 10240: files of 6000 and 5000
                ' KiB give 6000 in the current part, then 6000 + 5000 = 11000 reaches the
                ' limit, so the 5000 file starts the next part.
                If vFileSize >= vMaxAttachmentSize Then
                    vAddNewMail = True
                ElseIf vSumFilesSize + vFileSize >= vMaxAttachmentSize Then
                    vAddNewMail = True
                End If
                ' A new part is opened only when the current one already has files, so an
                ' oversized first file goes into the empty first part instead of leaving that part
                ' empty.
                If vAddNewMail = True AndAlso vResult(vResult.Count - 1).MailAttachment.Count > 0 Then
                    Dim vMailDataAdditional = pDataItem.CopyValues
                    vMailDataAdditional.MailAttachment = New List(Of String)
                    vResult.Add(vMailDataAdditional)
                    ' The new part starts at zero; the file's own size is added on the next line,
                    ' so a part's total covers only its own files.
                    vSumFilesSize = 0
                End If
                vSumFilesSize = vSumFilesSize + vFileSize
                vResult(vResult.Count - 1).AddAttachemnt(vFile)
            End If
        Next i
        ' Numbering only happens when splitting produced more than one part: three parts give
        ' "Mail 1/3 : Subject" through "Mail 3/3 : Subject".
        If vResult.Count > 1 Then
            For z = 0 To vResult.Count - 1
                vResult(z).MailSubject = String.Format("Mail {0}/{1} : ", z + 1, vResult.Count) & vResult(z).MailSubject
            Next z
        End If
        SplitEmailSize = vResult
    End Function

    ''' <summary>
    ''' Graph Api MailMessage für Selbstentsorgung zurückgeben
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateGraphMailContent() As Object
        Dim vFrom As String
        If _mailData.MailFrom <> "" Then
            vFrom = _mailData.MailFrom
        ElseIf _mailSettings.SmtpFrom <> "" Then
            vFrom = _mailSettings.SmtpFrom
        End If
        ' Recipients are passed through C_MailChecking.ValidEmailAddress, whose result is split on
        ' ";"; blanks from empty input or trailing separators are skipped. Each address becomes an
        ' object shaped like a Graph recipient, {emailAddress:{address}}.
        Dim vTos As New List(Of Object)
        Dim vMailData As String = _mailData.MailTo
        Dim vMailsChecked() As String
        Dim vChecketMails As String = ""
        vMailsChecked = Split(C_MailChecking.ValidEmailAddress(vMailData, vChecketMails), ";")
        For i = 0 To vMailsChecked.Length - 1
            If Trim(vMailsChecked(i)) <> "" Then
                Dim recipient = CType(New With {.emailAddress = New With {.address = Trim(vMailsChecked(i))}}, Object)
                vTos.Add(recipient)
            End If
        Next i

        ' Same handling for CC; an empty list becomes Nothing below and is then left out of the
        ' JSON.
        Dim vCCs As New List(Of Object)
        vMailData = _mailData.MailCC
        vChecketMails = ""
        vMailsChecked = Split(C_MailChecking.ValidEmailAddress(vMailData, vChecketMails), ";")
        For i = 0 To vMailsChecked.Length - 1
            If Trim(vMailsChecked(i)) <> "" Then
                Dim recipient = CType(New With {.emailAddress = New With {.address = Trim(vMailsChecked(i))}}, Object)
                vCCs.Add(recipient)
            End If
        Next i

        ' Same handling for BCC.
        Dim vBCCs As New List(Of Object)
        vMailData = _mailData.MailBCC
        vChecketMails = ""
        vMailsChecked = Split(C_MailChecking.ValidEmailAddress(vMailData, vChecketMails), ";")
        For i = 0 To vMailsChecked.Length - 1
            If Trim(vMailsChecked(i)) <> "" Then
                Dim recipient = CType(New With {.emailAddress = New With {.address = Trim(vMailsChecked(i))}}, Object)
                vBCCs.Add(recipient)
            End If
        Next i

        ' Each existing file is read fully into memory and sent base64-encoded in a fileAttachment
        ' dictionary. System.Text.Json does not apply the property naming policy to dictionary
        ' keys, so "@odata.type" is written unchanged. A file that cannot be read is logged to the
        ' console and left out, and the message is still sent.
        Dim vAttachments As New List(Of Object)
        For i = 0 To _mailData.MailAttachment.Count - 1
            If IO.File.Exists(_mailData.MailAttachment(i)) Then

                Try
                    ' Datei lesen und in Base64 konvertieren
                    Dim fileBytes As Byte()
                    Using fileStream As New IO.FileStream(_mailData.MailAttachment(i), IO.FileMode.Open, IO.FileAccess.Read)
                        Using memoryStream As New IO.MemoryStream()
                            fileStream.CopyTo(memoryStream)
                            fileBytes = memoryStream.ToArray()
                        End Using
                    End Using

                    Dim base64Content As String = Convert.ToBase64String(fileBytes)
                    Dim fileName As String = IO.Path.GetFileName(_mailData.MailAttachment(i))

                    ' Create attachment object for Microsoft Graph API
                    Dim attachmentObject As New Dictionary(Of String, Object) From {
                        {"@odata.type", "#microsoft.graph.fileAttachment"},
                        {"name", fileName},
                        {"contentBytes", base64Content}
                    }

                    ' Add to attachments list
                    vAttachments.Add(attachmentObject)
                Catch ex As Exception
                    ' Log error but continue with other attachments
                    Console.WriteLine($"Chyba pri načítaní attachmentu {_mailData.MailAttachment(i)}: {ex.Message}")
                End Try

            End If
        Next i

        ' The body is always sent as HTML: a prepared body view sends MailBody unchanged, while
        ' plain text has CRLF replaced by <br>, so "a\r\nb" becomes "a<br>b".
        Dim contentBodyType As String = "HTML" ' alternately "Text" 
        Dim vbdy As String = _mailData.MailBody
        If _mailData.IsBodyView Then
            contentBodyType = "HTML"
            vbdy = _mailData.MailBody
        Else
            contentBodyType = "HTML"
            vbdy = Replace(_mailData.MailBody, Chr(13) & Chr(10), "<br>")
        End If
        ' Anonymous types serialized later by SendMailViaGraphApiAsync; null cc, bcc and
        ' attachments are dropped there. saveToSentItems asks Graph to keep a copy in the sending
        ' mailbox.
        Return New With {
            .message = New With {
                .subject = _mailData.MailSubject,
                .body = New With {.contentType = contentBodyType, .content = vbdy},
                .toRecipients = vTos.ToArray(),
                .ccRecipients = If(vCCs.Count > 0, vCCs.ToArray(), Nothing),
                .bccRecipients = If(vBCCs.Count > 0, vBCCs.ToArray(), Nothing),
                .importance = If(_mailData.IsUrgent, "high", "normal"),
                .attachments = If(vAttachments.Count > 0, vAttachments.ToArray(), Nothing)
            },
            .saveToSentItems = True
        }

    End Function

    ''' <summary>
    ''' Dotnet MailMessage für Selbstentsorgung zurückgeben
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateMailContent() As MailMessage
        ' Fallback sender used when neither the mail data nor the settings provide one; MailFrom
        ' takes precedence over SmtpFrom.
        Dim vFrom As New MailAddress("noreply@mailer.example")
        If _mailData.MailFrom <> "" Then
            vFrom = New MailAddress(_mailData.MailFrom)
        ElseIf _mailSettings.SmtpFrom <> "" Then
            vFrom = New MailAddress(_mailSettings.SmtpFrom)
        End If

        Dim vMessage As New MailMessage With {
           .From = vFrom
        }
        vMessage.Subject = _mailData.MailSubject

        Dim vMailData As String = _mailData.MailTo
        Dim vMailsChecked() As String
        Dim vChecketMails As String = ""
        ' Addresses come from C_MailChecking.ValidEmailAddress joined by ";". MailAddress throws
        ' on text it cannot parse, and because CreateMailContent is called outside the send
        ' routines' handlers, such an exception leaves SendEmail directly.
        vMailsChecked = Split(C_MailChecking.ValidEmailAddress(vMailData, vChecketMails), ";")
        For i = 0 To vMailsChecked.Length - 1
            If Trim(vMailsChecked(i)) <> "" Then
                Dim vMailAdr As New MailAddress(vMailsChecked(i))
                vMessage.To.Add(vMailAdr)
            End If
        Next i

        ' CC is filled the same way as To; the address text is not trimmed here before being
        ' parsed.
        vMailsChecked = Array.Empty(Of String)()
        vMailData = _mailData.MailCC
        vChecketMails = ""
        vMailsChecked = Split(C_MailChecking.ValidEmailAddress(vMailData, vChecketMails), ";")
        For i = 0 To vMailsChecked.Length - 1
            If Trim(vMailsChecked(i)) <> "" Then
                Dim vMailAdr As New MailAddress(vMailsChecked(i))
                vMessage.CC.Add(vMailAdr)
            End If
        Next i

        ' BCC is filled the same way.
        vMailsChecked = Array.Empty(Of String)()
        vMailData = _mailData.MailBCC
        vChecketMails = ""
        vMailsChecked = Split(C_MailChecking.ValidEmailAddress(vMailData, vChecketMails), ";")
        For i = 0 To vMailsChecked.Length - 1
            If Trim(vMailsChecked(i)) <> "" Then
                Dim vMailAdr As New MailAddress(vMailsChecked(i))
                vMessage.Bcc.Add(vMailAdr)
            End If
        Next i

        ' Each file is copied into a MemoryStream so its file handle is released at End Using
        ' while the attachment keeps its content; the stream belongs to the attachment and is
        ' released when the message is disposed.
        For i = 0 To _mailData.MailAttachment.Count - 1
            If IO.File.Exists(_mailData.MailAttachment(i)) Then
                Using fileStream As New IO.FileStream(_mailData.MailAttachment(i), IO.FileMode.Open, IO.FileAccess.Read)
                    Dim memoryStream As New IO.MemoryStream()
                    fileStream.CopyTo(memoryStream)
                    ' Without rewinding, the attachment would read from the end of the stream and
                    ' be empty.
                    memoryStream.Position = 0 ' Reset position to beginning

                    Dim _attach As New Attachment(memoryStream, IO.Path.GetFileName(_mailData.MailAttachment(i)))
                    vMessage.Attachments.Add(_attach)
                End Using
            End If
        Next i
        ' With SmtpNotifyEmail a delivery-success notification is requested and the sender is
        ' added to Reply-To; otherwise notifications are turned off.
        vMessage.DeliveryNotificationOptions = If(_mailSettings.SmtpNotifyEmail,
                                        DeliveryNotificationOptions.OnSuccess,
                                        DeliveryNotificationOptions.Never)
        If _mailSettings.SmtpNotifyEmail Then
            'Eine E-Mail an send senden
            vMessage.ReplyToList.Add(vFrom)
        End If
        ' With a body view the prepared AlternateView carries the content and Body stays empty;
        ' otherwise the plain text gets CRLF converted to <br> as in the Graph builder.
        vMessage.IsBodyHtml = True
        If _mailData.IsBodyView Then
            vMessage.AlternateViews.Add(_mailData.MailBodyView)
        Else
            vMessage.Body = Replace(_mailData.MailBody, Chr(13) & Chr(10), "<br>")
        End If
        CreateMailContent = vMessage
    End Function

    ''' <summary>
    ''' Send : sendet eine E-Mail Nachricht machen, bei Fehler wir error zurückgegeben
    ''' </summary>
    ''' <param name="pMsg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Send_Client_Net(ByVal pMsg As MailMessage) As Boolean

        ' Returns False unless SmtpClient.Send completes; every failure is recorded and reported
        ' through OnEmailSended before returning.
        Send_Client_Net = False

        Dim vSmtp As New SmtpClient
        Dim vCredentialss As New NetworkCredential With {
            .UserName = _mailSettings.SmtpUserName,
            .Password = _mailSettings.SmtpPassword
        }

        If _mailSettings.SmtpDomain <> "" Then
            vCredentialss.Domain = _mailSettings.SmtpDomain
        End If

        ' Windows default credentials are used unless UseUserCredentials is set; the domain is
        ' applied only when configured and only matters when the explicit credentials are used.
        vSmtp.UseDefaultCredentials = True
        If _mailSettings.UseUserCredentials Then
            vSmtp.UseDefaultCredentials = False
            vSmtp.Credentials = vCredentialss
        End If
        vSmtp.Host = _mailSettings.SmtpHost
        vSmtp.Port = _mailSettings.SmtpPort
        vSmtp.EnableSsl = _mailSettings.SmtpSSL
        ' Priority is set here rather than in CreateMailContent, so MailKit sets its own
        ' equivalent on the converted message.
        If _mailData.IsUrgent Then
            pMsg.Priority = System.Net.Mail.MailPriority.High
        End If
        Try
            vSmtp.Send(pMsg)
            ' Errors are cleared only after the server accepted the message; an EML export failure
            ' afterwards adds a new entry.
            Me.CleaErrors()
            ' The EML copy is written only after a successful send, and a failed export does
            ' not fail the send; its error stays recorded.
            If _mailData.MailEmlFilePath <> "" Then
                'Export de E-Mail nach eml eine E-Mail
                SaveMsgFile(pMsg, _mailData.MailEmlFilePath, False)
            End If

            Send_Client_Net = True
        Catch ex As SmtpException
            ' SmtpException is caught first to label server and protocol errors apart from other
            ' failures; both store the full exception text and report only ex.Message.
            Me.AddErrorMsg("Net.Smtp Fehler: " & vbCrLf & vbCrLf & ex.ToString())
            RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Catch ex As Exception
            Me.AddErrorMsg("Net. Fehler: " & vbCrLf & vbCrLf & ex.ToString())
            RaiseEvent OnEmailSended(_mailData, False, ex.Message)
        Finally
            ' The prepared body view belongs to the mail data and is reused by later messages.
            If _mailData.IsBodyView Then
                pMsg.AlternateViews.Remove(_mailData.MailBodyView)
            End If
            ' Disposing the message also disposes its attachments and their memory streams, so
            ' each part needs a fresh MailMessage from CreateMailContent.
            pMsg.Dispose()
            vSmtp.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Sendet eine E-Mail über Microsoft Graph API.
    ''' </summary>
    ''' <returns>True, wenn das Senden erfolgreich war, andernfalls False.</returns>
    ''' <remarks>Benötigt Microsoft.Identity.Client (MSAL) NuGet-Paket.</remarks>
    Private Function Send_Client_Graph() As Boolean

        ' Three stages, token, content, then send, each with its own catch that records a labelled
        ' error, raises the failure event and returns False.
        Dim result As Boolean = False

        Try
            Dim accessToken As String = Nothing
            Try
                ' Synchron auf den asynchronen Aufruf warten
                accessToken = Task.Run(Async Function() Await GetGraphAccessTokenAsync()).Result
                If String.IsNullOrEmpty(accessToken) Then
                    Me.AddErrorMsg("Graph-Token Fehler: Could not obtain access token")
                    RaiseEvent OnEmailSended(_mailData, False, "Could not obtain access token")
                    Return False
                End If
            Catch tokenEx As Exception
                Me.AddErrorMsg("Graph-Token Fehler: " + vbCrLf + vbCrLf + tokenEx.ToString())
                RaiseEvent OnEmailSended(_mailData, False, tokenEx.Message)
                Return False
            End Try

            Dim vMessageContent As Object = Nothing
            Try
                ' Content is built after the token, so a token failure never reads the attachment
                ' files.
                vMessageContent = CreateGraphMailContent()
            Catch vEx As Exception
                Me.AddErrorMsg("Graph-CreateContent Fehler: " + vbCrLf + vbCrLf + vEx.ToString())
                RaiseEvent OnEmailSended(_mailData, False, vEx.Message)
                Return False
            End Try

            Try
                ' SendMailViaGraphApiAsync catches its own exceptions and returns their text, so
                ' failures usually arrive as a non-empty string rather than through the catch.
                Dim sendResult As String = Task.Run(Async Function() Await SendMailViaGraphApiAsync(accessToken, vMessageContent)).Result

                result = (sendResult = "") ' Genauer Vergleich mit leerem String (Erfolg)

                If result = True Then
                    Me.CleaErrors()
                Else
                    ' SendMailViaGraphApiAsync has already added the detailed status and body to
                    ' the errors; this adds a generic line after it.
                    Me.AddErrorMsg("Graph-Send Fehler: Email could not be sent")
                    RaiseEvent OnEmailSended(_mailData, False, $"Graph-Send Fehler: {sendResult}")
                End If
            Catch ex As Exception
                Me.AddErrorMsg("Graph-Send Fehler: " + vbCrLf + vbCrLf + ex.ToString())
                RaiseEvent OnEmailSended(_mailData, False, ex.Message)
                Return False
            End Try

        Catch ex As Exception
            ' Allgemeinen Fehler abfangen
            Me.AddErrorMsg("Graph Fehler: " + vbCrLf + vbCrLf + ex.ToString())
            RaiseEvent OnEmailSended(_mailData, False, ex.Message)
            Return False
        End Try

        Return result
    End Function

    ''' <summary>
    ''' pMsg is converted to MIME for sending but is still used afterwards for the EML export; it is
    ''' not disposed here.
    ''' </summary>
    Private Function Send_Client_MailKit(ByVal pMsg As System.Net.Mail.MailMessage) As Boolean

        Send_Client_MailKit = False
        Dim vMessage As MimeKit.MimeMessage

        vMessage = MimeKit.MimeMessage.CreateFromMailMessage(pMsg)

        Using vSmtpClient As New MailKit.Net.Smtp.SmtpClient

            ' Accepts the server certificate only when there are no policy errors.
            vSmtpClient.ServerCertificateValidationCallback = Function(s, c, h, e) e = System.Net.Security.SslPolicyErrors.None
            If _mailSettings.SmtpDomain <> "" Then
                ' LocalDomain is the name MailKit sends in the HELO/EHLO greeting; without it
                ' MailKit uses its own default.
                vSmtpClient.LocalDomain = _mailSettings.SmtpDomain
            End If
            'Connect to our smtp server
            Try
                ' SecureSocketOptions.Auto lets MailKit choose between implicit TLS and STARTTLS
                ' based on the port and what the server offers.
                vSmtpClient.Connect(_mailSettings.SmtpHost, _mailSettings.SmtpPort, MailKit.Security.SecureSocketOptions.Auto)
                If vSmtpClient.IsConnected = False Then
                    Me.AddErrorMsg("Connection-Fehler: The connection to the server is not established")
                    RaiseEvent OnEmailSended(_mailData, False, "The connection to the server is not established")
                    Return False
                End If
            Catch ex As MailKit.Net.Smtp.SmtpCommandException
                Me.AddErrorMsg("MailKit.Smtp-Connect Fehler: " & vbCrLf & vbCrLf & ex.ToString())
                RaiseEvent OnEmailSended(_mailData, False, ex.Message)
                Return False
            Catch ex As MailKit.Net.Smtp.SmtpProtocolException
                Me.AddErrorMsg("MailKit.Protocol-Connect Fehler: " & vbCrLf & vbCrLf & ex.ToString())
                RaiseEvent OnEmailSended(_mailData, False, ex.Message)
                Return False
            Catch ex As Exception
                Me.AddErrorMsg("MailKit-Connect Fehler: " & vbCrLf & vbCrLf & ex.ToString())
                RaiseEvent OnEmailSended(_mailData, False, ex.Message)
                Return False
            End Try

            Try
                ' Without UseUserCredentials no authentication is attempted and the message is
                ' sent on the open connection.
                If _mailSettings.UseUserCredentials Then
                    If _mailSettings.SendAuthType = C_MailConfigaration.AuthType.OAuth2 Then
                        'Authenticate OAuth2 connection
                        Dim oauth2 As MailKit.Security.SaslMechanismOAuth2 = Nothing
                        ' Synchron auf den asynchronen Aufruf warten
                        oauth2 = Task.Run(Async Function() Await C_MailTokenManager.GetValidTokenAsync(_mailSettings)).Result
                        vSmtpClient.Authenticate(oauth2)
                    Else
                        vSmtpClient.Authenticate(_mailSettings.SmtpUserName, _mailSettings.SmtpPassword)
                    End If
                    If vSmtpClient.IsAuthenticated = False Then
                        Me.AddErrorMsg("Authenticate-Fehler: User is not authenticated")
                        RaiseEvent OnEmailSended(_mailData, False, "User is not authenticated")
                        Return False
                    End If
                End If

            Catch ex As MailKit.Net.Smtp.SmtpCommandException
                Me.AddErrorMsg("MailKit.Smtp-Authenticate Fehler: " & vbCrLf & vbCrLf & ex.ToString())
                RaiseEvent OnEmailSended(_mailData, False, ex.Message)
                Return False
            Catch ex As MailKit.Net.Smtp.SmtpProtocolException
                Me.AddErrorMsg("MailKit.Protocol-Authenticate Fehler: " & vbCrLf & vbCrLf & ex.ToString())
                RaiseEvent OnEmailSended(_mailData, False, ex.Message)
                Return False
            Catch ex As Exception
                Me.AddErrorMsg("MailKit-Authenticate Fehler: " & vbCrLf & vbCrLf & ex.ToString())
                RaiseEvent OnEmailSended(_mailData, False, ex.Message)
                Return False
            End Try
            If _mailData.IsUrgent Then
                ' Mirrors MailPriority.High on the System.Net path.
                vMessage.Priority = MessagePriority.Urgent
            End If
            Try
                ' The return value becomes True only after Disconnect returns, so an exception
                ' thrown by Disconnect is handled by the catches below like a send failure. If
                ' Send throws, the Using block still disposes the client.
                vSmtpClient.Send(vMessage)
                Me.CleaErrors()
                If _mailData.MailEmlFilePath <> "" Then
                    'Export de E-Mail nach eml eine E-Mail
                    SaveMsgFile(pMsg, _mailData.MailEmlFilePath, False)
                End If
                vSmtpClient.Disconnect(True)
                Send_Client_MailKit = True

            Catch ex As MailKit.Net.Smtp.SmtpCommandException
                Me.AddErrorMsg("MailKit.Smtp Fehler: " & vbCrLf & vbCrLf & ex.ToString())
                RaiseEvent OnEmailSended(_mailData, False, ex.Message)
            Catch ex As MailKit.Net.Smtp.SmtpProtocolException
                Me.AddErrorMsg("MailKit.Protocol Fehler: " & vbCrLf & vbCrLf & ex.ToString())
                RaiseEvent OnEmailSended(_mailData, False, ex.Message)
            Catch ex As Exception
                Me.AddErrorMsg("MailKit Fehler: " & vbCrLf & vbCrLf & ex.ToString())
                RaiseEvent OnEmailSended(_mailData, False, ex.Message)
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Gets OAuth2 access token for Microsoft Graph API
    ''' </summary>
    ''' <returns>Access token string or Nothing if failed</returns>
    Private Async Function GetGraphAccessTokenAsync() As Task(Of String)
        ' Client-credentials request: the application identity from client id and secret with the
        ' ".default" Graph scope, the tenant in the endpoint path. Any failure, such as an HTTP
        ' error, a network error or a missing access_token property, is written to the console and
        ' returns Nothing; nothing is thrown to the caller.
        Try
            Using httpClient As New System.Net.Http.HttpClient()
                Dim tokenEndpoint As String = $"https://login.microsoftonline.com/{_mailSettings.AplicationTenantId}/oauth2/v2.0/token"
                Dim tokenParams As New Dictionary(Of String, String) From {
        {"client_id", _mailSettings.AplicationClientId},
        {"client_secret", _mailSettings.AplicationSecret},
        {"scope", "https://graph.microsoft.com/.default"},
        {"grant_type", "client_credentials"}
    }

                Dim tokenContent As New System.Net.Http.FormUrlEncodedContent(tokenParams)
                Dim tokenResponse As System.Net.Http.HttpResponseMessage = Await httpClient.PostAsync(tokenEndpoint, tokenContent)
                Dim tokenJson As String = Await tokenResponse.Content.ReadAsStringAsync()

                If tokenResponse.IsSuccessStatusCode Then
                    ' GetProperty throws when access_token is absent; the outer catch turns that
                    ' into Nothing.
                    Dim tokenElement As System.Text.Json.JsonElement = System.Text.Json.JsonDocument.Parse(tokenJson).RootElement
                    Return tokenElement.GetProperty("access_token").GetString()
                Else
                    Console.WriteLine("Token Error: " & tokenJson)
                    Return Nothing
                End If
            End Using
        Catch ex As Exception
            Console.WriteLine("GetAccessToken Error: " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sends email using Microsoft Graph API
    ''' </summary>
    ''' <param name="accessToken">OAuth2 access token</param>
    ''' <param name="messageObject">Graph API message object</param>
    ''' <returns>Empty string if successful, otherwise the error text</returns>
    Private Async Function SendMailViaGraphApiAsync(ByVal accessToken As String, ByVal messageObject As Object) As Task(Of String)
        ' Returns "" on success and the error text otherwise; exceptions are converted to their
        ' message and also recorded in the error list.
        Try
            Using httpClient As New System.Net.Http.HttpClient()
                ' Add authorization header
                httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & accessToken)

                ' The mailbox is always SmtpFrom from the settings, so MailFrom on the mail data
                ' has no effect on this transport.
                Dim sendMailEndpoint As String = $"https://graph.microsoft.com/v1.0/users/{_mailSettings.SmtpFrom}/sendMail"

                ' WhenWritingNull drops the null cc, bcc and attachments arrays built in
                ' CreateGraphMailContent; camelCase leaves the already lower-case anonymous
                ' property names as they are.
                Dim messageJson As String = System.Text.Json.JsonSerializer.Serialize(
                    messageObject,
                    New System.Text.Json.JsonSerializerOptions With {
                        .PropertyNamingPolicy = System.Text.Json.JsonNamingPolicy.CamelCase,
                        .WriteIndented = False,
                        .DefaultIgnoreCondition = System.Text.Json.Serialization.JsonIgnoreCondition.WhenWritingNull
                    })

                Dim messageContent As New System.Net.Http.StringContent(messageJson, System.Text.Encoding.UTF8, "application/json")

                Dim sendResponse As System.Net.Http.HttpResponseMessage = Await httpClient.PostAsync(sendMailEndpoint, messageContent)

                ' Any 2xx status counts as success; the response body is read only on failure.
                If sendResponse.IsSuccessStatusCode Then
                    Return ""
                Else
                    Dim errorContent As String = Await sendResponse.Content.ReadAsStringAsync()
                    Console.WriteLine($"SendMail Error ({sendResponse.StatusCode}): {errorContent}")
                    Me.AddErrorMsg($"Graph API Error ({sendResponse.StatusCode}): {errorContent}")
                    Return errorContent
                End If
            End Using
        Catch ex As Exception
            Console.WriteLine("SendMail Error: " & ex.Message)
            Me.AddErrorMsg("SendMail Error: " & ex.Message)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Speichert die aktuelle E-Mail im EML Dateisystem-Format
    ''' </summary>
    ''' <param name="pMessage">MailMessage Objekt</param>
    ''' <param name="pFilename">Pfad für die zu speichernde Datei</param>
    ''' <param name="pAddUnsentHeader">Kennzeichnet die Mail als ungesendet</param>
    ''' <remarks></remarks>
    Private Sub SaveMsgFile(
        ByVal pMessage As MailMessage,
        ByRef pFilename As String,
        Optional ByVal pAddUnsentHeader As Boolean = True
    )
        ' Writes the message through an SmtpClient pickup directory into a "WfpEMLTemp" folder
        ' beside the target, then moves the newest .eml from there to pFilename. Newest is judged
        ' by creation time, so concurrent exports into the same directory can pick each other's
        ' file.
        Try
            'EML-Datei via SMTP serialisieren
            Dim tempPath As String = IO.Path.Combine(IO.Path.GetDirectoryName(pFilename), "WfpEMLTemp")
            If Not IO.Directory.Exists(tempPath) Then IO.Directory.CreateDirectory(tempPath)

            Using vClientExport As New SmtpClient
                vClientExport.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory
                vClientExport.PickupDirectoryLocation = tempPath
                vClientExport.Send(pMessage)
            End Using

            Dim emlFile As String() = IO.Directory.GetFiles(tempPath, "*.eml")
            If emlFile.Length > 0 Then

                Dim latestFile = emlFile.OrderByDescending(Function(f) IO.File.GetCreationTime(f)).First()

                IO.File.Copy(latestFile, pFilename, True)
                IO.File.Delete(latestFile)
            End If

            'Message als ungesendet kennzeichnen
            If pAddUnsentHeader Then
                Dim content As String = IO.File.ReadAllText(pFilename, Encoding.UTF8)
                content = "X-Unsent: 1" & Environment.NewLine & content
                IO.File.WriteAllText(pFilename, content, Encoding.UTF8)
            End If

        Catch ex As Exception
            ' The ByRef pFilename is set to empty so the caller can see that no file was written;
            ' the send itself is not affected.
            AddErrorMsg("Error: Exporting EML" & vbCrLf & ex.Message)
            pFilename = ""
        End Try
    End Sub


    ''' <summary>
    ''' Validiere des Objekts auf Vollständigkeit
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Overrides Function ValidData() As Boolean
        ' Only checks that settings and data are present; their own validation runs inside
        ' SendEmail. Clears earlier errors first, so the result reflects these two checks alone.
        Me.CleaErrors()
        If _mailSettings Is Nothing Then
            AddErrorMsg("Mail Einstellungen sind nicht vorhanden.")
        End If
        If _mailData Is Nothing Then
            AddErrorMsg("Mail Data sind nicht vorhanden.")
        End If
        Return Me.IsValid
    End Function

    ''' <summary>
    ''' Enhanced Token Manager with Caching
    ''' </summary>
    Private Class C_MailTokenManager

        ''' <summary>
        ''' A token is usable while it is non-empty and the local time is before ExpiryTime.
        ''' </summary>
        Private Class CachedToken
            Public AccessTokenString As String
            Public Property ExpiryTime As DateTime

            Public ReadOnly Property IsValid As Boolean
                Get
                    Return Not String.IsNullOrEmpty(AccessTokenString) AndAlso DateTime.Now < ExpiryTime
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Shared by every C_MailClient in the process and keyed per user, client and tenant;
        ''' _lockObject guards each dictionary access.
        ''' </summary>
        Private Shared _tokenCache As New Dictionary(Of String, CachedToken)
        Private Shared _lockObject As New Object()

        ''' <summary>
        ''' Gets a valid cached token or refreshes if needed
        ''' </summary>
        Public Shared Async Function GetValidTokenAsync(ByVal _mailSettings As C_MailConfigaration) As Task(Of SaslMechanismOAuth2)
            ' The lock is held only around dictionary reads and writes, not during the network
            ' request, so two callers finding no valid token may both fetch one, and the later
            ' write stays in the cache.
            Dim cacheKey As String = CreateCacheKey(_mailSettings)

            Dim vToken As String = Nothing
            SyncLock _lockObject
                If _tokenCache.ContainsKey(cacheKey) AndAlso _tokenCache(cacheKey).IsValid Then
                    vToken = _tokenCache(cacheKey).AccessTokenString
                End If
            End SyncLock
            Dim vTokenExp As String
            If String.IsNullOrEmpty(vToken) Then
                vTokenExp = Await C_MailTokenManager.getTokenAuthenticateOAuth2Async(_mailSettings)
                vToken = vTokenExp
                SyncLock _lockObject
                    ' Expiry is always ten minutes after fetching, whatever lifetime the server
                    ' granted: a token fetched at time T is reused until T plus ten minutes.
                    _tokenCache(cacheKey) = New CachedToken With {
                        .AccessTokenString = vToken,
                        .ExpiryTime = DateTime.Now.AddMinutes(10)
                    }
                End SyncLock
            End If

            ' The SMTP user name is paired with the token for the XOAUTH2 login that Authenticate
            ' performs.
            Dim vOauth2 As SaslMechanismOAuth2 = New SaslMechanismOAuth2(_mailSettings.SmtpUserName, vToken)
            Return vOauth2

        End Function

        ''' <summary>
        ''' Gibt ein Token für MailKit zurück
        ''' </summary>
        ''' <returns>OAuth2 Token</returns>
        Private Shared Async Function getTokenAuthenticateOAuth2RequestAsync(ByVal _mailSettings As C_MailConfigaration) As Task(Of String)

            Dim vMailAdress As String = _mailSettings.SmtpUserName
            Dim vMailPassword As String = _mailSettings.SmtpPassword

            ' Token holen (muss asynchron gemacht werden)
            Dim tenant = _mailSettings.AplicationTenantId
            Dim url = $"https://login.microsoftonline.com/{tenant}/oauth2/v2.0/token"

            Dim scope = "openid;offline_access;https://outlook.office365.com/.default"
            scope = "openid;offline_access;https://outlook.office365.com/IMAP.AccessAsUser.All;https://outlook.office365.com/POP.AccessAsUser.All;https://outlook.office365.com/SMTP.Send"

            Dim dict As New Dictionary(Of String, String) From {
           {"client_id", _mailSettings.AplicationClientId},
           {"scope", scope.Replace(";", " ")}, ' Space-separated scopes
           {"username", vMailAdress},
           {"password", vMailPassword},
           {"grant_type", "password"}
       }
            If String.IsNullOrEmpty(_mailSettings.AplicationSecret) = False Then
                dict.Add("client_secret", _mailSettings.AplicationSecret)
            End If

            Try
                Using client As New System.Net.Http.HttpClient()
                    client.Timeout = TimeSpan.FromSeconds(30)
                    Dim content = New System.Net.Http.FormUrlEncodedContent(dict)
                    Dim response = Await client.PostAsync(url, content)
                    Dim json = Await response.Content.ReadAsStringAsync()

                    If response.IsSuccessStatusCode Then
                        Using doc = System.Text.Json.JsonDocument.Parse(json)
                            Dim root = doc.RootElement
                            Dim vAccessToken As System.Text.Json.JsonElement
                            If root.TryGetProperty("access_token", vAccessToken) Then
                                Return vAccessToken.GetString()
                            Else
                                Throw New Exception("Access token not found in OAuth2 response")
                            End If
                        End Using
                    Else
                        Dim errorMessage = $"Status: {response.StatusCode}"
                        Try
                            Using doc = System.Text.Json.JsonDocument.Parse(json)
                                Dim root = doc.RootElement
                                Dim vErrorDescription As System.Text.Json.JsonElement
                                If root.TryGetProperty("error_description", vErrorDescription) Then
                                    errorMessage = vErrorDescription.GetString()
                                End If
                            End Using
                        Catch
                            ' JSON parsing failed, use original status
                        End Try
                        Throw New Exception($"OAuth2 authentication failed: {errorMessage}")
                    End If
                End Using
            Catch ex As Exception
                Throw New Exception("Mail - OAuth2 authentication error" & vbCrLf & ex.Message, ex)
            End Try

        End Function

        ''' <summary>
        ''' Acquires a token with the MSAL public-client username/password flow, using the client
        ''' id, tenant, redirect URI and the ";"-separated OAuthScopes from the settings. An MSAL
        ''' failure is rethrown with a prefixed message and the original as inner exception.
        ''' </summary>
        Private Shared Async Function getTokenAuthenticateOAuth2Async(ByVal _mailSettings As C_MailConfigaration) As Task(Of String)

            Dim vMailAdress As String = _mailSettings.SmtpUserName
            Dim vMailPassword As String = _mailSettings.SmtpPassword
            Dim password = New NetworkCredential("", vMailPassword).SecurePassword

            ' OAuth2 Token holen
            Dim options = New Microsoft.Identity.Client.PublicClientApplicationOptions With {
              .ClientId = _mailSettings.AplicationClientId,
              .TenantId = _mailSettings.AplicationTenantId,
              .RedirectUri = _mailSettings.OAuthRedirectUri
          }

            Dim app = If(String.IsNullOrEmpty(_mailSettings.AplicationSecret), Nothing, Microsoft.Identity.Client.ConfidentialClientApplicationBuilder.Create(_mailSettings.AplicationClientId).WithAuthority(Microsoft.Identity.Client.AzureCloudInstance.AzurePublic, _mailSettings.AplicationTenantId, True).WithClientSecret(_mailSettings.AplicationSecret).Build())
            Dim publicClientApp = Microsoft.Identity.Client.PublicClientApplicationBuilder.CreateWithApplicationOptions(options).Build()
            Dim scopes As String()
            scopes = Split(_mailSettings.OAuthScopes, ";")
            Dim authResult As Microsoft.Identity.Client.AuthenticationResult
            Try
                authResult = Await publicClientApp.AcquireTokenByUsernamePassword(
                scopes,
                vMailAdress,
                vMailPassword
            ).ExecuteAsync()

            Catch ex As Exception
                Throw New Exception("Mail - OAuth AcquireTokenByUsernamePassword" & vbCrLf & ex.Message, ex)
            End Try

            Dim vToken As String = authResult.AccessToken

            Return vToken
        End Function

        ''' <summary>
        ''' The password is not part of the key, so a changed password for the same user, client and
        ''' tenant keeps using the cached token until it expires.
        ''' </summary>
        Private Shared Function CreateCacheKey(ByVal _mailSettings As C_MailConfigaration) As String
            Return $"{_mailSettings.SmtpUserName}|{_mailSettings.AplicationClientId}|{_mailSettings.AplicationTenantId}".ToString()
        End Function

        ''' <summary>
        ''' With no argument the whole cache is emptied; a specific key must match the
        ''' "user|client|tenant" format built by CreateCacheKey, and an unknown key is ignored.
        ''' </summary>
        Public Shared Sub InvalidateCache(Optional ByVal cacheKey As String = Nothing)
            SyncLock _lockObject
                If String.IsNullOrEmpty(cacheKey) Then
                    _tokenCache.Clear()
                Else
                    _tokenCache.Remove(cacheKey)
                End If
            End SyncLock
        End Sub
    End Class
End Class
