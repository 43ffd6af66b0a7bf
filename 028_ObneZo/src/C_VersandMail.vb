' Turns dispatch records in the MAILVERSAND table into either one merged PDF for printing or
' e-mails sent through Outlook or SMTP, and writes each record's progress back to the same table.
' AddDataForSend has a stored procedure create the records, then EmailDruck routes each ID to
' printing or sending. Both paths go through GetDocuments, which turns stored binaries, report
' templates, text or file paths into temporary files. Every record is marked as in progress before
' work starts and cleared in a Finally block afterwards. Document errors collect in the instance's
' _erorList, which is logged per record and shown to the user.
Option Explicit On
Imports DevExpress.Pdf
Imports Microsoft.Data.SqlClient
Imports Microsoft.Office.Interop
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports LanreTo
Imports CalneRio
Imports ObtaTro


Public Class C_VersandMail

#Region "Public "

    ''' <summary>
    ''' Same as calling the overload with rights checking switched on.
    ''' </summary>
    Public Shared Function IsModuleVisible() As Boolean
        Return IsModuleVisible(True)
    End Function

    ''' <summary>
    ''' The licence count for MAILVERSAND must be positive. When bolCheckRights is False, only the
    ''' licence is checked and the GR_VERSANDMAIL rights node is skipped.
    ''' </summary>
    Public Shared Function IsModuleVisible(bolCheckRights As Boolean) As Boolean
        Return C_SharedData.Lizenz("MAILVERSAND") > 0 AndAlso (Not bolCheckRights OrElse C_Rights.IsNodeVisible("GR_VERSANDMAIL"))
    End Function

    ''' <summary>
    ''' Returns False for the listed dispatch nodes and True for any other tag, including Nothing or
    ''' an empty string.
    ''' </summary>
    Public Shared Function AllowInNode(nodetag As String) As Boolean
        Select Case nodetag
            Case "VERSAND_MAIL",
                 "VERSAND_MAIL_YES",
                 "VERSAND_DRUCK",
                 "VERSAND_DRUCK_NO",
                 "VERSAND_DRUCK_YES",
                 "VERSAND_INTERN_YES",
                 "VERSAND_INTERN_NO"

                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Deletes the comma-separated IDs after one Yes/No confirmation. Each ID gets its own
    ''' transaction, so a failure rolls back only that ID and the loop goes on. The result is True
    ''' if at least one ID was committed, and False if the user says No.
    ''' </summary>
    Public Shared Function Delete(IDs As String) As Boolean
        Dim bolReturn As Boolean = False
        Dim Array() As String = Split(IDs, ",")

        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo) = vbYes Then
            Dim i As Integer = 0
            For i = 0 To UBound(Array)
                C_Data.BeginTransaction()

                Try
                    ' A blank entry, as in "4,,5", becomes ID 0 rather than raising an error.
                    Dim idMail As Integer = If(Array(i).Trim() = "", 0, Integer.Parse(Array(i)))
                    ' Document rows go first so that no MAILVERSAND_DOKUMENTE row is left pointing
                    ' at a header that has already been removed.
                    C_Data.ExecuteSQL("DELETE FROM MAILVERSAND_DOKUMENTE WHERE ID_MAILVERSAND = @ID", {C_Data.ParBindInt32("@ID", idMail)})
                    C_Data.ExecuteSQL("DELETE FROM MAILVERSAND WHERE ID = @ID", {C_Data.ParBindInt32("@ID", idMail)})

                    C_Data.Commit()
                    bolReturn = True
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}")
                    C_Data.Rollback()
                End Try
            Next i
        End If
        Return bolReturn
    End Function

    ''' <summary>
    ''' Uses normal dispatch: records flagged as e-mail are sent, not printed.
    ''' </summary>
    Public Sub New(_parentFrm As Form)
        MyClass.New(_parentFrm, False)
    End Sub

    ''' <summary>
    ''' With _versandIntern set to True, EmailDruck sends every record to the print path and flags
    ''' it IST_INTERN. The form is used to anchor the wait cursor and the background dispatch
    ''' window.
    ''' </summary>
    Public Sub New(_parentFrm As Form, _versandIntern As Boolean)
        parentFrom = _parentFrm
        isVersandIntern = _versandIntern
    End Sub

    Public Function AddDataForSend(_strIds As String, _Module As VersandModules, _isBackGround As Boolean) As Boolean
        Return AddDataForSend(_strIds, _Module.ToString(), _isBackGround)
    End Function

    ''' <summary>
    ''' Runs the customer stored procedure that creates MAILVERSAND rows for the given source
    ''' records and module. It then passes the IDs it returns to EmailDruck. Returns False if the
    ''' procedure fails or returns nothing usable.
    ''' </summary>
    Public Function AddDataForSend(_strIds As String, _strModule As String, _isBackGround As Boolean) As Boolean
        Dim retVal As Boolean = False
        Dim xdt As DataTable = New DataTable

        Dim list As List(Of String) = _strIds.Split(",").ToList()
        ' Each entry gets a "0" prefix before parsing, so an empty entry becomes 0 and "7" becomes
        ' 7. Distinct keeps the first occurrence, so "3,,3,5" turns into "3,0,5".
        Dim listdistinct As List(Of Integer) = list.Select(Of String)(Function(id As String) id).Select(Of Integer)(Function(s As String) Integer.Parse("0" & s)).Distinct().ToList()
        _strIds = String.Join(",", listdistinct.Select(Of String)(Function(s As Integer) s.ToString()).ToArray())

        C_Data.BeginTransaction()
        Try
            Dim strSql As String = "cust_wfp_MAILVERSAND_GET"
            ' The length of the ID list is used as the NVarChar size, so a long list is not
            ' truncated.
            Dim arrPara As SqlParameter() = _
                                {C_Data.ParBindNVarCh("pIDs_KOPF", _strIds.Length, _strIds),
                                 C_Data.ParBindNVarCh("pMODUL", 75, _strModule),
                                 C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                 C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}

            xdt = C_Data.Table(strSql, arrPara)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            C_MssgBox.ucMssgBox("Fehler in Storage procedure: [cust_wfp_MAILVERSAND_GET]" & vbNewLine & vbNewLine & ex.Message)
            Return False
        End Try

        ' The procedure must return at least one row and an ID column, because the IDs to dispatch
        ' are read from that column.
        If xdt.Rows.Count = 0 Or Not xdt.Columns.Contains("ID") Then
            C_MssgBox.ucMssgBox($"Es ist nicht möglich, für dieses Modul [{_strModule}] / diese Datensätze eine E-Mail zu generieren.$")
            Return False
        End If

        retVal = True
        Dim sIds As String = ""
        ' Builds a comma list without a leading comma. For rows with IDs 11 and 12 it gives
        ' "11,12".
        For i = 0 To xdt.Rows.Count - 1
            sIds &= CStr(If(sIds = "", "", ",") & xdt.Rows(i)("ID").ToString)
        Next i

        EmailDruck(sIds, _isBackGround)

        Return retVal
    End Function

    ''' <summary>
    ''' Builds the SMTP settings for a sender profile. A row whose PROFILE_NAME equals the profile
    ''' wins over a general row with no profile name. If the profile is empty, or the built settings
    ''' fail IsValid, the standard configuration from C_AppSettings is returned instead.
    ''' </summary>
    Private Shared Function getSmtpConfigVersandProfile(pProfile As String) As C_MailConfigaration
        If Not String.IsNullOrEmpty(pProfile) Then
            ' Single quotes are doubled because the profile name is placed inside the SQL text as
            ' a literal.
            Dim sqlProfile As String = Replace(pProfile, "'", "''")
            ' The one-row derived table M is left-joined to EINST_EMAIL. So even with no matching
            ' EINST_EMAIL row, one row comes back, and its ISNULL columns hold their defaults. The
            ' ORDER BY puts the exact profile match at row 0.
            Dim dt As DataTable = C_Data.Table(" SELECT EINST_EMAIL.ID " _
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
                                                    & " , ISNULL(EINST_EMAIL.USE_OUTLOOK,1) USE_OUTLOOK" _
                                                    & " , ISNULL(EINST_EMAIL.SEND_PROTOCOL,0) SEND_PROTOCOL " _
                                                    & " , ISNULL(EINST_EMAIL.SEND_AUTH_TYPE,0) SEND_AUTH_TYPE " _
                                                    & " , EINST_EMAIL.OUTLOOK_ACCOUNT" _
                                                    & " FROM " _
                                                    & " (select 'VERSANDMODUL' PROPERTY) M " _
                                                    & " LEFT JOIN EINST_EMAIL ON EINST_EMAIL.PROPERTY_NAME = M.PROPERTY " _
                                                        & String.Format(" WHERE  EINST_EMAIL.PROFILE_NAME IS NULL OR EINST_EMAIL.PROFILE_NAME = '{0}' ", sqlProfile) _
                                                      & String.Format(" ORDER BY CASE WHEN PROFILE_NAME = '{0}' THEN 0 ELSE 1 END", sqlProfile))

            If dt.Rows.Count > 0 Then
                Dim stmpConfig As New C_MailConfigaration(dt.Rows(0)("HOST").ToString(),
                                                         dt.Rows(0)("PORT").ToString()) With {
                                                        .SmtpFrom = dt.Rows(0)("MAIL_FROM").ToString(),
                                                        .SmtpUserName = dt.Rows(0)("USERNAME").ToString(),
                                                        .SmtpPassword = C_Password.PasswordDecryptGet(dt.Rows(0)("PASSWORD").ToString(), .SmtpDomain = dt.Rows(0)("DOMAIN").ToString(), .SmtpSSL = dt.Rows(0)("USE_SSL")),
                                                        .SmtpNotifyEmail = CBool(dt.Rows(0)("USE_DELIVERY_NOTIFICATION")),
                                                        .SendMailProtocol = CType(dt.Rows(0)("SEND_PROTOCOL"), C_MailConfigaration.SendProtocol),
                                                        .SendAuthType = If(CBool(dt.Rows(0)("SEND_AUTH_TYPE")), C_MailConfigaration.AuthType.OAuth2, C_MailConfigaration.AuthType.Basic)
                                                    }
                ' Domain and SSL flag are set from the row again after the object initializer.
                stmpConfig.SmtpDomain = dt.Rows(0)("DOMAIN").ToString()
                stmpConfig.SmtpSSL = CBool(dt.Rows(0)("USE_SSL"))

                'OAuth
                stmpConfig.AplicationClientId = C_AppSettings.GetAppSettings(Of String)("OAUTH_CLIENT_ID")
                stmpConfig.AplicationTenantId = C_AppSettings.GetAppSettings(Of String)("OAUTH_TENANT_ID")
                stmpConfig.AplicationSecret = C_AppSettings.GetAppSettings(Of String)("OAUTH_CLIENT_SECRET")
                stmpConfig.OAuthRedirectUri = C_AppSettings.GetAppSettings(Of String)("OAUTH_URL")
                stmpConfig.OAuthScopes = C_AppSettings.GetAppSettings(Of String)("OAUTH_SCOPES")
                ' OAuth values always come from app settings, whichever profile row was chosen.
                ' Checking the user name's mail format is turned off for this configuration.
                stmpConfig.CheckUserNameMailFormat = False

                ' With USE_SYSTEM_SETTINGS, the sender and login become the current Windows
                ' account's e-mail address, the password is cleared and the domain is its
                ' connected server. userContext is typed Object, so these members are bound at run
                ' time. Any failure is swallowed and leaves the profile values in place.
                If CBool(dt.Rows(0)("USE_SYSTEM_SETTINGS")) Then
                    Try
                        Dim userContext As Object = CurrentPrincipal()
                        stmpConfig.SmtpFrom = userContext.EmailAddress
                        stmpConfig.SmtpUserName = userContext.EmailAddress
                        stmpConfig.SmtpPassword = ""
                        stmpConfig.SmtpDomain = userContext.Context.ConnectedServer
                        userContext = Nothing
                    Catch
                    End Try
                End If

                If Not stmpConfig.IsValid Then
                    Return C_AppSettings.SmtpConfigVersandModuleStandard
                End If
                Return stmpConfig
            End If
        End If
        Return C_AppSettings.SmtpConfigVersandModuleStandard
    End Function

    ''' <summary>
    ''' The current Windows account, in a method of its own: Mono has no System.DirectoryServices.AccountManagement,
    ''' and a method naming its types fails to compile there before its Try is entered.
    ''' </summary>
    Private Shared Function CurrentPrincipal() As Object
        Return System.DirectoryServices.AccountManagement.UserPrincipal.Current
    End Function

    ''' <summary>
    ''' Checks what must hold before a mail can be shown. The connection string must contain
    ''' MultipleActiveResultSets=True (compared case-insensitively). When Outlook is not used, the
    ''' profile's SMTP settings must pass ValidData. The temp directory must exist.
    ''' </summary>
    Private Shared Function ValidSettings(pProfile As String) As Boolean

        If InStr(C_Data.GetSqlConnectionString.ToLower, "MultipleActiveResultSets=True".ToLower) = 0 Then
            C_MssgBox.Meldung("FE-G1-34")
            Return False
        End If

        Dim bolUseOutLook = C_AppSettings.GetAppSettings(Of Boolean)("VERSANDMODUL_USE_OUTLOOK")
        If Not bolUseOutLook Then
            Dim stmpConfig As C_MailConfigaration = getSmtpConfigVersandProfile(pProfile)
            If Not stmpConfig.ValidData() Then
                C_MssgBox.Meldung("FE-GL-37{" & stmpConfig.ErrorMessage & "}")
                Return False
            End If
        End If

        Dim strTempPath As String = C_SharedData.WindowsTempPath
        If Not System.IO.Directory.Exists(strTempPath) Then
            C_MssgBox.ucMssgBox("Verzeichnis [" & strTempPath & "] existiert nicht.$", ucMssgBoxTyp.Achtung)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Only a record with IST_BEARBEITUNG = 0 can be opened, so a record already being processed
    ''' shows a message and returns False. The VON column doubles as the SMTP profile name.
    ''' LogMail_Start sets the processing flag, and the Finally block clears it again even if
    ''' showing the mail throws.
    ''' </summary>
    Public Function ShowEmail(IdMail As Integer) As Boolean
        ' The ID is appended after a literal 0, so for ID 42 the SQL reads ID = 042, which SQL
        ' Server treats as 42.
        Dim xdt As DataTable = C_Data.Table(" SELECT MAILVERSAND.ID, MAILVERSAND.VON " _
                                         & " ,MAILVERSAND.IST_EMAIL " _
                                         & " FROM MAILVERSAND " _
                                         & " WHERE MAILVERSAND.IST_BEARBEITUNG = 0 AND MAILVERSAND.ID = 0" & IdMail)
        If xdt.Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Aktion nicht möglich, E-Mail wird verarbeitet$")
            Return False
        End If

        Dim sMailFrom As String = xdt.Rows(0)("VON").ToString()
        xdt = Nothing

        If Not ValidSettings(sMailFrom) Then
            Return False
        End If

        LogMail_Start(IdMail)
        Dim bolUseOutLook = C_AppSettings.GetAppSettings(Of Boolean)("VERSANDMODUL_USE_OUTLOOK")
        Dim retVal As Boolean = False
        Try
            If bolUseOutLook Then
                retVal = Mail_Show_Outlook(IdMail)
            Else
                retVal = Mail_Show_NG(IdMail)
            End If
        Finally
            LogMail_End(IdMail)
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Routes records that are not being processed. Everything goes to printing in internal mode;
    ''' otherwise records not flagged IST_EMAIL are printed and the rest are sent. All routed
    ''' records are marked as started first and cleared in Finally. The function returns True
    ''' whatever happens inside.
    ''' </summary>
    Public Function EmailDruck(IdsMail As String, bolBackround As Boolean) As Boolean

        IdsMail = JoinIds(IdsMail)
        Dim outlookList As New List(Of String)
        Dim ngList As New List(Of String)
        ' JoinIds output is appended right after the literal 0. "5,9" becomes IN (05,9), which is
        ' 5 and 9, and an empty list becomes IN (0).
        Dim xdt As DataTable = C_Data.Table(" SELECT MAILVERSAND.ID " _
                                         & " ,MAILVERSAND.IST_EMAIL " _
                                         & " FROM MAILVERSAND " _
                                         & " WHERE MAILVERSAND.IST_BEARBEITUNG = 0 AND MAILVERSAND.ID IN (0" & IdsMail & ") ")

        For i = 0 To xdt.Rows.Count - 1
            ' Or does not short-circuit here, but both operands are plain reads, so IST_EMAIL is
            ' always evaluated.
            If isVersandIntern Or CBool(xdt.Rows(i)("IST_EMAIL")) = False Then
                ngList.Add(CStr(xdt.Rows(i)("ID")))
            Else
                outlookList.Add(CStr(xdt.Rows(i)("ID")))
            End If
        Next i

        'EinzeilLog: Start-Datum and Flag IST_BEARBEITUNG setzen
        Dim allList As New List(Of String)()
        allList.AddRange(outlookList)
        allList.AddRange(ngList)
        For i = 0 To allList.Count - 1
            ' The "0" prefix lets CInt handle an empty entry as 0.
            LogMail_Start(CInt("0" & allList(i)))
            If isVersandIntern Then
                C_Data.ExecuteSQL(" UPDATE MAILVERSAND SET IST_INTERN = 1 WHERE ID =0" & allList(i))
            End If
        Next i

        Try
            If ngList.Count > 0 Then
                ' Printing runs before sending. If PrintDokuments throws, SendDokuments is
                ' skipped, but the Finally block still clears every record's processing flag.
                PrintDokuments(ngList)
            End If
            If outlookList.Count > 0 Then
                SendDokuments(outlookList, bolBackround)
            End If
        Finally
            'EinzeilLog: End-Datum and Flag IST_BEARBEITUNG aktualisieren
            For i = 0 To allList.Count - 1
                LogMail_End(CInt("0" & allList(i)))
            Next i
        End Try

        Return True
    End Function
#End Region

#Region "Private Druck"

    ''' <summary>
    ''' Merges the PDF attachments of the given records into one timestamped file in the temp
    ''' directory and opens it in the viewer. The user can then mark as sent each record that had at
    ''' least one document merged.
    ''' </summary>
    Private Function PrintDokuments(listIds As List(Of String)) As Boolean

        Dim strIds As String = String.Join(",", listIds.ToArray())
        Dim iPrintDCount As New List(Of Integer)
        ' GetDocuments runs first and clears _erorList. That list therefore holds only this run's
        ' load errors plus any append errors added below.
        Dim pdfDocs As List(Of MyList) = GetDocuments(strIds, True)

        Dim strTempPath As String = C_SharedData.WindowsTempPath
        If Not System.IO.Directory.Exists(strTempPath) Then
            C_MssgBox.ucMssgBox("Verzeichnis [" & strTempPath & "] existiert nicht.$")
            Return False
        End If

        If pdfDocs.Count = 0 Then
            C_MssgBox.ucMssgBox("Keine Dateien zum Drucken.$")
            Return False
        End If

        ' The millisecond timestamp keeps repeated print runs from overwriting each other's output
        ' file.
        Dim strOutDocName As String = System.IO.Path.Combine(strTempPath, "Mailversand_" & Now.ToString("yyyyMMdd_HHmmssfff") & ".pdf")
        WaitCursor.Show(parentFrom)
        Using processor As PdfDocumentProcessor = New PdfDocumentProcessor
            processor.CreateEmptyDocument(strOutDocName)

            For i = 0 To pdfDocs.Count - 1
                Dim strDocName As String = pdfDocs(i).Name

                If strDocName = "" Then
                    Continue For
                End If
                Try
                    processor.AppendDocument(strDocName)
                    ' A record with several documents is counted once, so it is logged as sent
                    ' only once.
                    If Not iPrintDCount.Contains(pdfDocs(i).ID) Then
                        iPrintDCount.Add(pdfDocs(i).ID)
                    End If
                Catch ex As Exception
                    'Bearbeitungsfehler
                    AddError(pdfDocs(i).ID, "[" & strDocName & "]$" & vbNewLine & ex.Message)
                End Try

            Next i
            processor.SaveDocument(strOutDocName)
        End Using
        WaitCursor.Close()

        ' Logs the collected errors as ERR entries, which do not clear IST_BEARBEITUNG. The
        ' caller's Finally block clears that flag.
        Call LogMail_Error(_erorList)

        ShowErrorListMsg()

        If Not System.IO.File.Exists(strOutDocName) Then
            C_MssgBox.ucMssgBox("Dokument kann nicht erstellt werden $")
            Return False
        End If

        Dim pViewerPDF As New CalneRio.F_ViewerPdf
        pViewerPDF.Run(strOutDocName)
        pViewerPDF.Dispose()

        ' Marking as printed calls LogMail_Send. That sets the success date and, for internal
        ' records, also records the internal print date.
        If C_MssgBox.ucMssgBox("Sollen die Dokumente in der Versandübersicht als gedruckt markiert werden?$", LanviVo.ucMssgBoxTyp.YesNo) = vbYes Then
            For i = 0 To iPrintDCount.Count - 1
                LogMail_Send(iPrintDCount(i))
            Next i
        End If

        Return True
    End Function

#End Region

#Region "Private Versand"
    ''' <summary>
    ''' The background flag takes precedence: with it set, the IDs go to the background form
    ''' whatever VERSANDMODUL_USE_OUTLOOK says. Otherwise each mail is shown through Outlook or the
    ''' application's own mail form.
    ''' </summary>
    Private Function SendDokuments(listIds As List(Of String), bolBackround As Boolean) As Boolean
        Dim strIds As String = String.Join(",", listIds.ToArray())
        Dim bolUseOutLook = C_AppSettings.GetAppSettings(Of Boolean)("VERSANDMODUL_USE_OUTLOOK")

        Dim retVal As Boolean = False
        If bolBackround Then
            retVal = CBool(Mail_Send_Background(strIds))

        Else
            If bolUseOutLook Then
                retVal = Mail_Show_Outlook(strIds)
            Else
                retVal = Mail_Show_NG(strIds)
            End If
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Hands each mail to Outlook one at a time, with a 250 ms pause between items. A True result
    ''' logs success and runs the after-send procedure. On False, an item that failed address
    ''' validation is logged as an error that ends processing, and a valid item only has its
    ''' processing flag cleared.
    ''' </summary>
    Private Function Mail_Show_Outlook(strIdsMail As String) As Boolean
        Dim listMailData As List(Of C_VersandEmailData) = GetEmailData(strIdsMail)
        If listMailData.Count = 0 Then
            C_MssgBox.ucMssgBox("Keine E-Mail zum Senden.$")
            Return False
        End If

        For i = 0 To listMailData.Count - 1
            Threading.Thread.Sleep(250)

            If C_VersandAppOutlook.getClient().SendEmail(listMailData(i), False) Then
                LogMail_Send(listMailData(i).ID)
                CustSpAfterSend(listMailData(i).ID)
            Else
                If Not listMailData(i).IsValid Then
                    LogMail_Error(listMailData(i).ID, listMailData(i).ErrorMessage, True)
                Else
                    LogMail_End(listMailData(i).ID)
                End If

            End If
        Next i

        ' CloseApp only drops the cached Outlook reference, so the next call creates a new
        ' Outlook.Application.
        C_VersandAppOutlook.getClient().CloseApp()
        Return True
    End Function

    ''' <summary>
    ''' Opens one F_MailNew dialog per mail, each with the SMTP settings of the profile named by
    ''' that mail's sender. The dialog is disposed after every item, so no form outlives its loop
    ''' step.
    ''' </summary>
    Private Function Mail_Show_NG(strIdsMail As String) As Boolean
        Dim listMailData As List(Of C_VersandEmailData) = GetEmailData(strIdsMail)
        If listMailData.Count = 0 Then
            C_MssgBox.ucMssgBox("Keine E-Mail zum Senden.$")
            Return False
        End If

        For i = 0 To listMailData.Count - 1
            Dim mailCl As New F_MailNew("VERSAND_MAIL")
            If mailCl.Run(listMailData(i), getSmtpConfigVersandProfile(listMailData(i).MailFrom)) Then
                LogMail_Send(listMailData(i).ID)
                CustSpAfterSend(listMailData(i).ID)
            Else
                If Not listMailData(i).IsValid Then
                    LogMail_Error(listMailData(i).ID, mailCl.ErrorMsg, True)
                Else
                    LogMail_End(listMailData(i).ID)
                End If
            End If

            mailCl.Dispose()
        Next i

        Return True
    End Function

    ''' <summary>
    ''' The IDs and the START command go to the background dispatch window, which does the work. The
    ''' method returns True no matter what that window reports.
    ''' </summary>
    Private Function Mail_Send_Background(strIdsMail As String) As Object
        c_mdiRun.RunF_VersandMail(parentFrom, strIdsMail, "START")
        Return True
    End Function

    ''' <summary>
    ''' Sends one mail without user interaction. The Outlook path waits up to 30 seconds for
    ''' Outlook's ItemSend event. The SMTP path uses C_MailClient with the sender's profile
    ''' settings. retMsg is set from the Outlook item's error text whatever the result, but on the
    ''' SMTP path only when sending fails.
    ''' </summary>
    Public Shared Function EmailSendInBackground(mItem As C_VersandEmailData, ByRef retMsg As String) As Boolean
        Dim bolUseOutLook = C_AppSettings.GetAppSettings(Of Boolean)("VERSANDMODUL_USE_OUTLOOK")
        Dim retVal As Boolean = True
        If bolUseOutLook Then
            retVal = C_VersandAppOutlook.getClient().SendEmail(mItem, True)
            retMsg = mItem.ErrorMessage
        Else
            Dim mailCl As New C_MailClient(getSmtpConfigVersandProfile(mItem.MailFrom), mItem)
            retVal = mailCl.SendEmail()
            If Not retVal Then
                retMsg = mailCl.ErrorMessage
            End If
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' Builds one mail object per MAILVERSAND row. Attachments come from GetDocuments in non-print
    ''' mode, so files of any type are included.
    ''' </summary>
    Public Function GetEmailData(strIdsMail As String) As List(Of C_VersandEmailData)
        strIdsMail = JoinIds(strIdsMail)
        Dim strSql As String = " SELECT MAILVERSAND.ID " _
                                         & " ,MAILVERSAND.AN" _
                                         & ",MAILVERSAND.CC" _
                                         & ",MAILVERSAND.BCC " _
                                         & ", MAILVERSAND.VON " _
                                         & " ,MAILVERSAND.BETREFF" _
                                         & ",MAILVERSAND.INHALT_TEXT " _
                                         & " ,MAILVERSAND.IST_EMAIL " _
                                         & " FROM MAILVERSAND " _
                                         & " WHERE MAILVERSAND.ID IN (0" & strIdsMail & ") "

        Dim resList As New List(Of C_VersandEmailData)
        Dim xdt As DataTable = C_Data.Table(strSql)

        Dim listDukument As List(Of MyList) = GetDocuments(strIdsMail, False)

        For i = 0 To xdt.Rows.Count - 1
            Dim dcRow As DataRow = xdt.Rows(i)
            Dim strMailTo As String = dcRow("AN").ToString()
            Dim strErr As String = ""
            ' To, CC and BCC are checked through C_MailChecking.ValidEmailAddress, and all three
            ' calls share strErr.
            Dim sMail As New C_VersandEmailData(C_MailChecking.ValidEmailAddress(strMailTo, strErr)) With {
                 .ID = CInt(dcRow("ID").ToString()),
                 .MailFrom = dcRow("VON").ToString(),
                 .MailCC = C_MailChecking.ValidEmailAddress(dcRow("CC").ToString(), strErr),
                 .MailBCC = C_MailChecking.ValidEmailAddress(dcRow("BCC").ToString(), strErr),
                 .MailSubject = dcRow("BETREFF").ToString(),
                 .MailBody = dcRow("INHALT_TEXT").ToString()
                 }
            sMail.ConvertBodyToView(sMail.MailBody)
            ' Attachments are matched by record ID. A record with no documents gets an empty list,
            ' not Nothing.
            sMail.MailAttachment = listDukument.Select(Function(d) d).Where(Function(w) w.ID = Integer.Parse(dcRow("ID").ToString())).Select(Function(s As MyList) s.Name).ToList()

            resList.Add(sMail)
        Next i

        ' Document load errors are logged per record as ERR entries, and mails whose attachments
        ' failed to load are still returned.
        Call LogMail_Error(_erorList)
        Return resList
    End Function
#End Region

#Region "Private Dokument"
    ''' <summary>
    ''' Resolves each document row of the given records to a local file path, paired with its record
    ''' ID. Sources are tried in a fixed order: stored binary, report template, stored text, then a
    ''' file path on disk. The first one present is used. _erorList is cleared at the start, so it
    ''' holds only the failures of this call.
    ''' </summary>
    Private Function GetDocuments(strIdsMail As String, isPrint As Boolean) As List(Of MyList)
        _erorList.Clear()
        strIdsMail = JoinIds(strIdsMail)
        WaitCursor.Show(parentFrom)
        Dim result As New List(Of MyList)
        Dim dt As DataTable = C_Data.Table(" SELECT DOC.ID " _
                                         & " ,DOC.ID_MAILVERSAND " _
                                         & " ,DOC.DOKUMENT " _
                                         & " ,DOC.DOKUMENT_FILE_BIN " _
                                         & " ,DOC.DOKUMENT_REPORT_PATH " _
                                         & " ,DOC.DOKUMENT_FILE_TEXT " _
                                         & " ,DOC.DOKUMENT_FILE_PATH " _
                                         & " , isnull(DOC.ID_KOPF, M.ID_KOPF) ID_KOPF" _
                                         & " ,M.ID_USERS " _
                                         & " ,M.ID_ACL " _
                                         & " FROM MAILVERSAND_DOKUMENTE DOC " _
                                         & " LEFT JOIN MAILVERSAND M ON M.ID = DOC.ID_MAILVERSAND" _
                                         & " WHERE DOC.ID_MAILVERSAND IN (0" & strIdsMail & ") ")
        For i = 0 To dt.Rows.Count - 1
            Dim strFileName As String = dt.Rows(i)("DOKUMENT").ToString()
            Dim iID As Integer = CInt("0" & dt.Rows(i)("ID_MAILVERSAND").ToString())

            ' In print mode, a file whose name does not end in .pdf (any letter case) is skipped
            ' with an error, since only PDFs can be merged.
            If isPrint AndAlso Not IO.Path.GetExtension(strFileName).Equals(".pdf", StringComparison.CurrentCultureIgnoreCase) Then
                AddError(CInt(dt.Rows(i)("ID_MAILVERSAND").ToString()), "[" & strFileName & "]" & vbNewLine & "Das Dokument entspricht nicht dem PDF Format und kann nicht geladen werden.$")
                Continue For
            End If

            If Not IsDBNull(dt.Rows(i)("DOKUMENT_FILE_BIN")) Then
                Dim strFile As String = RestoreDocument_Bin(iID, strFileName, CType(dt.Rows(i)("DOKUMENT_FILE_BIN"), Byte()))
                If strFile <> "" Then
                    result.Add(New MyList(strFile, iID))
                End If
                Continue For
            End If

            ' A report template is rendered to PDF in the temp directory, using the document's
            ' ID_KOPF or, if that is NULL, the header's.
            If Not IsDBNull(dt.Rows(i)("DOKUMENT_REPORT_PATH")) Then 'aus report

                Dim strReportPath As String = dt.Rows(i)("DOKUMENT_REPORT_PATH").ToString()
                If Not System.IO.File.Exists(strReportPath) Then
                    AddError(CInt(dt.Rows(i)("ID_MAILVERSAND").ToString()), "[" & strFileName & "]" & vbNewLine & "Report Template im Dateisystem nicht gefunden. $")
                    Continue For
                End If

                Try

                    Dim oReport As DevExpress.XtraReports.UI.XtraReport = C_Rep.GetReportByTemplate(strReportPath, "0" & dt.Rows(i)("ID_KOPF").ToString())
                    oReport.DisplayName = System.IO.Path.GetFileName(strReportPath)

                    Dim filePath = System.IO.Path.Combine(C_SharedData.WindowsTempPath, strFileName)
                    oReport.ExportToPdf(filePath)
                    oReport.Dispose()

                    Dim fstr As New System.IO.FileStream(filePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    Dim fileByte(CInt(fstr.Length)) As Byte
                    fstr.ReadExactly(fileByte, 0, CInt(fstr.Length))
                    fstr.Close()

                    ' The rendered PDF is written back into DOKUMENT_FILE_BIN. On the next call
                    ' that row is served from the binary branch above and the report is not
                    ' rendered again.
                    C_Data.ExecuteSQL("UPDATE MAILVERSAND_DOKUMENTE SET DOKUMENT_FILE_BIN = @DOKUMENT WHERE ID =00" & dt.Rows(i)("ID").ToString(),
                                                    {C_Data.ParBindVarBinary("@DOKUMENT", fileByte)})

                    result.Add(New MyList(filePath, iID))
                Catch ex As Exception
                    AddError(CInt(dt.Rows(i)("ID_MAILVERSAND").ToString()), "[" & strFileName & "]" & vbNewLine & ex.Message)
                End Try
                Continue For
            End If

            If dt.Rows(i)("DOKUMENT_FILE_TEXT").ToString() <> "" Then
                Dim strFile As String = RestoreDocument_Text(iID, strFileName, CStr(dt.Rows(i)("DOKUMENT_FILE_TEXT")))
                If strFile <> "" Then
                    result.Add(New MyList(strFile, iID))
                End If
                Continue For
            End If

            ' The last source: DOKUMENT_FILE_PATH combined with the file name. A missing file adds
            ' an error instead of a result.
            Dim strPath As String = System.IO.Path.Combine(dt.Rows(i)("DOKUMENT_FILE_PATH").ToString(), strFileName)

            If Not System.IO.File.Exists(strPath) Then
                AddError(CInt(dt.Rows(i)("ID_MAILVERSAND").ToString()), "[" & strFileName & "]" & vbNewLine & "Das Dokument im Dateisystem nicht gefunden. $")
                Continue For
            End If
            result.Add(New MyList(strPath, iID))
        Next i

        WaitCursor.Close()
        Return result
    End Function

    ''' <summary>
    ''' Writes the stored bytes to the temp directory under the document's own name, first deleting
    ''' any file of that name. On any failure it records an error for the record and returns an
    ''' empty string, which GetDocuments takes to mean no file.
    ''' </summary>
    Private Function RestoreDocument_Bin(IdMail As Integer, fileName As String, fileByte As Byte()) As String
        Dim strTempPath As String = C_SharedData.WindowsTempPath
        If Not System.IO.Directory.Exists(strTempPath) Then
            AddError(IdMail, "Verzeichnis [" & strTempPath & "] existiert nicht.$")
            Return ""
        End If

        Dim strPath As String = System.IO.Path.Combine(strTempPath, fileName)
        Try
            If System.IO.File.Exists(strPath) Then
                System.IO.File.Delete(strPath)
            End If
            Dim fstr As New System.IO.FileStream(strPath, System.IO.FileMode.Create)

            fstr.Write(fileByte, 0, fileByte.Length - 1)
            fstr.Close()
        Catch ex As Exception
            AddError(IdMail, "[" & fileName & "]$" & vbNewLine & ex.Message)
            Return ""
        End Try

        If System.IO.File.Exists(strPath) Then
            Return strPath
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Writes the stored text as a UTF-8 file in the temp directory, replacing any file of the same
    ''' name. It returns the path, or an empty string after recording an error.
    ''' </summary>
    Private Function RestoreDocument_Text(IdMail As Integer, fileName As String, fileContent As String) As String
        Dim strTempPath As String = C_SharedData.WindowsTempPath
        If Not System.IO.Directory.Exists(strTempPath) Then
            AddError(IdMail, "Verzeichnis [" & strTempPath & "] existiert nicht.$")
            Return ""
        End If

        Dim strPath As String = System.IO.Path.Combine(strTempPath, fileName)
        Try
            If System.IO.File.Exists(strPath) Then
                System.IO.File.Delete(strPath)
            End If
            Dim fstr As System.IO.FileStream = System.IO.File.Create(strPath)

            Dim info As Byte() = New System.Text.UTF8Encoding(True).GetBytes(fileContent)
            fstr.Write(info, 0, info.Length)
            fstr.Close()
        Catch ex As Exception
            AddError(IdMail, "[" & fileName & "]$" & vbNewLine & ex.Message)
            Return ""
        End Try

        If System.IO.File.Exists(strPath) Then
            Return strPath
        Else
            Return ""
        End If
    End Function
#End Region

#Region "Private Error"
    ''' <summary>
    ''' Shows one warning with the errors grouped per record, each group headed by the record's ID,
    ''' module and ID_KOPF. Records that no longer exist in MAILVERSAND are left out of the text.
    ''' </summary>
    Private Sub ShowErrorListMsg()
        If _erorList.Count > 0 Then

            ' The GroupBy result selector gets the key (the record ID) and that record's entries,
            ' and these are projected to the ID plus a list of message texts.
            Dim ids = _erorList.GroupBy(Function(vID) vID.ID, Function(vID, err) New With {vID, err, .Count = err.Count()}).Select(Function(item) New With {
                   .MailId = item.vID,
                   .Errors = item.err.Select(Function(e) e.TextMsg).ToList()
               }).ToList()
            Dim sbMessage As New System.Text.StringBuilder()
            For i = 0 To ids.Count - 1
                Dim ID = ids(i).MailId

                Dim strMErrors As String = String.Join(vbNewLine, ids(i).Errors.ToArray())

                Dim xdt As DataTable = C_Data.Table("SELECT ID, MODUL, ID_KOPF FROM MAILVERSAND WHERE ID=0" & ID)
                If xdt.Rows.Count > 0 Then
                    sbMessage.AppendLine("Fehler in Versandzeile Nr. 0" & xdt.Rows(0)("ID").ToString())
                    sbMessage.AppendLine("Module: " & xdt.Rows(0)("MODUL").ToString())
                    sbMessage.AppendLine("Kopf Id: " & xdt.Rows(0)("ID_KOPF").ToString())
                    sbMessage.AppendLine()
                    sbMessage.AppendLine(strMErrors)
                    sbMessage.AppendLine()
                    sbMessage.AppendLine()
                End If
                xdt = Nothing
            Next i

            C_MssgBox.ucMssgBox(sbMessage.ToString(), ucMssgBoxTyp.Achtung)

        End If
    End Sub


#Region "private class"
    ''' <summary>
    ''' Mail data with two extra flags. IsSend is set by the Outlook ItemSend handler when Outlook
    ''' reports that the item is being sent.
    ''' </summary>
    Public Class C_VersandEmailData
        Inherits C_MailData

        Public Sub New(mailTo As String)
            MyBase.New(mailTo)
        End Sub

        Private _isProcess As Boolean

        Public Property IsProcessed As Boolean
            Get
                Return _isProcess
            End Get
            Set(value As Boolean)
                _isProcess = value
            End Set
        End Property

        Private _isSend As Boolean
        Public Property IsSend As Boolean
            Get
                Return _isSend
            End Get
            Set(value As Boolean)
                _isSend = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An immutable error entry: message text, record ID and an optional document name.
    ''' </summary>
    Public Class C_VersandErrList

        Private ReadOnly _ID As Integer = 0
        Private ReadOnly _Text As String = ""
        Private ReadOnly _DucumentName As String = ""


        Public Sub New(ErrText As String, ID As Integer)
            _Text = ErrText
            _ID = ID
        End Sub

        Public Sub New(ErrText As String, ID As Integer, DucumentName As String)
            _Text = ErrText
            _ID = ID
            _DucumentName = DucumentName

        End Sub

        Public ReadOnly Property TextMsg As String
            Get
                Return _Text
            End Get
        End Property

        Public ReadOnly Property ID As Integer
            Get
                Return _ID
            End Get
        End Property

        Public ReadOnly Property DucumentName As String
            Get
                Return _DucumentName
            End Get
        End Property

    End Class
#End Region
#End Region

#Region "Private"
    ''' <summary>
    ''' Holds errors across one GetDocuments/PrintDokuments run. GetDocuments clears it, and
    ''' AddError and the append loop fill it.
    ''' </summary>
    Private ReadOnly _erorList As New List(Of C_VersandErrList)
    Private ReadOnly isVersandIntern As Boolean
    Private parentFrom As Form

    Private Sub AddError(ID_Mail As Integer, strError As String)
        _erorList.Add(New C_VersandErrList(strError, ID_Mail))
    End Sub

    ''' <summary>
    ''' Drops blank entries and normalises each one through Integer.Parse, so "3, ,07" becomes "3,7"
    ''' and null or blank input becomes "". A non-numeric entry makes Integer.Parse throw.
    ''' </summary>
    Private Shared Function JoinIds(ids As String) As String
        If String.IsNullOrWhiteSpace(ids) Then
            Return ""
        End If
        Return String.Join(",", ids.Split(","c).Where(Function(s As String) s.Trim() <> "").Select(Function(s As String) Integer.Parse(s).ToString()).ToArray())
    End Function

#End Region

#Region "CUST_SP"

    ''' <summary>
    ''' Runs the customer after-send procedure for one record, with action NG and the current user
    ''' and ACL. The returned table is ignored and the result is always True.
    ''' </summary>
    Public Shared Function CustSpAfterSend(Id_Item As Integer) As Boolean
        Dim StoreProceduerName As String = "cust_wfp_MAILVERSAND_AFTER"
        Dim Param As SqlParameter() = _
                                {
                                    C_Data.ParBindInt32("pID_MAILVERSAND", Id_Item),
                                    C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                    C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                    C_Data.ParBindNVarCh("pACTION", 75, "NG")
                                }

        C_Data.Table(StoreProceduerName, Param)

        Return True
    End Function

#End Region

#Region "private log"

    ''' <summary>
    ''' Wraps the Outlook COM application. getClient hands out one shared instance, so
    ''' listProcessMail and the cached application live across every call in the process.
    ''' </summary>
    Protected Class C_VersandAppOutlook

        Private Shared mailOutlook As C_VersandAppOutlook

        Public Shared Function getClient() As C_VersandAppOutlook
            If mailOutlook Is Nothing Then
                mailOutlook = New C_VersandAppOutlook
            End If

            Return mailOutlook
        End Function

        Private oApp As Outlook.Application
        ''' <summary>
        ''' Every item passed to SendEmail stays in this list, and the ItemSend handler looks items
        ''' up in it by EntryID.
        ''' </summary>
        Private ReadOnly listProcessMail As New List(Of C_VersandEmailData)

        Private isMailSend As Boolean

        ''' <summary>
        ''' Creates Outlook once and caches it. If creation fails, a missing Outlook.Application
        ''' ProgID and any other error get different messages, and Nothing is returned.
        ''' </summary>
        Private Function getOutlookApp() As Outlook.Application

            If oApp Is Nothing Then
                Try
                    oApp = New Outlook.Application()
                    Return oApp
                Catch ex As Exception
                    If System.Type.GetTypeFromProgID("Outlook.Application") Is Nothing Then
                        C_MssgBox.Meldung("FE-GL-17")
                    Else
                        C_MssgBox.Meldung("FE-G1-35{" & ex.ToString() & "}")
                    End If
                End Try
            Else
                Return oApp
            End If

            Return Nothing
        End Function

        Public ReadOnly Property IsValid As Boolean
            Get
                Return Not oApp Is Nothing

            End Get
        End Property

        Public Sub CloseApp()
            oApp = Nothing
        End Sub

        ''' <summary>
        ''' Returns the session account whose SMTP address matches exactly, or Nothing if there is
        ''' no match or the account list cannot be read.
        ''' </summary>
        Private Function GetOutlookAccounts(defOutlokkAccount As String) As Outlook.Account
            Try
                Dim accounts As Outlook.Accounts = Me.oApp.Session.Accounts

                For Each account As Outlook.Account In accounts
                    If account.SmtpAddress = defOutlokkAccount Then
                        Return account
                    End If
                Next
            Catch ex As Exception

            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' Builds an Outlook HTML mail from the item. It either displays it modally or sends it
        ''' directly and waits for the send event. isMailSend is reset on every call and is set to
        ''' True only by the ItemSend handler, so the return value reports whether Outlook confirmed
        ''' this send.
        ''' </summary>
        Public Function SendEmail(mItem As C_VersandEmailData, sentInBacground As Boolean) As Boolean
            listProcessMail.Add(mItem)

            isMailSend = False

            getOutlookApp()

            If Not IsValid Then
                Return False
            End If

            Dim oMailItem As Outlook._MailItem = DirectCast(Me.oApp.CreateItem(Outlook.OlItemType.olMailItem), Outlook._MailItem)
            oMailItem.To = mItem.MailTo
            oMailItem.BCC = mItem.MailBCC
            oMailItem.CC = mItem.MailCC
            oMailItem.Subject = mItem.MailSubject

            oMailItem.BodyFormat = Outlook.OlBodyFormat.olFormatHTML
            oMailItem.HTMLBody = mItem.MailBody

            Dim attachments As Outlook.Attachments = oMailItem.Attachments
            For i As Integer = 0 To mItem.MailAttachment.Count - 1
                attachments.Add(mItem.MailAttachment(i), , , )
            Next i

            Dim defOutlokkAccount As String = C_AppSettings.GetAppSettings(Of String)("USER_OUTLOOK_ACCOUNT")
            ' The sending account is changed only when USER_OUTLOOK_ACCOUNT is set and matches an
            ' account; otherwise Outlook's default account sends.
            If Not defOutlokkAccount = "" Then
                Dim account = GetOutlookAccounts(defOutlokkAccount)
                If account IsNot Nothing Then
                    oMailItem.SendUsingAccount = account
                End If
            End If

            ' Saving gives the item the EntryID stored in Tag, which the ItemSend handler uses to
            ' find the matching entry in listProcessMail.
            oMailItem.Save()
            mItem.Tag = oMailItem.EntryID

            If sentInBacground Then
                ' The handler finds the sent item by EntryID and sets both the shared isMailSend
                ' flag and that item's IsSend.
                AddHandler CType(Me.oApp, Outlook.ApplicationEvents_Event).ItemSend, Sub(Item, ByRef Cancel)
                                                                                         Dim sendItem As Outlook._MailItem = DirectCast(Item, Outlook._MailItem)
                                                                                         Dim entryId As String = sendItem.EntryID
                                                                                         Dim tmpMailProcess As C_VersandEmailData = listProcessMail.Select(Function(m) m).Where(Function(w) w.Tag = entryId).FirstOrDefault()
                                                                                         If tmpMailProcess IsNot Nothing Then
                                                                                             isMailSend = True
                                                                                             tmpMailProcess.IsSend = True
                                                                                         End If

                                                                                     End Sub

                Try
                    oMailItem.Send()
                Catch ex As Exception
                    ' A failed Send is recorded on the item, and EmailSendInBackground reads it
                    ' back through ErrorMessage.
                    mItem.AddErrorMsg(ex.Message)
                End Try

                Dim ChckSendTime As Date = Now()
                ' Spins until 30 seconds have passed since the Send call or the ItemSend handler
                ' has set isMailSend.
                While Not (ChckSendTime.AddSeconds(30) > Now() Or isMailSend)
                End While
            Else
                Try
                    ' Display(True) blocks until the user closes the mail window.
                    oMailItem.Display(True)
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-G1-51{" & ex.Message & "}")
                End Try
            End If

            oMailItem = Nothing
            attachments = Nothing
            Return isMailSend
        End Function
    End Class

    ''' <summary>
    ''' Marks the record as being processed and stamps its start time.
    ''' </summary>
    Public Shared Sub LogMail_Start(IdMail As Integer)
        LogMailAction(IdMail, "START")
    End Sub

    ''' <summary>
    ''' Stores the error text. With pIstEnd the processing flag is also cleared; without it the flag
    ''' is left set.
    ''' </summary>
    Public Shared Sub LogMail_Error(pIdMail As Integer, pStrError As String, pIstEnd As Boolean)
        If pIstEnd Then
            LogMailAction(pIdMail, "ERR_END", pStrError)
        Else
            LogMailAction(pIdMail, "ERR", pStrError)
        End If
    End Sub

    ''' <summary>
    ''' Writes one ERR entry per record, joining that record's messages with line breaks. The
    ''' processing flag stays set.
    ''' </summary>
    Private Shared Sub LogMail_Error(errList As List(Of C_VersandErrList))
        If errList.Count = 0 Then
            Return
        End If

        Dim ErrorsID = errList.GroupBy(Function(vID) vID.ID, Function(vID, err) New With {vID, err, .Count = err.Count()}).Select(Function(item) New With {
                    .MailId = item.vID,
                    .Errors = item.err.Select(Function(e) e.TextMsg).ToList()
                }).ToList()


        For i = 0 To ErrorsID.Count - 1
            Dim idE = ErrorsID(i).MailId
            Dim sErr = String.Join(vbNewLine, ErrorsID(i).Errors.ToArray())
            LogMail_Error(idE, sErr, False)
        Next
    End Sub

    ''' <summary>
    ''' Records a successful send; for a record flagged internal this also records the internal
    ''' print date.
    ''' </summary>
    Public Shared Sub LogMail_Send(IdMail As Integer)
        LogMailAction(IdMail, "OK")
    End Sub

    ''' <summary>
    ''' Clears only the processing flag, leaving dates and error text as they are.
    ''' </summary>
    Public Shared Sub LogMail_End(IdMail As Integer)
        LogMailAction(IdMail, "END")
    End Sub

    ''' <summary>
    ''' Every action stamps the change date and the current user, and then adds its own SET columns.
    ''' An unknown action returns without touching the database. Error text has its quotes doubled,
    ''' and an empty text stores NULL.
    ''' </summary>
    Private Shared Sub LogMailAction(IdMail As Integer, action As String, Optional info As String = "")
        Dim strSql As String = ""
        Dim bolIsSend As Boolean = False
        Select Case action
            Case "START"
                strSql = ", DATUM_SENDEN_START = GETDATE() , IST_BEARBEITUNG =1 "
            Case "ERR", "ERR_END"
                strSql = ", DATUM_FEHLER = GETDATE() , FEHLER=" & If(info = "", "NULL", "'" & Replace(info, "'", "''") & "'")
                If action = "ERR_END" Then
                    strSql &= " , IST_BEARBEITUNG =0 "
                End If

            Case "OK"
                strSql = ", DATUM_ERFOLGREICH_VERSANDT = GETDATE() , IST_BEARBEITUNG =0 "
                bolIsSend = True
            Case "END"
                strSql = " , IST_BEARBEITUNG =0 "
            Case Else
                Return
        End Select

        ' For ID 42 and action END, the statement ends in ", IST_BEARBEITUNG =0  WHERE ID =042".
        strSql = " UPDATE MAILVERSAND SET DATUM_ANDERUNG = GETDATE() , ID_USERS_ANDERUNG = " & C_SharedData.ID_User & strSql & " WHERE ID =0" & IdMail
        C_Data.ExecuteSQL(strSql)

        If bolIsSend Then
            ' After a successful send, an internal record has IST_INTERN switched off and its
            ' internal print date set, in a second statement.
            strSql = " UPDATE MAILVERSAND SET IST_INTERN = 0, DATUM_DRUCK_INTERN = GETDATE()  WHERE IST_INTERN = 1 AND ID =0" & IdMail
            C_Data.ExecuteSQL(strSql)
        End If
    End Sub

    ''' <summary>
    ''' Purges sent records older than the configured number of days, at most once a day. Zero or a
    ''' negative value turns the purge off. Returns True only when the purge ran.
    ''' </summary>
    Public Shared Function DeleteSendetData() As Boolean
        Dim autDeleteDay As Integer = C_Optionen.GetNumber("VERSANDMODUL_AUTO_LOSCHEN_TAGE")
        If autDeleteDay <= 0 Then
            Return False
        End If
        Dim autDeleteDat As Date = C_Optionen.GetDate("VERSANDMODUL_AUTO_LOSCHEN_DATUM")
        ' A stored date on the same calendar day as today means the purge already ran today.
        If DateDiff(DateInterval.Day, autDeleteDat, Now) = 0 Then
            Return False
        End If

        ' IDs are collected into a table variable so that documents and headers are deleted for
        ' the same set. With 30 days, rows whose DATUM is earlier than now minus 30 days and that
        ' have a success date are removed.
        Dim sql = " DECLARE @IDS as table (ID int) " _
                  & " INSERT INTO @IDS (ID) " _
                  & " SELECT ID FROM MAILVERSAND WHERE DATUM_ERFOLGREICH_VERSANDT IS NOT NULL AND DATUM < DATEADD(DD,-" & autDeleteDay & ",GETDATE()) " _
                  & "  DELETE FROM MAILVERSAND_DOKUMENTE WHERE ID_MAILVERSAND IN ( SELECT ID FROM @IDS ) " _
                  & " DELETE FROM MAILVERSAND WHERE ID  IN ( SELECT ID FROM @IDS ) "
        C_Data.ExecuteSQL(sql)
        ' Stores today's date, so that later calls on the same day return early.
        C_Optionen.SetDate("VERSANDMODUL_AUTO_LOSCHEN_DATUM", Now())
        Return True

    End Function

#End Region
End Class
