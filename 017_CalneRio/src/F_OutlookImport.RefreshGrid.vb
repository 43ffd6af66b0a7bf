' Loads mail from a chosen Outlook folder into the grid gcEmail/gvEmail, marks which messages
' belong to the current address record, and fills the folder tree from which a folder is picked.
' RefreshGrid reads each mail item and calls GetSMTPAddressSender and GetSMTPAddressReciever to
' get plain SMTP addresses for matching. Rows go into a DataTable while the mail objects go into
' listMail in the same order. bbiImport.Tag holds the count of ticked rows; RefreshGrid,
' CheckAdressEmail and gvEmail_CellValueChanging all keep it in step. GetSubFolder fills tlOutlook
' recursively and adds entries to the parallel lists alNode and alOutlook.
Partial Public Class F_OutlookImport
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm




    Private Sub RefreshGrid(oItem As Microsoft.Office.Interop.Outlook.Items)


        ' The folder's items are kept in oDirectory, and listMail is started fresh, so neither
        ' holds anything from a previous refresh.
        oDirectory = oItem
        listMail = New List(Of Microsoft.Office.Interop.Outlook.MailItem)


        Dim oMail As Microsoft.Office.Interop.Outlook.MailItem

        'kontrollieren Email Adresse existiert
        Dim strEmail As String = ""
        ' The address record's e-mail is used later for preselection; a leading 0 is put in front
        ' of the id, so IdAdr "42" gives the clause ADR.ID =042. If the record is missing or its
        ' e-mail is empty, strEmail stays "" and nothing is preselected.
        Dim dtAdr As DataTable = DorlaVex.C_Data.Table(" SELECT ADR.EMAIL FROM ADR WHERE ADR.ID =0" & CLng(Val(IdAdr)))
        If dtAdr.Rows.Count > 0 AndAlso dtAdr.Rows(0).Item("EMAIL").ToString <> "" Then
            strEmail = dtAdr.Rows(0).Item("EMAIL").ToString
        End If
        dtAdr = Nothing


        ' Read failures on single items are collected here and shown together once the grid is
        ' built, so one bad item does not stop the import.
        Dim strError As String = ""

        ' The column layout of this table is what the grid's column loop below and
        ' CheckAdressEmail address by field name.
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("AUSWAHL", GetType(Boolean))
        dt.Columns.Add("SENDER", GetType(String))
        dt.Columns.Add("SENDER_EMAIL", GetType(String))
        dt.Columns.Add("SMTP_SENDER_EMAIL", GetType(String))
        dt.Columns.Add("RECEIVER", GetType(String))
        dt.Columns.Add("RECEIVER_EMAIL", GetType(String))
        dt.Columns.Add("SMTP_RECEIVER_EMAIL", GetType(String))
        dt.Columns.Add("DATUM_RECIEVED", GetType(Date))
        dt.Columns.Add("DATUM_SENT", GetType(Date))
        dt.Columns.Add("SUBJECT", GetType(String))
        dt.Columns.Add("BODY", GetType(String))
        dt.Columns.Add("SENDER_EMAIL_TYPE", GetType(String))
        dt.Columns.Add("RECEIVER_EMAIL_TYPE", GetType(String))
        dt.Columns.Add("EDIT", GetType(Boolean))
        dt.Columns.Add("ENTRY_ID", GetType(String))

        If oItem IsNot Nothing Then

            Dim datO As Date
            datO = Date.Now
            ' The number of days back comes from ucnTage and defaults to 365 when it is empty; a
            ' value of 30 builds the string "-30", which becomes the argument to AddDays and puts
            ' the cutoff 30 days before now.
            Dim datF As Date = datO.AddDays("-" & If(ucnTage.Value = "", 365, ucnTage.Value))

            'die Nachricht sotieren
            oItem.Sort("ReceivedTime", True)

            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(ValvaLia.WaitForm), True, True, False)

            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(colString("311"))
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(colString("205"))

            ' The count of ticked rows starts at zero for this load.
            bbiImport.Tag = 0
            For x As Integer = 1 To oItem.Count
                Try

                    ' Items that are not mail items are skipped without a row or an error entry.
                    If TypeOf (oItem(x)) Is Microsoft.Office.Interop.Outlook.MailItem Then
                        oMail = CType(oItem(x), Microsoft.Office.Interop.Outlook.MailItem)
                    Else
                        Continue For
                    End If
                Catch ex As Exception
                    ' The first attempt adds subject, time, entry id and folder to the error text;
                    ' if reading those also fails, only the exception itself is recorded.
                    Try
                        strError = strError & IIf(strError = "", "", vbCrLf & vbCrLf) & "Outlook datensatz reading Fehler$: " & vbCrLf & "Subject: " & CType(oItem.Item(x), Microsoft.Office.Interop.Outlook.MailItem).Subject & vbCrLf & "Recived Time: " & CType(oItem.Item(x), Microsoft.Office.Interop.Outlook.MailItem).ReceivedTime & vbCrLf & "EntryID: " & CType(oItem.Item(x), Microsoft.Office.Interop.Outlook.MailItem).EntryID & vbCrLf & "Parent: " & CType(oItem.Item(x), Microsoft.Office.Interop.Outlook.MailItem).Parent.Name & vbCrLf & ex.ToString
                    Catch ex2 As Exception
                        strError = strError & IIf(strError = "", "", vbCrLf & vbCrLf) & "Outlook datensatz reading Fehler$: " & vbCrLf & ex.ToString
                    End Try

                    Continue For
                End Try

                ' Because the items are sorted newest first, the first mail older than the cutoff
                ' ends the loop, since every item after it is older still.
                If oMail.ReceivedTime < datF Then Exit For

                Dim strRecipient As String = ""
                Dim strRecipientTyp As String = ""
                ' Raw recipient addresses and their address entry types are joined with commas in
                ' recipient order, for the RECEIVER_EMAIL and RECEIVER_EMAIL_TYPE columns.
                For rec As Integer = 1 To oMail.Recipients.Count
                    strRecipient = strRecipient & IIf(strRecipient = "", "", ",") & oMail.Recipients(rec).Address
                    strRecipientTyp = strRecipientTyp & IIf(strRecipientTyp = "", "", ",") & oMail.Recipients(rec).AddressEntry.Type
                Next

                Dim strSender As String = ""
                strSender = GetSMTPAddressSender(oMail)


                Dim strReceiver As String = ""
                strReceiver = GetSMTPAddressReciever(oMail)


                ' The selection flag is held as the text "True" or "False" and converted when the
                ' row is stored in the Boolean AUSWAHL and EDIT columns.
                Dim Select_o As String = CStr(False)
                ' Preselection is skipped when uccOhnePrufung is checked or the record has no
                ' e-mail. It is a substring test on the resolved SMTP sender and the comma-joined
                ' receiver list, so a match with any one recipient is enough.
                If uccOhnePrufung.ValueChecked = False And strEmail <> "" Then
                    If (strSender.Contains(strEmail)) Or strReceiver.Contains(strEmail) Then
                        Select_o = CStr(True)
                        bbiImport.Tag = bbiImport.Tag + 1
                    End If
                End If
                ' ID holds the 1-based position x in the sorted folder items rather than the row
                ' index, so skipped items leave gaps. The row and the listMail entry are appended
                ' together, so row n and listMail(n) refer to the same message.
                dt.Rows.Add(x, Select_o, oMail.SenderName, oMail.SenderEmailAddress, strSender, oMail.To, strRecipient, strReceiver, oMail.ReceivedTime, oMail.SentOn, oMail.Subject, oMail.Body, oMail.SenderEmailType, strRecipientTyp, Select_o, oMail.EntryID)
                listMail.Add(oMail)

            Next
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)

        End If

        Me.gcEmail.DataSource = dt
        With gvEmail
            For c As Integer = 0 To .Columns.Count - 1
                ' Only the AUSWAHL column can be edited, focused or reached by Tab; every other
                ' column is read-only.
                .Columns(c).OptionsColumn.ReadOnly = (.Columns(c).FieldName = "AUSWAHL") = False
                .Columns(c).OptionsColumn.AllowEdit = .Columns(c).FieldName = "AUSWAHL"
                .Columns(c).OptionsColumn.AllowFocus = .Columns(c).FieldName = "AUSWAHL"
                .Columns(c).OptionsColumn.TabStop = .Columns(c).FieldName = "AUSWAHL"
                'Column Formate
                Select Case .Columns(c).FieldName
                    Case "AUSWAHL"
                        .Columns(c).OptionsColumn.AllowShowHide = False
                        .Columns(c).Caption = colString("1101")
                    Case "SENDER"
                        .Columns(c).Caption = colString("418")
                    Case "SENDER_EMAIL"
                        .Columns(c).Caption = colString("1102")
                    Case "SMTP_SENDER_EMAIL"
                        .Columns(c).Caption = colString("1103")
                    Case "SENDER_EMAIL_TYPE"
                        .Columns(c).Caption = colString("1104")
                    Case "RECEIVER"
                        .Columns(c).Caption = colString("1105")
                    Case "RECEIVER_EMAIL"
                        .Columns(c).Caption = colString("1106")
                    Case "SMTP_RECEIVER_EMAIL"
                        .Columns(c).Caption = colString("1107")
                    Case "RECEIVER_EMAIL_TYPE"
                        .Columns(c).Caption = colString("1108")
                    Case "DATUM_RECIEVED"
                        .Columns(c).Caption = colString("416")
                        .Columns(c).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns(c).DisplayFormat.FormatString = "G"
                    Case "DATUM_SENT"
                        .Columns(c).Caption = colString("1109")
                        .Columns(c).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns(c).DisplayFormat.FormatString = "G"
                    Case "SUBJECT"
                        .Columns(c).Caption = colString("417")
                    Case "EDIT"
                        .Columns(c).Visible = False
                        .Columns(c).OptionsColumn.AllowMove = False
                    Case "ENTRY_ID"
                        .Columns(c).Visible = False
                        .Columns(c).OptionsColumn.AllowMove = False
                    ' Columns not listed here, such as ID and BODY, stay in the data but are
                    ' hidden.
                    Case Else
                        .Columns(c).Visible = False
                End Select
            Next
        End With
        If strError <> "" Then LanviVo.C_MssgBox.ucMssgBox(strError, LanviVo.ucMssgBoxTyp.CancelCancel, "", "")
    End Sub

    ''' <summary>
    ''' For Exchange senders ("EX") the stored address is not an SMTP address. User and remote-user
    ''' entries give the primary SMTP address through their ExchangeUser, other Exchange entries are
    ''' read through the property accessor, and "" comes back when there is no sender or no
    ''' ExchangeUser. Non-Exchange senders return SenderEmailAddress unchanged.
    ''' </summary>
    Private Function GetSMTPAddressSender(ByVal mail As Microsoft.Office.Interop.Outlook.MailItem) As String
        Dim PR_SMTP_ADDRESS As String = "http://schemas.microsoft.com/mapi/proptag/0x39FE001E"
        If mail.SenderEmailType = "EX" Then
            Dim replyRecipient As Microsoft.Office.Interop.Outlook.AddressEntry = mail.Sender
            If replyRecipient IsNot Nothing Then
                If replyRecipient.AddressEntryUserType = Microsoft.Office.Interop.Outlook.OlAddressEntryUserType.olExchangeUserAddressEntry Or
                   replyRecipient.AddressEntryUserType = Microsoft.Office.Interop.Outlook.OlAddressEntryUserType.olExchangeRemoteUserAddressEntry Then
                    Dim replyRecipientXU As Microsoft.Office.Interop.Outlook.ExchangeUser = replyRecipient.GetExchangeUser()
                    If replyRecipientXU IsNot Nothing Then
                        Return replyRecipientXU.PrimarySmtpAddress
                    Else
                        Return ""
                    End If
                Else
                    Return replyRecipient.PropertyAccessor.GetProperty(PR_SMTP_ADDRESS).ToString()
                End If
            Else
                Return ""
            End If
        Else
            Return mail.SenderEmailAddress
        End If
    End Function

    ''' <summary>
    ''' Produces one comma-joined SMTP list in recipient order. For example, an SMTP recipient "a@x"
    ''' and an Exchange user whose primary address is "b@y" give "a@x,b@y". An Exchange user with no
    ''' ExchangeUser adds nothing, not even an empty entry.
    ''' </summary>
    Private Function GetSMTPAddressReciever(ByVal mail As Microsoft.Office.Interop.Outlook.MailItem) As String
        Dim SMTPReciever As String = ""
        Dim PR_SMTP_ADDRESS As String = "http://schemas.microsoft.com/mapi/proptag/0x39FE001E"

        For x = 1 To mail.Recipients.Count
            If mail.Recipients(x).AddressEntry.Type = "EX" Then
                Dim Recipients As Microsoft.Office.Interop.Outlook.AddressEntry = mail.Recipients(x).AddressEntry

                If (Recipients IsNot Nothing) Then

                    If Recipients.AddressEntryUserType = Microsoft.Office.Interop.Outlook.OlAddressEntryUserType.olExchangeUserAddressEntry Or
                       Recipients.AddressEntryUserType = Microsoft.Office.Interop.Outlook.OlAddressEntryUserType.olExchangeRemoteUserAddressEntry Then
                        Dim remoteUser As Microsoft.Office.Interop.Outlook.ExchangeUser = Recipients.GetExchangeUser()
                        If (Not remoteUser Is Nothing) Then
                            SMTPReciever = SMTPReciever & IIf(SMTPReciever = "", "", ",") & remoteUser.PrimarySmtpAddress
                        End If

                    Else
                        SMTPReciever = SMTPReciever & IIf(SMTPReciever = "", "", ",") & Recipients.PropertyAccessor.GetProperty(PR_SMTP_ADDRESS).ToString()

                    End If

                End If
            Else
                SMTPReciever = SMTPReciever & IIf(SMTPReciever = "", "", ",") & mail.Recipients(x).Address
            End If
        Next

        Return SMTPReciever

    End Function


    ''' <summary>
    ''' With bolControl True, the rows already loaded are checked again against the record's current
    ''' e-mail, and both AUSWAHL and EDIT are set to 1 on a match or 0 otherwise. If the record has
    ''' no e-mail, the rows and the counter are left as they are. With False, every row is unticked
    ''' but EDIT is set to 1, and the counter is reset to 0.
    ''' </summary>
    Private Sub CheckAdressEmail(bolControl As Boolean)
        If bolControl = True Then
            'kontrollieren Email Adresse existiert
            Dim dtAdr As DataTable = DorlaVex.C_Data.Table(" SELECT ADR.EMAIL FROM ADR WHERE ADR.ID =0" & CLng(Val(IdAdr)))

            Dim cntSelect As Integer = 0
            If dtAdr.Rows.Count > 0 AndAlso dtAdr.Rows(0).Item("EMAIL").ToString <> "" Then

                For x As Integer = 0 To gvEmail.DataRowCount - 1
                    ' This uses the same substring test on the SMTP sender and receiver columns as
                    ' the preselection in RefreshGrid, so both give the same result.
                    If (gvEmail.GetDataRow(x).Item("SMTP_SENDER_EMAIL").ToString().Contains(dtAdr.Rows(0).Item("EMAIL").ToString()) = True) Or (gvEmail.GetDataRow(x).Item("SMTP_RECEIVER_EMAIL").ToString().Contains(dtAdr.Rows(0).Item("EMAIL").ToString()) = True) Then
                        gvEmail.GetDataRow(x).Item("AUSWAHL") = 1
                        gvEmail.GetDataRow(x).Item("EDIT") = 1
                        cntSelect = cntSelect + 1
                        bbiImport.Tag = cntSelect
                    Else
                        gvEmail.GetDataRow(x).Item("AUSWAHL") = 0
                        gvEmail.GetDataRow(x).Item("EDIT") = 0
                    End If

                Next
                bbiImport.Tag = cntSelect
            End If
        Else
            For x As Integer = 0 To gvEmail.DataRowCount - 1
                gvEmail.GetDataRow(x).Item("AUSWAHL") = 0
                gvEmail.GetDataRow(x).Item("EDIT") = 1
            Next
            bbiImport.Tag = 0
        End If

    End Sub

    ''' <summary>
    ''' The new value is written into the row at once, while the editor is still changing it, so the
    ''' data matches the checkbox. The counter then moves by one in the matching direction, but only
    ''' while the Tag holds a number.
    ''' </summary>
    Private Sub gvEmail_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvEmail.CellValueChanging
        If e.Column.FieldName = "AUSWAHL" Then
            With gvEmail
                .SetRowCellValue(e.RowHandle, .Columns("AUSWAHL"),
                           e.Value)
            End With
            If IsNumeric(bbiImport.Tag) Then
                If e.Value = False Then
                    bbiImport.Tag = bbiImport.Tag - 1
                Else
                    bbiImport.Tag = bbiImport.Tag + 1
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Child folders are added in name order. Each sorted name is found again among the folders to
    ''' get the folder object, and each node's Tag is built as the parent's tag, an underscore and
    ''' the folder name, so pTag "Inbox" with child "Projects" gives "Inbox_Projects".
    ''' </summary>
    Private Sub GetSubFolder(pFolder As Microsoft.Office.Interop.Outlook.MAPIFolder, ByRef pNode As DevExpress.XtraTreeList.Nodes.TreeListNode, pTag As String)

        ' A folder with no subfolders gives an empty array, so neither loop runs and no node is
        ' added.
        Dim strArray(pFolder.Folders.Count - 1) As String
        For x As Integer = 1 To pFolder.Folders.Count
            strArray(x - 1) = pFolder.Folders(x).Name
        Next
        Array.Sort(strArray)

        For x As Integer = 0 To strArray.Length - 1

            For xD As Integer = 1 To pFolder.Folders.Count
                If strArray(x) = pFolder.Folders(xD).Name Then

                    If pFolder.Folders(xD).Folders.Count <> 0 Then
                        Dim n_r As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                        n_r = tlOutlook.AppendNode(New Object() {pFolder.Folders(xD).Name}, pNode)
                        n_r.Tag = pTag & "_" & pFolder.Folders(xD).Name
                        ' alNode and alOutlook always receive one entry each in the same order, so
                        ' a tag's index in alNode gives the index of its folder in alOutlook.
                        alNode.Add(n_r.Tag)
                        alOutlook.Add(pFolder.Folders(xD))
                        ' Recursion happens only when the folder has subfolders, passing the new
                        ' node and its tag as the parent for the next level.
                        GetSubFolder(pFolder.Folders(xD), n_r, CStr(n_r.Tag))
                    Else
                        Dim n_r As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                        n_r = tlOutlook.AppendNode(New Object() {pFolder.Folders(xD).Name}, pNode)
                        n_r.Tag = pTag & "_" & pFolder.Folders(xD).Name
                        alNode.Add(pTag & "_" & pFolder.Folders(xD).Name)
                        alOutlook.Add(pFolder.Folders(xD))
                    End If

                End If

            Next


        Next

    End Sub


End Class
