' Deletes master records after a confirmation prompt, and shows outgoing e-mails. Logs them in an
' address journal. Each C_Delete function asks once through message "SI-GL-01", then runs a delete
' stored procedure inside its own transaction and reports failures with "FE-GL-34". c_eMail stores
' a comma-separated list of address IDs and a module tag when it is built; ShowEmail then routes
' the mail either to Outlook or to the F_MailNew dialog. On the dialog route, after a successful
' Run, WriteSmtpMsgToJournal adds one ADR_JOURNAL row per nonzero address ID and attaches the
' temporary .eml file, which it then deletes.
Imports LanviVo
Imports DorlaVex
Imports CalbeTra
Imports LanreTo

Partial Public Class C_Delete
    Public Shared Function T_KLR_BETRIEBSNR(ByVal IDs As String) As Boolean
        ' Returns False when the user declines or a delete fails. A failed delete is reported and
        ' rolled back, and the loop goes on with the next ID.
        T_KLR_BETRIEBSNR = True
        Dim strMsg As MsgBoxResult
        Dim arr As String()
        If T_KLR_BETRIEBSNR Then
            ' Any answer other than Yes ends the function with False before the ID list is even
            ' split.
            strMsg = C_MssgBox.Meldung(("SI-GL-01"), LanviVo.ucMssgBoxTyp.Exclamation, "", "")
            If strMsg <> MsgBoxResult.Yes Then
                T_KLR_BETRIEBSNR = False
                Exit Function
            End If
        End If

        ' Split on commas gives one entry per ID, so "12,15" yields two deletions, in list order.
        arr = Split(IDs, ",")
        If T_KLR_BETRIEBSNR Then
            For i = 0 To UBound(arr)
                ' Each ID gets its own transaction, so IDs already committed stay deleted when a
                ' later one fails.
                C_Data.BeginTransaction()
                Try
                    C_Data.ExecuteSQL("wfp_T_KLR_BETRIEBSNR_DEL", _
                                      C_Data.ParBindInt32("ID", arr(i)))
                    C_Data.Commit()
                Catch ex As Exception
                    ' The exception text is embedded in braces after the message key, on a new
                    ' line, and shown with an error-only box.
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.ErrOk, "", "")
                    C_Data.Rollback()
                    T_KLR_BETRIEBSNR = False
                End Try
            Next
        End If
    End Function

    ''' <summary>
    ''' Asks for confirmation, then deletes each comma-separated ID through
    ''' wfp_T_KLR_ERLOESGRUPPE_DEL in a separate transaction; returns False on refusal or when any
    ''' single delete fails, while the loop continues with the remaining IDs.
    ''' </summary>
    Public Shared Function T_KLR_ERLOESGRUPPE(ByVal IDs As String) As Boolean
        T_KLR_ERLOESGRUPPE = True
        Dim strMsg As MsgBoxResult
        Dim arr As String()
        If T_KLR_ERLOESGRUPPE Then
            strMsg = C_MssgBox.Meldung(("SI-GL-01"), LanviVo.ucMssgBoxTyp.Exclamation, "", "")
            If strMsg <> MsgBoxResult.Yes Then
                T_KLR_ERLOESGRUPPE = False
                Exit Function
            End If
        End If

        arr = Split(IDs, ",")
        If T_KLR_ERLOESGRUPPE Then
            For i = 0 To UBound(arr)
                C_Data.BeginTransaction()
                Try
                    ' The ID text is bound as an Int32 parameter, so each list entry must convert
                    ' to an integer.
                    C_Data.ExecuteSQL("wfp_T_KLR_ERLOESGRUPPE_DEL", _
                                      C_Data.ParBindInt32("ID", arr(i)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.ErrOk, "", "")
                    C_Data.Rollback()
                    T_KLR_ERLOESGRUPPE = False
                End Try
            Next
        End If
    End Function


    ''' <summary>
    ''' Deletes all target-hour rows of one year with a single call to wfp_TSM_KLR_SOLLSTUNDEN_DEL
    ''' after confirmation; the year string is bound as an Int32 parameter named JAHR, and a failure
    ''' is shown, rolled back and returned as False.
    ''' </summary>
    Public Shared Function TSM_KLR_SOLLSTUNDEN(ByVal Jahr As String) As Boolean
        TSM_KLR_SOLLSTUNDEN = True
        Dim strMsg As MsgBoxResult
        If TSM_KLR_SOLLSTUNDEN Then
            strMsg = C_MssgBox.Meldung(("SI-GL-01"), LanviVo.ucMssgBoxTyp.Exclamation, "", "")
            If strMsg <> MsgBoxResult.Yes Then
                TSM_KLR_SOLLSTUNDEN = False
                Exit Function
            End If
        End If

        If TSM_KLR_SOLLSTUNDEN Then
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("wfp_TSM_KLR_SOLLSTUNDEN_DEL", _
                                  C_Data.ParBindInt32("JAHR", Jahr))
                C_Data.Commit()
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.ErrOk, "", "")
                C_Data.Rollback()
                TSM_KLR_SOLLSTUNDEN = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Same confirm-then-delete loop as the functions above, using the wfp_KAUFNR_DEL procedure for
    ''' each comma-separated ID.
    ''' </summary>
    Public Shared Function KAUFNUMMER(ByVal IDs As String) As Boolean
        KAUFNUMMER = True
        Dim strMsg As MsgBoxResult
        Dim arr As String()
        If KAUFNUMMER Then
            strMsg = C_MssgBox.Meldung(("SI-GL-01"), LanviVo.ucMssgBoxTyp.Exclamation, "", "")
            If strMsg <> MsgBoxResult.Yes Then
                KAUFNUMMER = False
                Exit Function
            End If
        End If

        arr = Split(IDs, ",")
        If KAUFNUMMER Then
            For i = 0 To UBound(arr)
                C_Data.BeginTransaction()
                Try
                    C_Data.ExecuteSQL("wfp_KAUFNR_DEL", _
                                      C_Data.ParBindInt32("ID", arr(i)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.ErrOk, "", "")
                    C_Data.Rollback()
                    KAUFNUMMER = False
                End Try
            Next
        End If
    End Function


    ''' <summary>
    ''' Same confirm-then-delete loop, using wfp_GEPLANTE_AUFGABEN_DEL for each comma-separated ID;
    ''' a failed ID does not stop the following ones.
    ''' </summary>
    Public Shared Function GEPLANTE_AUFGABEN(ByVal IDs As String) As Boolean
        GEPLANTE_AUFGABEN = True
        Dim strMsg As MsgBoxResult
        Dim arr As String()
        If GEPLANTE_AUFGABEN Then
            strMsg = C_MssgBox.Meldung(("SI-GL-01"), LanviVo.ucMssgBoxTyp.Exclamation, "", "")
            If strMsg <> MsgBoxResult.Yes Then
                GEPLANTE_AUFGABEN = False
                Exit Function
            End If
        End If

        arr = Split(IDs, ",")
        If GEPLANTE_AUFGABEN Then
            For i = 0 To UBound(arr)
                C_Data.BeginTransaction()
                Try
                    C_Data.ExecuteSQL("wfp_GEPLANTE_AUFGABEN_DEL", _
                                      C_Data.ParBindInt32("ID", arr(i)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.ErrOk, "", "")
                    C_Data.Rollback()
                    GEPLANTE_AUFGABEN = False
                End Try
            Next
        End If
    End Function

End Class


Partial Public Class c_eMail

    ''' <summary>
    ''' Raised with the mail data on the dialog route and with Nothing on the Outlook route, in both
    ''' cases with True and an empty string.
    ''' </summary>
    Public Event EmailSendet As C_MailClient.EmailSendedEventHandler
    ''' <summary>
    ''' Comma-separated address IDs; a nonempty value makes ShowEmail prepare an .eml path and makes
    ''' the dialog route write journal rows.
    ''' </summary>
    Private ReadOnly _ID_ADRs As String
    ''' <summary>
    ''' Module tag used as the file-name prefix of temporary .eml and .msg files and passed to the
    ''' F_MailNew dialog.
    ''' </summary>
    Private ReadOnly _strModule As String = ""

    Public Sub New()
        ' The Integer 0 is converted to the string "0", which is nonempty; an .eml path is
        ' therefore still prepared, but WriteSmtpMsgToJournal skips the ID because it converts to
        ' 0.
        Me.New(0, "")
    End Sub

    Public Sub New(ID_ADRs As String, strTag As String)
        Me._ID_ADRs = ID_ADRs
        Me._strModule = strTag
    End Sub

#Region "Show Methods"

    Public Function ShowEmail(mailData As C_MailData) As Boolean
        Dim m_funRet As Boolean = False

        ' The temp file name is the module tag, an underscore and a timestamp down to
        ' milliseconds, so two calls in the same millisecond would share a name; without address
        ' IDs the path is left empty.
        mailData.MailEmlFilePath = If(Me._ID_ADRs <> "", IO.Path.Combine(C_SharedData.WindowsTempPath, $"{Me._strModule}_{DateTime.Now:yyyyMMdd_HHmmssfff}.eml"), "")

        ' The user setting decides the route; on the Outlook route the result of SendEmailOutlook
        ' is not used and the function returns False.
        If C_AppSettings.GetAppSettings(Of Boolean)("USER_USE_OUTLOOK") Then
            SendEmailOutlook(mailData)
        Else
            Dim dlgMailNew As New F_MailNew(Me._strModule)
            ' Journal rows and the event only follow when Run returns True.
            If dlgMailNew.Run(mailData) Then
                If mailData IsNot Nothing AndAlso Me._ID_ADRs <> "" Then
                    WriteSmtpMsgToJournal(mailData)
                End If
                If mailData IsNot Nothing Then
                    RaiseEvent EmailSendet(mailData, True, "")
                    m_funRet = True
                    ' Disposed here because the early Return skips the Dispose further down.
                    dlgMailNew.Dispose()
                    Return m_funRet
                End If
            End If
            dlgMailNew.Dispose()
        End If

        Return m_funRet
    End Function

    ''' <summary>
    ''' Wraps a single attachment path and recipient into a new C_MailData and reuses the main
    ''' ShowEmail overload.
    ''' </summary>
    Public Function ShowEmail(atachmentPath As String, mailTo As String) As Boolean
        Dim mailData As New C_MailData(mailTo)
        mailData.AddAttachemnt(atachmentPath)
        Return Me.ShowEmail(mailData)
    End Function

#End Region

    ''' <summary>
    ''' Collects the SMTP address of each account in the Outlook session; any COM error is swallowed
    ''' and the addresses gathered up to that point are returned.
    ''' </summary>
    Private Shared Function GetAvailableOutlookAccounts(oApp As Microsoft.Office.Interop.Outlook.Application) As List(Of String)
        Dim m_Accounts As Microsoft.Office.Interop.Outlook.Accounts
        Dim m_Accounts_Konto As Microsoft.Office.Interop.Outlook.Account

        Dim m_lstReturn As New List(Of String)
        Try
            m_Accounts = oApp.Session.Accounts
            For Each m_Accounts_Konto In m_Accounts
                m_lstReturn.Add(m_Accounts_Konto.SmtpAddress)
            Next m_Accounts_Konto
            ' Only the local parameter is cleared; the caller's reference is unaffected.
            oApp = Nothing
        Catch ex As Exception
        End Try
        Return m_lstReturn

    End Function

    'function to return the Account Selected for Sending/Received Emails
    Private Shared Function GetOutlookAccounts(oApp As Microsoft.Office.Interop.Outlook.Application, defOutlokkAccount As String) As Microsoft.Office.Interop.Outlook.Account
        ' Returns the first session account whose SmtpAddress equals the configured address, or
        ' Nothing when none matches or the account list cannot be read.
        Dim m_Accounts As Microsoft.Office.Interop.Outlook.Accounts
        Dim m_Accounts_Konto As Microsoft.Office.Interop.Outlook.Account
        Try
            m_Accounts = oApp.Session.Accounts
            For Each m_Accounts_Konto In m_Accounts
                If m_Accounts_Konto.SmtpAddress = defOutlokkAccount Then
                    Return m_Accounts_Konto
                End If
            Next m_Accounts_Konto
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Private Function SendEmailOutlook(dataEmail As C_MailData) As Boolean
        Dim bRet = False
        Dim oApp As Microsoft.Office.Interop.Outlook.Application
        Dim m_objOutlook_Mail As Microsoft.Office.Interop.Outlook._MailItem
        Dim oAttachments As Microsoft.Office.Interop.Outlook.Attachments
        Dim defOutlookAccount As String
        Try
            ' Creating the Outlook COM instance is the step that fails when Outlook is
            ' unavailable, so it is guarded separately.
            oApp = New Microsoft.Office.Interop.Outlook.ApplicationClass()
        Catch ex As Exception
            ' The splash screen is closed first so the error box is not hidden behind it.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            ' An unregistered ProgID means Outlook is not installed and yields "FE-GL-17"; any
            ' other creation error is shown with its full exception text.
            If Type.GetTypeFromProgID("Outlook.Application") Is Nothing Then
                Call C_MssgBox.Meldung("FE-GL-17", LanviVo.ucMssgBoxTyp.ErrOk, "", "")
            Else
                Call C_MssgBox.Meldung("FE-G1-35{" & ex.ToString & "}", LanviVo.ucMssgBoxTyp.ErrOk, "", "")
            End If
            Exit Function
        End Try
        ' The new item is filled with recipient, subject, optional sender account and attachments
        ' before it is displayed.
        m_objOutlook_Mail = oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)

        m_objOutlook_Mail.To = dataEmail.MailTo
        m_objOutlook_Mail.Subject = dataEmail.MailSubject

        'now set account to send from

        defOutlookAccount = C_AppSettings.GetAppSettings(Of String)("USER_OUTLOOK_ACCOUNT")
        ' With an empty setting or no matching account, the item keeps Outlook's default sending
        ' account.
        If defOutlookAccount <> "" Then
            Dim oChosenOutlookAccount = GetOutlookAccounts(oApp, defOutlookAccount)
            If oChosenOutlookAccount IsNot Nothing Then
                m_objOutlook_Mail.SendUsingAccount = oChosenOutlookAccount
            End If
        End If

        oAttachments = m_objOutlook_Mail.Attachments

        ' Attachments are added by file path in list order.
        For i = 0 To dataEmail.MailAttachment.Count - 1
            oAttachments.Add(dataEmail.MailAttachment.Item(i))
        Next

        Try
            'this will popup the message
            m_objOutlook_Mail.Display(False)
            ' The event carries Nothing because the mail is only displayed, not sent, at this
            ' point.
            RaiseEvent EmailSendet(Nothing, True, "")
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-51{" & ex.Message & "}", LanviVo.ucMssgBoxTyp.ErrOk, "", "")
        End Try
        ' Local COM references are cleared after display; bRet is still False when returned.
        oApp = Nothing
        m_objOutlook_Mail = Nothing
        oAttachments = Nothing
        Return bRet
    End Function

    ''' <summary>
    ''' Saves an Outlook mail item as a temporary .msg file, adds a journal entry for each usable
    ''' address ID with the mail's subject, received time, body and .msg bytes, then deletes the
    ''' file; returns True only when the temp directory was usable.
    ''' </summary>
    Private Function WriteOutlookMsgToJournal(Item As Object, ByRef Cancel As Boolean) As Boolean
        Dim m_funRet As Boolean = False

        ' The Object parameter is assigned to the mail interface; an item that is Nothing skips
        ' all work and returns False.
        Dim olMail As Microsoft.Office.Interop.Outlook._MailItem = Item
        If olMail IsNot Nothing Then
            Dim tmp_Path = LanviVo.C_SharedData.WindowsTempPath
            ' Proceeds only with a nonempty temp path that exists as a directory.
            If Not (tmp_Path = "" Or Not IO.Directory.Exists(tmp_Path)) Then
                ' A trailing backslash is removed so the concatenation below puts exactly one
                ' separator between directory and file name.
                If Right(tmp_Path, 1) = "\" Then
                    tmp_Path = tmp_Path.Substring(0, tmp_Path.Length - 1)
                End If
                Dim strMsgPath As String = String.Concat(tmp_Path, "\", Me._strModule, "_", DateTime.Now.ToString("yyyyMMdd_HHmmssfff"), ".msg")
                ' An existing file with the same name is removed before SaveAs writes the new
                ' .msg.
                If IO.File.Exists(strMsgPath) Then IO.File.Delete(strMsgPath)

                olMail.SaveAs(strMsgPath, Microsoft.Office.Interop.Outlook.OlSaveAsType.olMSG)

                Dim snd = New IO.FileStream(strMsgPath, IO.FileMode.Open, IO.FileAccess.Read)
                ' VB array bounds are inclusive, so Length - 1 gives exactly Length bytes.
                Dim dataMsg(snd.Length - 1) As Byte
                snd.ReadExactly(dataMsg, 0, CInt(snd.Length))
                snd.Close()

                Dim t_ID_Array() As String = Split(Me._ID_ADRs, ",")


                ' Empty entries and "0" are skipped; every other entry must convert with CInt or
                ' an exception leaves this method.
                For x = 0 To t_ID_Array.Length - 1
                    If t_ID_Array(x) <> "" AndAlso t_ID_Array(x) <> "0" Then
                        Dim lngID As Integer = 0


                        'insert
                        Dim ID As Integer = CInt(t_ID_Array(x))
                        'insert in ADR_JOURNAL
                        With C_Data.Table("wfp_ADR_JOURNAL_INS", {
                                          C_Data.ParBindInt32("ID_ADR", ID),
                                          C_Data.ParBindDate("TIME_FROM", DateTime.Now),
                                          C_Data.ParBindNVarCh("BETREFF", 100, Microsoft.VisualBasic.Left(olMail.Subject, 100)),
                                          C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                          C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                                          C_Data.ParBindDate("DATUM", DateTime.Now),
                                          C_Data.ParBindDate("DATUM_ANDERUNG", DateTime.Now),
                                          C_Data.ParBindNVarCh("ENTRY_ID", 256, olMail.EntryID)})
                            ' The insert procedure returns the new journal ID in the first column
                            ' of the first row.
                            lngID = .Rows(0).Item(0)

                            ' TIME_FROM becomes the received date as a SQL date literal, plus the
                            ' received time when its conversion is not "NULL", or GETDATE() when
                            ' ReceivedTime equals the default Date; IIf evaluates both branches
                            ' either way.
                            C_Data.ExecuteSQL(
                                "UPDATE ADR_JOURNAL SET " &
                                "TIME_FROM = " & IIf(olMail.ReceivedTime = Nothing, "GETDATE()", C_format.TransDate_toSQL(C_format.to_string(olMail.ReceivedTime, "dd.MM.yyyy"))) &
                                IIf(C_format.TransTime_toSQL(C_format.to_string(olMail.ReceivedTime, "HH:mm:ss")) = "NULL", "", " + " & C_format.TransTime_toSQL(C_format.to_string(olMail.ReceivedTime, "HH:mm:ss"))) & "," &
                                " TIME_TO = GETDATE()," &
                                " NOTIZ = @NOTIZ," &
                                " ID_USERS_ANDERUNG = " & C_SharedData.ID_User & "," &
                                " ID_T_KAT_JOURNAL= 1 , " &
                                " DATUM_ANDERUNG  = GETDATE()" &
                                " WHERE ID = 0" & lngID,
                                C_Data.ParBindNVarCh("NOTIZ", 2000, Microsoft.VisualBasic.Left(olMail.Body, 2000))
                            )
                            ' The file name and raw .msg bytes go in a separate update; "0" &
                            ' lngID builds text such as "042" for ID 42, which SQL reads as 42.
                            C_Data.ExecuteSQL(
                                "UPDATE ADR_JOURNAL SET FILE_NAME_MSG = @FILE_NAME_MSG, " &
                                "FILE_MSG = @FILE_MSG" &
                                " WHERE ID = 0" & lngID,
                                C_Data.ParBindNVarCh("FILE_NAME_MSG", 260, strMsgPath),
                                C_Data.ParBindVarBinary("FILE_MSG", dataMsg)
                            )
                        End With
                    End If
                Next

                'End Insert

                Try
                    ' A failed delete of the temp file is ignored, so the journal result does not
                    ' depend on cleanup.
                    IO.File.Delete(strMsgPath)
                Catch ex As Exception
                End Try

                m_funRet = True
            End If
        End If

        Return m_funRet
    End Function

    ''' <summary>
    ''' Journals a mail sent through the dialog: reads the .eml file once, creates and updates one
    ''' ADR_JOURNAL row per nonzero address ID, attaches the .eml bytes when the file exists, and
    ''' finally removes the file.
    ''' </summary>
    Private Sub WriteSmtpMsgToJournal(mailValue As C_MailData)
        If mailValue IsNot Nothing Then

            Dim dataEml() As Byte = Nothing

            ' dataEml stays Nothing when no .eml path was prepared or the file was not written.
            If mailValue.MailEmlFilePath <> "" AndAlso IO.File.Exists(mailValue.MailEmlFilePath) Then
                Dim snd = New IO.FileStream(mailValue.MailEmlFilePath, IO.FileMode.Open, IO.FileAccess.Read)
                ReDim dataEml(snd.Length - 1)
                snd.ReadExactly(dataEml, 0, CInt(snd.Length))
                snd.Close()
            End If

            Dim arrAddress() As String = Split(Me._ID_ADRs, ",")

            For x = 0 To arrAddress.Length - 1
                If arrAddress(x) <> "" Then
                    ' CInt throws on non-numeric entries; "0" passes the empty check but is
                    ' filtered by the next test.
                    Dim lngID_ADR As Integer = CInt(arrAddress(x))
                    If lngID_ADR <> 0 Then
                        'insert
                        Dim ID As Integer = lngID_ADR

                        'insert in ADR_JOURNAL
                        Dim lngID As Integer = C_Data.Table("wfp_ADR_JOURNAL_INS", {
                                                            C_Data.ParBindInt32("ID_ADR", ID),
                                                            C_Data.ParBindDate("TIME_FROM", DateTime.Now),
                                                            C_Data.ParBindNVarCh("BETREFF", 100, Left(mailValue.MailSubject, 100)),
                                                            C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                            C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                                                            C_Data.ParBindDate("DATUM", DateTime.Now),
                                                            C_Data.ParBindDate("DATUM_ANDERUNG", DateTime.Now),
                                                            C_Data.ParBindNVarCh("ENTRY_ID", 256, Nothing)}).Rows(0)(0)

                        ' Unlike the Outlook variant, both times are set to the database's current
                        ' time and ENTRY_ID was inserted as Nothing.
                        C_Data.ExecuteSQL(
                            "UPDATE ADR_JOURNAL SET " &
                            "TIME_FROM = GETDATE(), " &
                            "TIME_TO = GETDATE()," &
                            " NOTIZ = @NOTIZ," &
                            " ID_USERS_ANDERUNG = " & C_SharedData.ID_User & "," &
                            " ID_T_KAT_JOURNAL= 1 , " &
                            " DATUM_ANDERUNG  = GETDATE()" &
                            " WHERE ID = 0" & lngID,
                            C_Data.ParBindNVarCh("NOTIZ", 2000, Left(mailValue.MailBody, 2000))
                        )
                        ' The file check is repeated so the binary update is only run when the
                        ' bytes were actually read above.
                        If mailValue.MailEmlFilePath <> "" AndAlso IO.File.Exists(mailValue.MailEmlFilePath) Then
                            C_Data.ExecuteSQL(
                                "UPDATE ADR_JOURNAL SET FILE_NAME_MSG = @FILE_NAME_MSG, " &
                                "FILE_MSG = @FILE_MSG" &
                                " WHERE ID = 0" & lngID,
                                C_Data.ParBindNVarCh("FILE_NAME_MSG", 260, mailValue.MailEmlFilePath),
                                C_Data.ParBindVarBinary("FILE_MSG", dataEml)
                            )
                        End If
                    End If

                End If
            Next

            Try
                ' Deletion happens after all address IDs are processed so each row can receive the
                ' same bytes; errors are ignored.
                If mailValue.MailEmlFilePath <> "" AndAlso IO.File.Exists(mailValue.MailEmlFilePath) Then
                    IO.File.Delete(mailValue.MailEmlFilePath)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub


End Class
