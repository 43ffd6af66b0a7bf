' Imports the mail items of Outlook folders and files them as journal entries for addresses.
' GetSubFolder1 fills the folder tree and keeps two parallel lists: alNode holds node tags and
' alOutlook holds folders. Selecting a node finds its tag and passes that folder's items to
' RefreshGrid. The import button has two modes, chosen by IdAdr: when it is empty, the focused
' mail is matched to addresses by its sender and receiver e-mails; otherwise every ticked row is
' filed under that one address. Both modes skip mails whose ENTRY_ID is already journaled for the
' address and write new ones through InsertToJournal.
Imports System
Imports System.IO
Imports System.ComponentModel
Imports LanviVo.gl_domain
Imports LanviVo.C_Position
Imports LanviVo.C_Reg
Imports LanviVo.C_Colors
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports CalbeTra.c_enums
Imports CalbeTra.c_format
Imports CalbeTra
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraSplashScreen
Imports Microsoft.Data.SqlClient
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList
Imports System.Collections.Generic
Imports Microsoft.Office.Interop.Outlook
Imports DorlaVex.C_Data
Imports ObraBex.ucElementsModule
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Office.Interop

Partial Public Class F_OutlookImport
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Adds one tree node per direct subfolder of folder under node, tagging each with the parent
    ''' tag plus "_" and the folder name, so parent tag "P" and subfolder "Sub" give "P_Sub".
    ''' </summary>
    Private Sub GetSubFolder1(ByVal folder As Outlook.MAPIFolder, ByRef node As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal strTag As String)
        Dim SubNode As DevExpress.XtraTreeList.Nodes.TreeListNode
        ' Outlook's Folders collection is 1-based, hence 1 To Count.
        For di As Integer = 1 To folder.Folders.Count
            If folder.Folders(di).Folders.Count <> 0 Then
                SubNode = Nothing
                SubNode = tlOutlook.AppendNode(New Object() {folder.Folders(di).Name}, node)
                SubNode.Tag = strTag & "_" & folder.Folders(di).Name
                ' alNode and alOutlook must grow together so that equal indices refer to the same
                ' folder; tlOutlook_FocusedNodeChanged depends on this.
                alNode.Add(SubNode.Tag)
                alOutlook.Add(folder.Folders(di))
                ' Only folders that have children are passed on to GetSubFolder, with the new
                ' node's tag as the prefix.
                GetSubFolder(folder.Folders(di), SubNode, CStr(SubNode.Tag))
            Else
                ' A folder without children becomes a leaf node, still recorded in both lists.
                tlOutlook.AppendNode(New Object() {folder.Folders(di).Name}, node).Tag = strTag & "_" & folder.Folders(di).Name
                alNode.Add(strTag & "_" & folder.Folders(di).Name)
                alOutlook.Add(folder.Folders(di))
            End If
        Next

    End Sub

    Private Sub tlOutlook_FocusedNodeChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles tlOutlook.FocusedNodeChanged
        If e.Node Is Nothing OrElse e.Node.Tag = "" Then Return
        ' The search is linear and stops at the first match, so two sibling folders with the same
        ' name share a tag and always resolve to the first one recorded.
        For iC As Integer = 0 To alNode.Count - 1
            If alNode(iC) = e.Node.Tag Then
                Dim folderItems As Items = alOutlook(iC).items
                RefreshGrid(folderItems)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    Private Sub F_OutlookImport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me, New GridControl() {gcEmail})
        ' An empty day count is stored as 5. The leading "0" makes, for example, ID_User 42 read
        ' as 042, and an empty ID_User still gives the valid number 0.
        ExecuteSQL(" UPDATE USERS SET  EMAILIMPORT_TAGE =" & IIf(ucnTage.Value = "", "5", ucnTage.Value) & " WHERE USERS.ID =0" & ID_User)

    End Sub

    Private Sub gvEmail_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvEmail.DoubleClick
        ' A double-click imports only in the mode without a fixed address; when IdAdr is set it
        ' does nothing.
        If IdAdr = "" Then
            bbiImport.PerformClick()
            Return
        End If
    End Sub

    Private Sub gvEmail_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvEmail.RowStyle
        If e.RowHandle >= 0 Then
            ' Rows are tinted only while the no-check option is off; then rows whose EDIT is False
            ' get the skin's disabled colour.
            If Not uccOhnePrufung.ValueChecked Then
                If gvEmail.GetDataRow(e.RowHandle)("EDIT") = False Then
                    Dim skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
                    e.Appearance.BackColor = skin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    e.Appearance.BackColor2 = Color.Empty
                Else
                    e.Appearance.BackColor = Color.Empty
                    e.Appearance.BackColor2 = Color.Empty
                End If
            End If

        End If
    End Sub

    Private Sub gvEmail_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles gvEmail.ShowingEditor
        If Not uccOhnePrufung.ValueChecked Then
            Dim view As GridView = sender
            ' While checking is on, the AUSWAHL box cannot be edited on rows whose EDIT is False.
            If view.FocusedColumn.FieldName = "AUSWAHL" And view.GetDataRow(view.FocusedRowHandle)("EDIT") = False Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub bbiImport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiImport.ItemClick
        Dim iC As Integer = 0, Dr As DataRow
        If IdAdr = "" Then
            If gvEmail.FocusedRowHandle < 0 Then Return
            Dr = gvEmail.GetDataRow(gvEmail.FocusedRowHandle)
            Dim sSQL As String = ""
            sSQL = " SELECT ADR.ID, ADR.NAME, ADR.KURZBEZEICHNUNG, ADR.EMAIL FROM ADR "
            Dim sEmail As String = ""
            Dim SplitWord As String()
            Dim DtAadr As DataTable
            SplitWord = Split(Dr("SMTP_SENDER_EMAIL").ToString, ",")
            For ic = 0 To SplitWord.Length - 1
                sEmail &= IIf(sEmail = "", "", " , ") & "'" & Replace(SplitWord(ic), "'", "''") & "'"
            Next

            SplitWord = Split(Dr("SMTP_RECEIVER_EMAIL").ToString, ",")
            For ic = 0 To SplitWord.Length - 1
                sEmail &= IIf(sEmail = "", "", " , ") & "'" & Replace(SplitWord(ic), "'", "''") & "'"
            Next
            ' If no addresses were collected, the literal 'a' keeps the IN list syntactically
            ' valid.
            sSQL &= " WHERE ADR.EMAIL IN (" & IIf(sEmail = "", "'a'", sEmail) & ")"
            DtAadr = Table(sSQL)
            If DtAadr.Rows.Count = 0 Then
                Meldung("IN-GL-29", LanviVo.ucMssgBoxTyp.Information, "", "")
                Return
            End If

            Dim sSQLend As String = "", ic2 As Integer, bImport As Boolean
            For ic = 0 To DtAadr.Rows.Count - 1
                ' Counts journal rows that already hold this mail's ENTRY_ID for this address; a
                ' count above zero means it is skipped.
                sSQL = "SELECT COUNT(ID) FROM ADR_JOURNAL   WHERE ADR_JOURNAL.ID_ADR =0" & DtAadr.Rows(ic)("ID").ToString & " AND ENTRY_ID = '" & Replace(Dr("ENTRY_ID").ToString, "'", "''") & "'"
                If Table(sSQL).Rows(0)(0) > 0 Then
                    bImport = False
                Else
                    bImport = True
                End If
                If bImport Then   'Prüfung ob nicht schon irgendwo importiert
                    InsertToJournal(DtAadr.Rows(ic)("ID"), Dr)
                    ' Each matched address adds one UNION ALL row, numbered by its loop index,
                    ' whose INFO text says whether the mail was imported now or earlier.
                    sSQLend &= IIf(sSQLend = "", "", " UNION ALL ") & "SELECT " & ic & " AS ID, " & "'" & Replace(DtAadr.Rows(ic)("NAME").ToString(), "'", "''") & "' AS NAME," & "'" & Replace(DtAadr.Rows(ic)("KURZBEZEICHNUNG").ToString, "'", "''") & "' AS KURZ," & "'" & Replace(DtAadr.Rows(ic)("EMAIL").ToString, "'", "''") & "' AS EMAIL ," & "'E-mail importiert$' AS INFO "
                Else
                    sSQLend &= IIf(sSQLend = "", "", " UNION ALL ") & "SELECT " & ic & " AS ID, " & "'" & Replace(DtAadr.Rows(ic)("NAME").ToString(), "'", "''") & "' AS NAME," & "'" & Replace(DtAadr.Rows(ic)("KURZBEZEICHNUNG").ToString, "'", "''") & "' AS KURZ," & "'" & Replace(DtAadr.Rows(ic)("EMAIL").ToString, "'", "''") & "' AS EMAIL ," & "'E-Mail bereits importiert$' AS INFO "
                End If
            Next
            ' The assembled rows are shown to the user as a result list titled with the mail
            ' subject.
            GridHelp(Me, "E-Mail: " & Dr("SUBJECT").ToString, "", "SELECT ID,NAME AS [Name$],KURZ AS [Kurzbezeichnung$],EMAIL AS [E-Mail$],INFO as [Info$] FROM (" & sSQLend & ") A")
        Else
            Dim iCount As Integer = 0
            SplashScreenManager.ShowForm(Me, GetType(ValvaLia.WaitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption(colString("311"))
            ' Walks all data rows and handles only those with AUSWAHL ticked; bbiImport.Tag
            ' supplies the total shown in the progress text.
            For ic = 0 To gvEmail.DataRowCount - 1
                If gvEmail.GetDataRow(ic)("AUSWAHL") = True Then
                    iCount += 1
                    SplashScreenManager.Default.SetWaitFormDescription("Email importieren... " & iCount & "/" & bbiImport.Tag)
                    ' The journal is re-read for each selected row, so a mail inserted earlier in
                    ' the same loop is detected as a duplicate.
                    Dim DtJournal As DataTable = Table("SELECT ENTRY_ID FROM ADR_JOURNAL WHERE ADR_JOURNAL.ID_ADR =0" & IdAdr)
                    Dim bImp As Boolean = True
                    For c = 0 To DtJournal.Rows.Count - 1
                        If DtJournal.Rows(c)("ENTRY_ID").ToString = gvEmail.GetDataRow(ic)("ENTRY_ID").ToString Then
                            bImp = False
                            Exit For
                        End If
                    Next
                    If bImp Then   'PRüfung ob nicht schon importiert
                        InsertToJournal(IdAdr, gvEmail.GetDataRow(ic))
                    End If

                End If
            Next
            SplashScreenManager.CloseForm(False)
            ' iCount counts ticked rows, including skipped duplicates, so the message appears
            ' whenever anything was ticked.
            If iCount > 0 Then Meldung("IN-GL-23", LanviVo.ucMssgBoxTyp.Information, "", "")
        End If
    End Sub

    Private Sub F_OutlookImport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If IdAdr = "" Then
            ' The tick column is only meaningful when importing into a fixed address.
            gvEmail.Columns("AUSWAHL").Visible = False
        Else
            gvEmail.Columns("AUSWAHL").Visible = True
            gvEmail.Columns("AUSWAHL").VisibleIndex = 0
        End If
    End Sub

    Private Sub uccOhnePrufung_ValueChanged() Handles uccOhnePrufung.ValueChanged
        CheckAdressEmail(Not uccOhnePrufung.ValueChecked)
    End Sub

    Private Sub ucnTage_ValueChanged() Handles ucnTage.ValueChanged
        ' Reloads from oDirectory only once the grid has been bound, so changing the day count
        ' before the first load does nothing here.
        If Not gvEmail.DataSource Is Nothing Then RefreshGrid(oDirectory)
    End Sub
    ''' <summary>
    ''' Creates the journal row through the stored procedure. When the mail is in listMail, it then
    ''' adds the received time, body text, category and a stored .msg copy.
    ''' </summary>
    Private Sub InsertToJournal(ByVal ID As Integer, ByVal dr As DataRow)
        Const cSql = "midetor_ADR_JOURNAL_INS"
        Dim DtAdresse As DataTable, IdJournal As Integer
        Dim oParam(7) As SqlParameter

        oParam(0) = ParBindInt32("ID_ADR", ID)
        oParam(1) = ParBindDate("TIME_FROM", ((DateTime.Now)))
        ' An empty subject or ENTRY_ID is passed as Nothing rather than as an empty string.
        oParam(2) = ParBindNVarCh("BETREFF", 100, If(dr("SUBJECT").ToString = "", Nothing, dr("SUBJECT").ToString))
        oParam(3) = ParBindInt32("ID_USERS", ID_User)
        oParam(4) = ParBindInt32("ID_USERS_ANDERUNG", ID_User)
        oParam(5) = ParBindDate("DATUM", ((DateTime.Now)))
        oParam(6) = ParBindDate("DATUM_ANDERUNG", ((DateTime.Now)))
        oParam(7) = ParBindNVarCh("ENTRY_ID", 256, If(dr("ENTRY_ID").ToString = "", Nothing, dr("ENTRY_ID").ToString))
        DtAdresse = Table(cSql, oParam)
        ' The first cell returned by the procedure is taken as the new journal ID and used by both
        ' updates below.
        IdJournal = DtAdresse.Rows(0)(0)

        If listMail.Count > 0 Then
            Dim oMail As MailItem = Nothing
            For Z As Integer = 0 To listMail.Count - 1
                ' The mail is matched by EntryID; if none matches, the row keeps only the
                ' procedure's values.
                If listMail(Z).EntryID = dr("ENTRY_ID").ToString Then
                    oMail = listMail(Z)
                    Exit For
                End If
            Next
            If Not oMail Is Nothing Then
                ' TIME_FROM becomes the received time, or GETDATE() when that is Nothing, and
                ' NOTIZ keeps at most the first 2000 body characters. The category subquery ranks
                ' KURZ containing "Mail" as 2, STANDART = 1 as 1 and others as 0, then takes the
                ' top row.
                ExecuteSQL("UPDATE ADR_JOURNAL SET TIME_FROM = " & If(oMail.ReceivedTime = Nothing, "GETDATE()", TransDateTime_toSQL(oMail.ReceivedTime.ToString("dd.MM.yyyy HH:mm:ss"))) & ", TIME_TO = GETDATE(), NOTIZ = '" & Replace(Strings.Left(oMail.Body, 2000), "'", "''") & "', ID_USERS_ANDERUNG = " & ID_User & ", ID_T_KAT_JOURNAL= ( SELECT TOP 1 ID FROM T_KAT_JOURNAL ORDER BY CASE WHEN KURZ LIKE '%Mail%' then 2 WHEN ISNULL(STANDART,0) =1 THEN 1 ELSE 0 END  DESC ) ,  DATUM_ANDERUNG  = GETDATE() WHERE ID = 0" & IdJournal)
                '************** Email ablegen***************************
                Dim sDir As String = WindowsTempPath
                ' Without a usable temp folder the method ends here, leaving the journal row
                ' without a file.
                If sDir = "" Or Not Directory.Exists(sDir) Then Exit Sub
                If Strings.Right(sDir, 1) = "\" Then sDir = sDir.Substring(0, sDir.Length - 1)
                ' The file name carries a timestamp to the second; any existing file of that name
                ' is deleted first so SaveAs can write it.
                Dim strFullFileName As String = sDir & "\OutlookMailImp_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".msg" 'Pfad
                If File.Exists(strFullFileName) Then File.Delete(strFullFileName)
                oMail.SaveAs(strFullFileName, OlSaveAsType.olMSG)
                Dim oFile As FileStream = New FileStream(strFullFileName, FileMode.Open, FileAccess.Read)
                ' VB array bounds are upper indices, so Length - 1 gives exactly Length bytes.
                Dim byteDat(oFile.Length - 1) As Byte
                oFile.ReadExactly(byteDat, 0, oFile.Length)
                oFile.Close()
                ' The bytes go in as a parameter, while the temp path is stored as text.
                ExecuteSQL("UPDATE ADR_JOURNAL SET FILE_NAME_MSG='" & Replace(strFullFileName, "'", "''") & "', FILE_MSG = @FILE_MSG WHERE ID = 0" & IdJournal, ParBindVarBinary("FILE_MSG", byteDat))
                ' The temp copy is removed once its bytes are in the database.
                File.Delete(strFullFileName)
            End If
        End If
    End Sub

End Class
