Imports System.DirectoryServices.AccountManagement
Imports CalbeTra
Imports SoltaRo.DALLogistik

Public Class C_JalveviaMail

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Get all mail addresses for the given JALVEVIA type and kopf ID.
    ''' </summary>
    Public Overloads Shared Function GetMailAdresses(ByVal jalveviaType As JalveviaType, ByVal idKopf As Integer) As List(Of JalveviaAdrMail)
        Dim ls As List(Of JalveviaAdrMail) = New List(Of JalveviaAdrMail)
        Dim dt As System.Data.DataTable
        Select Case jalveviaType
            ' Other types return an empty list without querying.
            Case JalveviaType.Transport, JalveviaType.Anlieferung, JalveviaType.Lieferschein, JalveviaType.Lieferantenleiferschien, JalveviaType.Bereitstellungsmeldung, JalveviaType.Annahmeschein
                dt = C_Data.Table("cust_midetor_BRIRIVO_JALVEVIA_MAIL_TO_SEL", {C_Data.ParBindNVarCh("pTABLE", 50, jalveviaType.Table), C_Data.ParBindInt32("pID_KOPF", idKopf)})
            Case Else
                Return ls
        End Select
        ' A result without a TechEmail column yields no recipients.
        If Not dt.Columns.Contains("TechEmail") Then Return ls
        Dim lsAll As New List(Of JalveviaAdrMail)
        For i As Integer = 0 To dt.Rows.Count - 1
            If dt(i)("ID_ADR").ToString <> "" _
                    AndAlso dt(i)("TechEmail").ToString <> "" Then
                Dim vMail As String = dt(i)("TechEmail").ToString
                Dim vErr As String = ""
                vMail = C_MailChecking.ValidEmailAddress(vMail, vErr)

                ' An empty result means the address was rejected. It is logged and skipped, and
                ' otherwise the normalized address is kept.
                If vMail = "" Then
                    C_LogistikDLL.ErrorWrite("E-Mail sind nicht gültig: " & dt(i)("TechEmail").ToString, "JALVEVIA")
                Else
                    Dim jalveviaID As Integer = 0
                    ' The "0" prefix turns an empty or DBNull value into 0 and leaves digits
                    ' intact, e.g. "12" becomes "012", which is 12. When the column is absent, the
                    ' JALVEVIA ID stays 0.
                    If dt.Columns.Contains("ID_JALVEVIA_FILE") Then jalveviaID = CInt("0" & dt(i)("ID_JALVEVIA_FILE").ToString)
                    lsAll.Add(New JalveviaAdrMail() With {.IdAdr = dt(i)("ID_ADR"), .MailTo = vMail, .JalveviaId = jalveviaID})
                End If

            End If
        Next

        If lsAll.Count = 0 Then Return ls

        ' Rows with the same address ID and mail address collapse into one recipient. All of their
        ' JALVEVIA IDs are merged through AddJalveviaID, so one mail address can yield several packages.
        Dim gr = (From v In lsAll
                  Group By vAdrID = v.IdAdr, vMail = v.MailTo
                           Into IdsList = Group
                  Select IdAdr = vAdrID, MailTo = vMail, Data = IdsList.ToList).ToList
        For Each g In gr
            Dim m As New JalveviaAdrMail With {.IdAdr = g.IdAdr, .MailTo = g.MailTo}
            For Each gx In g.Data
                For Each gxn In gx.JalveviaIds
                    m.AddJalveviaID(gxn)
                Next
            Next
            ls.Add(m)
        Next
        Return ls
    End Function

    ''' <summary>
    ''' Get SMTP configuration for Logistik JALVEVIA mails.
    ''' </summary>
    Public Shared Function GetJalveviaSmtpConfig() As C_MailConfigaration
        Dim dr As DataRow = LoadEmailSetting("LOGISTIK_JALVEVIA")
        Dim rSmtpConfig As New C_MailConfigaration(dr("HOST").ToString(), dr("PORT").ToString()) With {
            .SmtpFrom = dr("MAIL_FROM").ToString(),
            .SmtpUserName = dr("USERNAME").ToString(),
            .SmtpPassword = DecryptPassword(dr("PASSWORD").ToString()),
            .SmtpSSL = dr("USE_SSL"),
            .SmtpNotifyEmail = dr("USE_DELIVERY_NOTIFICATION"),
            .SmtpDomain = dr("DOMAIN").ToString(),
            .SendMailProtocol = dr("SEND_PROTOCOL"),
            .SendAuthType = If(CBool(dr("SEND_AUTH_TYPE")), C_MailConfigaration.AuthType.OAuth2, C_MailConfigaration.AuthType.Basic),
            .InboxHost = dr("INBOX_HOST").ToString(),
            .InboxPort = dr("INBOX_PORT").ToString(),
            .InboxUserName = dr("INBOX_USERNAME").ToString(),
            .InboxPassword = DecryptPassword(dr("INBOX_PASSWORD").ToString()),
            .InboxSSL = dr("INBOX_USE_SSL"),
            .InboxMailProtocol = dr("INBOX_PROTOCOL"),
            .InboxAuthType = If(CBool(dr("INBOX_AUTH_TYPE")), C_MailConfigaration.AuthType.OAuth2, C_MailConfigaration.AuthType.Basic),
            .AplicationClientId = dr("OAUTH_CLIENT_ID").ToString(),
            .AplicationTenantId = dr("OAUTH_TENANT_ID").ToString(),
            .AplicationSecret = DecryptPassword(dr("OAUTH_CLIENT_SECRET").ToString()),
            .OAuthRedirectUri = dr("OAUTH_URL").ToString(),
            .OAuthScopes = dr("OAUTH_SCOPES").ToString()
        }
        rSmtpConfig.CheckUserNameMailFormat = False

        rSmtpConfig.InboxFolder = dr("INBOX_FOLDER").ToString()
        rSmtpConfig.Mailbox = dr("MAILBOX").ToString()

        Dim USE_SYSTEM_SETTINGS As Boolean = dr("USE_SYSTEM_SETTINGS")

        Dim msgSys As String = ""
        Dim msgVal As String = ""
        ' The current Windows user's mail address and UPN replace the configured sender and
        ' username, and the password is blanked. If the lookup throws, all three are cleared so
        ' the checks below fail and msgSys carries the cause.
        If USE_SYSTEM_SETTINGS Then
            Try
                Dim uPrincipal As UserPrincipal = UserPrincipal.Current
                rSmtpConfig.SmtpFrom = uPrincipal.EmailAddress
                rSmtpConfig.SmtpUserName = uPrincipal.UserPrincipalName
                rSmtpConfig.SmtpPassword = ""
                uPrincipal = Nothing
            Catch ex As Exception
                msgSys = ex.Message
                rSmtpConfig.SmtpFrom = ""
                rSmtpConfig.SmtpUserName = ""
                rSmtpConfig.SmtpPassword = ""
            End Try
        End If

        ' The Graph path checks only the sender and the app credentials (client ID, tenant ID,
        ' secret). Host, port and username are not required there.
        If rSmtpConfig.UseSendClientGraph Then
            If Not C_MailChecking.CheckEmailAddres(rSmtpConfig.SmtpFrom, msgVal) Then
                msgVal = If(USE_SYSTEM_SETTINGS, "Systém-Konto: kein gültiges E-Mail-Konto gefunden." & vbNewLine & msgSys,
                            "EINST_EMAIL Eintrag 'MAIL_FROM' ist nicht vorhanden oder ungültig. [" & rSmtpConfig.SmtpFrom & "]" & vbNewLine & msgVal)
            End If
            ' OAuth token auto-retrieval: nur Client-Id, Tenant-Id und Secret erforderlich
            If rSmtpConfig.AplicationClientId = "" Then
                msgVal = "Client-Id ist nicht vorhanden." & vbNewLine & msgVal
            ElseIf rSmtpConfig.AplicationTenantId = "" Then
                msgVal = "Tenant-Id ist nicht vorhanden." & vbNewLine & msgVal
            ElseIf rSmtpConfig.AplicationSecret = "" Then
                msgVal = "App Secret ist nicht vorhanden." & vbNewLine & msgVal
            End If
        Else
            ' This ElseIf chain reports only the first missing setting.
            If Not C_MailChecking.CheckEmailAddres(rSmtpConfig.SmtpFrom, msgVal) Then
                msgVal = If(USE_SYSTEM_SETTINGS, "Systém-Konto: kein gültiges E-Mail-Konto gefunden." & vbNewLine & msgSys,
                            "EINST_EMAIL Eintrag 'MAIL_FROM' ist nicht vorhanden oder ungültig. [" & rSmtpConfig.SmtpFrom & "]" & vbNewLine & msgVal)
            ElseIf rSmtpConfig.SmtpPort = "" Then
                msgVal = "EINST_EMAIL Eintrag 'PORT' ist nicht vorhanden oder ungültig. [" & rSmtpConfig.SmtpPort & "]" & vbNewLine & msgVal
            ElseIf rSmtpConfig.SmtpHost = "" Then
                msgVal = "EINST_EMAIL Eintrag 'HOST' ist nicht vorhanden oder ungültig. [" & rSmtpConfig.SmtpHost & "]" & vbNewLine & msgVal
            ElseIf rSmtpConfig.SmtpUserName = "" Then
                msgVal = If(USE_SYSTEM_SETTINGS, "Systém-Konto: kein gültiges E-Mail-Konto gefunden." & vbNewLine & msgSys,
                            "EINST_EMAIL Eintrag 'USERNAME' ist nicht vorhanden oder ungültig. [" & rSmtpConfig.SmtpUserName & "]" & vbNewLine & msgVal)
            ElseIf rSmtpConfig.SmtpPassword = "" Then
                ' An empty password is accepted when the system account is used.
                If Not USE_SYSTEM_SETTINGS Then
                    msgVal = "EINST_EMAIL Eintrag 'PASSWORD' ist nicht vorhanden oder ungültig." & vbNewLine & msgVal
                End If
            ElseIf rSmtpConfig.SendAuthType = C_MailConfigaration.AuthType.OAuth2 Or
                   rSmtpConfig.InboxAuthType = C_MailConfigaration.AuthType.OAuth2 Then
                If rSmtpConfig.AplicationClientId = "" Then
                    msgVal = "Client-Id ist nicht vorhanden." & vbNewLine & msgVal
                ElseIf rSmtpConfig.AplicationTenantId = "" Then
                    msgVal = "Tenant-Id ist nicht vorhanden." & vbNewLine & msgVal
                End If
            End If
        End If

        ' Validation text is dropped here; callers only see Nothing and report a generic message.
        If msgVal <> "" Then Return Nothing
        Return rSmtpConfig
    End Function

    ''' <summary>
    ''' Load email setting from DB by property name.
    ''' Returns the first matching DataRow.
    ''' </summary>
    Private Shared Function LoadEmailSetting(ByVal propertyName As String) As DataRow
        Dim sql As String = " SELECT EINST_EMAIL.ID " _
            & " , EINST_EMAIL.PROPERTY_NAME " _
            & " , EINST_EMAIL.HOST" _
            & " , EINST_EMAIL.DOMAIN" _
            & " , EINST_EMAIL.PORT" _
            & " , EINST_EMAIL.MAIL_FROM " _
            & " , EINST_EMAIL.USERNAME" _
            & " , EINST_EMAIL.PASSWORD" _
            & " , ISNULL(EINST_EMAIL.USE_SSL,0) USE_SSL" _
            & " , ISNULL(EINST_EMAIL.USE_SYSTEM_SETTINGS,0) USE_SYSTEM_SETTINGS" _
            & " , ISNULL(EINST_EMAIL.USE_DELIVERY_NOTIFICATION,0) USE_DELIVERY_NOTIFICATION" _
            & " , EINST_EMAIL.INBOX_HOST" _
            & " , EINST_EMAIL.INBOX_PORT" _
            & " , EINST_EMAIL.INBOX_USERNAME" _
            & " , EINST_EMAIL.INBOX_PASSWORD" _
            & " , EINST_EMAIL.INBOX_FOLDER" _
            & " , EINST_EMAIL.MAILBOX" _
            & " , ISNULL(EINST_EMAIL.INBOX_USE_SSL,0) INBOX_USE_SSL " _
            & " , ISNULL(EINST_EMAIL.INBOX_AUTH_TYPE,0) INBOX_AUTH_TYPE " _
            & " , ISNULL(EINST_EMAIL.INBOX_PROTOCOL,0) INBOX_PROTOCOL " _
            & " , ISNULL(EINST_EMAIL.USE_OUTLOOK,1) USE_OUTLOOK" _
            & " , ISNULL(EINST_EMAIL.SEND_PROTOCOL,0) SEND_PROTOCOL" _
            & " , ISNULL(EINST_EMAIL.SEND_AUTH_TYPE,0) SEND_AUTH_TYPE" _
            & " FROM " _
            & " (SELECT @PROPERTY AS PROPERTY) M " _
            & " LEFT JOIN EINST_EMAIL ON EINST_EMAIL.PROPERTY_NAME = M.PROPERTY " _
            & " AND EINST_EMAIL.ID_USERS IS NULL "

        Dim dt As DataTable = C_Data.Table(sql, {C_Data.ParBindNVarCh("PROPERTY", 100, propertyName)}, False)
        ' The OAuth values come from the options, not EINST_EMAIL. These columns are added so
        ' GetJalveviaSmtpConfig can read every setting from the same row.
        dt.Columns.Add("OAUTH_CLIENT_ID", GetType(String))
        dt.Columns.Add("OAUTH_TENANT_ID", GetType(String))
        dt.Columns.Add("OAUTH_CLIENT_SECRET", GetType(String))
        dt.Columns.Add("OAUTH_URL", GetType(String))
        dt.Columns.Add("OAUTH_SCOPES", GetType(String))

        ' Rows(0) always exists. The LEFT JOIN from the one-row derived table yields a single
        ' all-NULL row when no setting with ID_USERS IS NULL matches.
        ' Its text columns then read as "" and fail validation, while the ISNULL columns default
        ' to 0.
        Dim dr As DataRow = dt.Rows(0)
        dr("OAUTH_CLIENT_ID") = C_LogistikDLL.OptionenGetText("OAUTH_CLIENT_ID")
        dr("OAUTH_TENANT_ID") = C_LogistikDLL.OptionenGetText("OAUTH_TENANT_ID")
        dr("OAUTH_CLIENT_SECRET") = C_LogistikDLL.OptionenGetText("OAUTH_CLIENT_SECRET")
        dr("OAUTH_URL") = C_LogistikDLL.OptionenGetText("OAUTH_URL")
        dr("OAUTH_SCOPES") = C_LogistikDLL.OptionenGetText("OAUTH_SCOPES")
        Return dr
    End Function

    ''' <summary>
    ''' Decrypt password (DPAPI if enabled)
    ''' </summary>
    Private Shared Function DecryptPassword(encryptedText As String) As String
        ' An empty stored value skips decryption and stays empty.
        If encryptedText = "" Then Return ""
        Return C_PasswordEncryption.getPasswordDecrypt(encryptedText, C_LogistikDLL.DPAPIEnabled, C_LogistikDLL.DPAPIMasterPassword, "<ENCRYPTION_KEY>", "<ENCRYPTION_VECTOR>")
    End Function

    ''' <summary>
    ''' Ensures a JALVEVIA_FILE record exists for the given kopf.
    ''' Creates a new JALVEVIA_FILE via <see cref="C_JALVEVIABase.InsertIntoJALVEVIA"/> and returns its ID;
    ''' if that fails, returns the latest JALVEVIA_FILE ID of the kopf (0 if none).
    ''' </summary>
    Public Shared Function EnsureJalveviaFile(ByVal jalveviaObject As C_JALVEVIABase, ByVal idKopf As Integer) As Integer
        ' The current status of the kopf is recorded with the new JALVEVIA_FILE. If the insert fails,
        ' the newest existing file is reused instead.
        Dim idStatus As Integer = C_LogistikComm.GetLastStatusID(idKopf, jalveviaObject.JalveviaTyp)
        If jalveviaObject.InsertIntoJALVEVIA(idKopf, idStatus) Then
            Return jalveviaObject.ID_JALVEVIA_File
        End If

        ' MAX over no rows still returns one NULL row, so the "0" prefix yields 0 when the kopf
        ' has no JALVEVIA_FILE.
        Dim sql As String = "SELECT MAX(ID) ID_JALVEVIA_FILE FROM JALVEVIA_FILE WHERE ID_" & jalveviaObject.JalveviaTyp.Table & " = @ID_KOPF"
        Dim dt As DataTable = C_Data.Table(sql, {C_Data.ParBindInt32("ID_KOPF", idKopf)}, False)
        If dt.Rows.Count > 0 Then
            Return CInt("0" & dt.Rows(0)("ID_JALVEVIA_FILE").ToString)
        End If

        dt = Nothing
        Return 0
    End Function

#Region "Package Phases: Prepare (Build) → Send"

    ''' <summary>
    ''' Generates the report attachment for a JALVEVIA, using type-specific overloads for TDN and SDN.
    ''' </summary>
    Private Shared Function GenerateReportAttachment(ByVal jalveviaObject As C_JALVEVIABase, ByVal idKopf As Integer, ByVal idAdr As Integer) As String
        Dim reportFileName As String = jalveviaObject.GetReportTemplate(idKopf, C_LogistikDLL.TemplateDirectory)

        ' The TDN and SDN reports take the address ID and are built per recipient. Other types get
        ' the same report for every recipient.
        Dim tdn As C_JALVEVIA_TDN = TryCast(jalveviaObject, C_JALVEVIA_TDN)
        If tdn IsNot Nothing Then
            Return tdn.GenerateReportPDF(idKopf, idAdr, reportFileName, C_LogistikDLL.TemporeryDirectory)
        End If

        Dim sdn As C_JALVEVIA_SDN = TryCast(jalveviaObject, C_JALVEVIA_SDN)
        If sdn IsNot Nothing Then
            Return sdn.GenerateReportPDF(idKopf, idAdr, reportFileName, C_LogistikDLL.TemporeryDirectory)
        End If

        Return jalveviaObject.GenerateReportPDF(idKopf, reportFileName, C_LogistikDLL.TemporeryDirectory)
    End Function

    ''' <summary>
    ''' Generates the map attachment for a JALVEVIA.
    ''' </summary>
    Private Shared Function GenerateMapAttachment(ByVal jalveviaType As JalveviaType, ByVal idKopf As Integer) As String
        ' Only transport orders carry a map.
        If jalveviaType <> JalveviaType.Transport Then Return ""

        Dim mapPath As String = C_Data.Table("SELECT MAP FROM TRANSPORTAUFTRAG WHERE ID = @ID", {C_Data.ParBindInt32("ID", idKopf)}, False).Rows(0)("MAP").ToString()
        If mapPath = "" Then Return ""

        Dim mapFile As Byte() = C_Data.VarBinaryValue("SELECT MAP_FILE FROM TRANSPORTAUFTRAG WHERE ID = " & idKopf)
        If mapFile Is Nothing Then Return ""

        Dim tempDir As String = C_LogistikDLL.TemporeryDirectory
        If tempDir = "" OrElse Not System.IO.Directory.Exists(tempDir) Then Return ""

        ' Only the last segment of the stored map path is used, with illegal characters replaced
        ' by "_". An existing file of that name is overwritten.
        Dim mapDestFile As String = System.IO.Path.Combine(tempDir, c_format.replaceIlegallCharFilename(System.IO.Path.GetFileName(mapPath), "_"))
        Try
            If System.IO.File.Exists(mapDestFile) Then System.IO.File.Delete(mapDestFile)
            System.IO.File.WriteAllBytes(mapDestFile, mapFile)
            Return mapDestFile
        Catch ex As Exception
            ' Any write failure returns "", so the mail is sent without the map.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Prepare phase: Build JALVEVIA mail packages for all recipients.
    ''' For each address, either uses explicitly provided JALVEVIA IDs (package mode)
    ''' or the passed-in JALVEVIA object (legacy mode). No smtpConfig required —
    ''' this phase is safe for UI callbacks without side effects.
    ''' </summary>
    Public Shared Function PrepareJalveviaMails(ByVal jalveviaObject As C_JALVEVIABase,
                                           ByVal idKopf As Integer,
                                           ByVal options As JalveviaMailOptions) As List(Of JalveviaMailPackage)
        Dim packages As New List(Of JalveviaMailPackage)
        Dim ls As List(Of JalveviaAdrMail) = GetMailAdresses(jalveviaObject.JalveviaTyp, idKopf)

        For Each mailAddr In ls
            If mailAddr.MailTo = "" Then Continue For
            ' With no collected JALVEVIA IDs, the caller's jalveviaObject and idKopf are used with dedup key
            ' 0. Otherwise each JALVEVIA ID is loaded on its own and keyed by its ID_JALVEVIA_File.
            If mailAddr.JalveviaIds.Count = 0 Then
                ' Legacy path: create a single package with the passed-in jalveviaObject
                Dim pkg = BuildPackage(jalveviaObject, idKopf, mailAddr.IdAdr, mailAddr.MailTo, 0, options)
                If pkg IsNot Nothing Then packages.Add(pkg)
            Else
                ' Package path: create one package per JALVEVIA ID
                For Each idJalvevia In mailAddr.JalveviaIds
                    Dim pkgJalvevia As C_JALVEVIABase = C_JALVEVIABase.GetJalveviaObjectType(idJalvevia)
                    If pkgJalvevia IsNot Nothing Then
                        ' Package mode uses the kopf ID stored on the loaded JALVEVIA, not the idKopf
                        ' passed in.
                        Dim pkg = BuildPackage(pkgJalvevia, pkgJalvevia.ID_KOPF, mailAddr.IdAdr, mailAddr.MailTo, pkgJalvevia.ID_JALVEVIA_File, options)
                        If pkg IsNot Nothing Then packages.Add(pkg)
                    End If
                Next
            End If
        Next

        Return packages
    End Function

    ''' <summary>
    ''' Build a single JALVEVIA mail package: generates XML, attachments, and mail content.
    ''' </summary>
    Private Shared Function BuildPackage(ByVal jalveviaObject As C_JALVEVIABase,
                                         ByVal idKopf As Integer,
                                         ByVal idAdr As Integer,
                                         ByVal mailTo As String,
                                         ByVal dedupKey As Integer,
                                         ByVal options As JalveviaMailOptions) As JalveviaMailPackage
        Dim jalveviaData As C_LogistikDataJALVEVIA = jalveviaObject.CreateEmailData(idKopf, idAdr)
        If jalveviaData Is Nothing Then Return Nothing

        Dim fileName As String = System.IO.Path.Combine(C_LogistikDLL.TemporeryDirectory, jalveviaObject.GetFileName(idKopf, "xml"))
        Try
            ' The XML name comes from the kopf, so a file left from an earlier run is removed
            ' first. A failed delete is ignored and Save proceeds.
            If System.IO.File.Exists(fileName) Then System.IO.File.Delete(fileName)
        Catch ex As Exception
        End Try
        jalveviaData.GenerateXML.Save(fileName)
        Dim attachment As New List(Of String)

        If options.IncludeReport Then
            Dim reportAttachment As String = GenerateReportAttachment(jalveviaObject, idKopf, idAdr)
            If reportAttachment <> "" AndAlso System.IO.File.Exists(reportAttachment) Then
                attachment.Add(reportAttachment)
            End If
        End If

        If options.IncludeMap Then
            Dim mapAttachment As String = GenerateMapAttachment(jalveviaObject.JalveviaTyp, idKopf)
            If mapAttachment <> "" AndAlso System.IO.File.Exists(mapAttachment) Then
                attachment.Add(mapAttachment)
            End If
        End If

        ' The XML goes last, after the report and the map. The subject is the XML file name, and
        ' the EML path swaps its extension, e.g. "X.xml" gives "X.eml".
        attachment.Add(fileName)

        Dim mailData As New C_MailData(mailTo) With {
            .MailSubject = System.IO.Path.GetFileName(fileName),
            .MailAttachment = attachment,
            .MailEmlFilePath = System.IO.Path.ChangeExtension(fileName, "eml")
        }
        C_LogistikComm.MailJALVEVIA_AddContent(idKopf, jalveviaObject.JalveviaTyp, mailData)

        Return New JalveviaMailPackage() With {
            .JalveviaObject = jalveviaObject,
            .IdKopf = idKopf,
            .JalveviaType = jalveviaObject.JalveviaTyp,
            .IdAdr = idAdr,
            .MailTo = mailTo,
            .IdJalveviaFile = jalveviaObject.ID_JALVEVIA_File,
            .DedupKey = dedupKey,
            .XmlFilePath = fileName,
            .MailData = mailData
        }
    End Function

    ''' <summary>
    ''' Send phase: Send previously prepared JALVEVIA mail packages.
    ''' Requires a valid SMTP config. Don't use in UI callbacks!
    ''' </summary>
    Public Shared Function SendJalveviaMails(ByVal packages As List(Of JalveviaMailPackage),
                                         ByVal smtpConfig As C_MailConfigaration) As JalveviaMailResult
        Dim result As New JalveviaMailResult()

        If smtpConfig Is Nothing OrElse Not smtpConfig.IsValid Then
            result.Success = False
            result.Recipients.Add(New JalveviaMailRecipientResult() With {
                .Success = False,
                .ErrorMessage = If(smtpConfig Is Nothing, "SMTP-Konfiguration ungültig oder unvollständig.", smtpConfig.ErrorMessage)
            })
            Return result
        End If

        ' DedupKeys holds each distinct key once, so only the first successful package per key
        ' writes an JALVEVIA_MAIL row and saves its EML. Legacy packages all carry key 0: with three
        ' legacy recipients, one row is logged. A failed send leaves its key in place, so a later
        ' success with the same key still logs it.
        Dim dedupKeys As New List(Of Integer)(packages.Select(Function(p) p.DedupKey).Distinct())

        For Each pkg In packages
            Dim recipientResult As New JalveviaMailRecipientResult() With {
                .IdAdr = pkg.IdAdr,
                .MailTo = pkg.MailTo
            }
            Dim smtpConfigData As C_MailConfigaration = smtpConfig.CloneData
            Dim mailClient As New C_MailClient(smtpConfigData, pkg.MailData)
            If mailClient.SendEmail Then
                recipientResult.Success = True

                ' Post-send action for transport
                If pkg.JalveviaType = JalveviaType.Transport Then
                    ' This runs after every successful transport package, so it runs once per
                    ' recipient that succeeded.
                    C_LogistikComm.UpdateTransport_Pretransport(pkg.IdKopf)
                End If

                ' DB logging (deduplicated)
                If dedupKeys.Contains(pkg.DedupKey) Then
                    Dim idJalveviaMail As Integer = pkg.JalveviaObject.InsertIntoJalveviaMAIL(pkg.IdJalveviaFile, pkg.IdAdr, smtpConfig.SmtpFrom, pkg.MailTo, pkg.MailData.MailSubject, "", "", False)
                    pkg.JalveviaObject.SaveJalveviaMAILFile(idJalveviaMail, pkg.MailData.MailEmlFilePath)
                    recipientResult.IdJalveviaMail = idJalveviaMail
                    dedupKeys.Remove(pkg.DedupKey)
                End If

                ' Set JALVEVIA status to sent
                pkg.JalveviaObject.SetSended(pkg.IdKopf)
            Else
                recipientResult.Success = False
                recipientResult.ErrorMessage = mailClient.ErrorMessage
            End If

            result.Recipients.Add(recipientResult)
        Next

        ' An empty package list counts as failure; otherwise every recipient must have succeeded.
        result.Success = result.Recipients.Count > 0 AndAlso result.Recipients.All(Function(r) r.Success)
        Return result
    End Function

    ''' <summary>
    ''' Orchestrator: Sends a JALVEVIA mail via package phases.
    ''' Calls PrepareJalveviaMails then SendJalveviaMails.
    ''' Cleans up temporary attachments afterwards.
    ''' For full control, call PrepareJalveviaMails and SendJalveviaMails separately.
    ''' </summary>
    Public Shared Function SendJalveviaMail(ByVal jalveviaObject As C_JALVEVIABase,
                                       ByVal idKopf As Integer,
                                       ByVal options As JalveviaMailOptions) As JalveviaMailResult


        Dim result As New JalveviaMailResult()

        ' Validate SMTP config early before preparing packages
        Dim smtpConfig As C_MailConfigaration = GetJalveviaSmtpConfig()
        ' The config is checked before EnsureJalveviaFile, so a missing config creates no JALVEVIA_FILE row.
        If smtpConfig Is Nothing Then
            result.Success = False
            result.Recipients.Add(New JalveviaMailRecipientResult() With {
                .Success = False,
                .ErrorMessage = "SMTP-Konfiguration ungültig oder unvollständig."
            })
            Return result
        End If

        ' Both IDs are set before preparing because legacy packages read ID_JALVEVIA_File from this
        ' object.
        jalveviaObject.ID_KOPF = idKopf
        ' Ensure JALVEVIA_FILE exists
        jalveviaObject.ID_JALVEVIA_File = EnsureJalveviaFile(jalveviaObject, idKopf)

        Dim packages As List(Of JalveviaMailPackage) = Nothing
        Try
            ' Phase 1: Prepare (Build)
            packages = PrepareJalveviaMails(jalveviaObject, idKopf, options)

            ' Phase 2: Send
            result = SendJalveviaMails(packages, smtpConfig)
        Finally
            ' Cleanup temporary attachments after all emails have been sent
            If options IsNot Nothing AndAlso options.CleanupTempFiles Then
                ' This runs in Finally, so cleanup also happens when preparing or sending throws.
                ' If preparing throws, packages is Nothing and nothing is deleted.
                DeletePackageFiles(packages)
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Delete temporary files created during package building.
    ''' </summary>
    Private Shared Sub DeletePackageFiles(ByVal packages As List(Of JalveviaMailPackage))
        If packages Is Nothing Then Exit Sub
        ' Packages share files such as the XML and report paths. The case-insensitive set deletes
        ' each path once, and delete errors are ignored.
        Dim allFiles As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each pkg In packages
            If pkg IsNot Nothing AndAlso pkg.MailData IsNot Nothing Then
                If pkg.MailData.MailAttachment IsNot Nothing Then
                    For Each f In pkg.MailData.MailAttachment
                        If Not String.IsNullOrEmpty(f) Then allFiles.Add(f)
                    Next
                End If
                If Not String.IsNullOrEmpty(pkg.MailData.MailEmlFilePath) Then allFiles.Add(pkg.MailData.MailEmlFilePath)
                If Not String.IsNullOrEmpty(pkg.XmlFilePath) Then allFiles.Add(pkg.XmlFilePath)
            End If
        Next
        For Each f In allFiles
            Try
                If System.IO.File.Exists(f) Then System.IO.File.Delete(f)
            Catch ex As Exception
            End Try
        Next
    End Sub
#End Region


End Class
