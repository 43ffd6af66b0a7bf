' Handles the ribbon's edit, save, delete and cancel buttons for a form with a header tab, a
' journal tab and a map tab. Edit focuses the header panel's editor or, on the journal tab, the
' entry's from-date or the focused document, which it opens. Save turns the header panel's editors
' into an INSERT or UPDATE keyed by IdGTO, or writes the journal editors into the entry's row.
' Delete and cancel remove journal entries or documents and keep alOpenFile in step. EnableButtons
' brackets edit mode, bbiNeu.Tag "NEW" marks a journal entry being created under ID_Journal, and
' BeforeLeaveRow reads bbiClose.Enabled to lock row changes.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPdfViewer
Imports Microsoft.Data.SqlClient
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports LanviVo.Debug
Imports LanviVo
Imports DorlaVex
Imports ObraBex
Imports CalbeTra
Imports WfpCommGlFrmCore

Partial Public Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Clearing bbiNeu.Tag marks that an existing record is being edited, not a new journal
        ' entry being created.
        EnableButtons(False)
        bbiNeu.Tag = ""
        Select Case xtcGTO.SelectedTabPage.Name
            Case xtpKopf.Name
                ' Only the first control of xsc gets focus, matched by its runtime type name; a
                ' control of any other type gets none.
                If xsc.Controls.Count > 0 Then
                    Select Case xsc.Controls(0).GetType.Name
                        Case "ucHelp"
                            DirectCast(xsc.Controls(0), ucHelp).Focus()
                        Case "ucNumber"
                            DirectCast(xsc.Controls(0), ucNumber).Focus()
                        Case "ucText"
                            DirectCast(xsc.Controls(0), ucText).Focus()
                        Case "ucRTF"
                            DirectCast(xsc.Controls(0), ObraBex.ucRTF).Focus()
                        Case "ucCheckbox"
                            DirectCast(xsc.Controls(0), ucCheckbox).Focus()
                        Case "ucDate"
                            DirectCast(xsc.Controls(0), ucDate).Focus()
                    End Select
                End If
            Case xtpJournal.Name
                ' Views(0) is the journal view, so the entry itself is edited starting at its
                ' from-date; otherwise a document detail view has focus.
                If gcJournal.FocusedView Is gcJournal.Views(0) Then
                    deFrom.Focus()
                Else
                    Dim GridView As GridView = gcJournal.FocusedView
                    If GridView.FocusedRowHandle >= 0 Then
                        Dim ID As Integer
                        ID = GridView.GetRow(GridView.FocusedRowHandle)("ID")
                        ' The document is opened, then the cancel button is clicked at once, so
                        ' documents are never left in edit mode.
                        OpenJournalDokumente(ID)
                        bbiAbbrechen.PerformClick()
                    Else
                        C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.Achtung, "", "")
                    End If
                    GridView = Nothing
                End If
        End Select
    End Sub
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Select Case xtcGTO.SelectedTabPage.Name
            Case xtpKopf.Name
                ' Returns before any SQL is built when a required field in gcMain fails the check.
                If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then Exit Sub
                Dim strSql As String = ""
                Dim alValue As New ArrayList
                ' Each pair holds the column name, which is the control name minus its first three
                ' characters, and a ready SQL literal: NULL when empty, text quoted with single
                ' quotes doubled, numbers with the decimal comma turned into a point, and
                ' checkboxes as 1 or 0.
                For Each ctr As Control In xsc.Controls
                    Select Case ctr.GetType.Name
                        Case "ucHelp"
                            Dim ucHelp As ucHelp = ctr
                            alValue.Add({ucHelp.Name.Substring(3), If(ucHelp.ValueID = "", "NULL", ucHelp.ValueID)})
                        Case "ucNumber"
                            Dim ucSpinEdit As ucNumber = ctr
                            alValue.Add({ucSpinEdit.Name.Substring(3), If(ucSpinEdit.Value = "", "NULL", ucSpinEdit.Value.Replace(",", "."))})
                        Case "ucText"
                            Dim ucText As ucText = ctr
                            alValue.Add({ucText.Name.Substring(3), If(ucText.Value = "", "NULL", "'" & ucText.Value.Replace("'", "''") & "'")})
                        Case "ucRTF"
                            Dim ucRTF As ucRTF = ctr
                            alValue.Add({ucRTF.Name.Substring(3), If(ucRTF.Value = "", "NULL", "'" & ucRTF.Value.Replace("'", "''") & "'")})
                        Case "ucCheckbox"
                            Dim ucCheck As ucCheckbox = ctr
                            alValue.Add({ucCheck.Name.Substring(3), If(ucCheck.ValueChecked = True, 1, 0)})
                        Case "ucDate"
                            Dim ucDate As ucDate = ctr
                            ' The date is first formatted as dd.MM.yyyy, the form
                            ' C_format.TransDate_toSQL receives here.
                            alValue.Add({ucDate.Name.Substring(3), If(ucDate.Value = "", "NULL", C_format.TransDate_toSQL(c_format.to_string(ucDate.Value, "dd.MM.yyyy")))})
                    End Select
                Next
                ' IdGTO 0 means no row exists yet. Columns and values are appended in the same
                ' alValue order, so their positions line up behind the ACL and two user IDs.
                If IdGTO = 0 Then
                    strSql = "INSERT INTO " & TableName & " (ID_ACL,ID_USERS,ID_USERS_ANDERUNG"
                    For i = 0 To alValue.Count - 1
                        strSql += "," & alValue(i)(0)
                    Next
                    strSql += ") VALUES (" & C_SharedData.ID_ACL & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User
                    For i = 0 To alValue.Count - 1
                        strSql += "," & alValue(i)(1)
                    Next
                    strSql += ") "
                    ' SCOPE_IDENTITY in the same batch returns the new ID; storing it in IdGTO
                    ' makes later saves update this row and stops cancel from closing the form.
                    IdGTO = C_Data.Table(strSql & "; SELECT CAST(SCOPE_IDENTITY() AS INT)").Rows(0).Item(0)
                Else
                    ' Every collected column is written along with the changing user, for the row
                    ' IdGTO.
                    strSql = "UPDATE " & TableName & " SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User
                    For i = 0 To alValue.Count - 1
                        strSql += "," & alValue(i)(0) & " = " & alValue(i)(1)
                    Next
                    strSql += " WHERE ID = " & IdGTO
                    C_Data.ExecuteSQL(strSql)
                End If
                EnableButtons(True)
            Case xtpJournal.Name
                If LanviVo.C_Layout.RequiredCheckDX("", gcJournals) = False Then Exit Sub
                Dim intIdJournal As Integer
                ' With "NEW" the entry's row is the one held in ID_Journal; otherwise it is the
                ' focused journal row.
                If bbiNeu.Tag = "NEW" Then
                    intIdJournal = ID_Journal
                Else
                    intIdJournal = gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString
                End If
                Dim strEntryID As String
                ' When oMsg is set, its EntryID is stored quoted in ENTRY_ID; otherwise NULL is
                ' written.
                If oMsg Is Nothing Then
                    strEntryID = "NULL"
                Else
                    strEntryID = "'" & oMsg.EntryID & "'"
                End If
                ' Each time value is GETDATE() when its date is empty, the bare date when its time
                ' is empty, or the date combined with hour and minute and seconds 0, e.g. date
                ' 03.05 and time 14:30 give 14:30:00 on that day.
                C_Data.ExecuteSQL("UPDATE GEO_GTO_JOURNAL SET " _
                   & "ID_T_KAT_JOURNAL = " & IIf(uchKatJournal.ValueID = "", "NULL", uchKatJournal.ValueID) _
                   & "," _
                   & " TIME_FROM = " & If(deFrom.Text = "", "GETDATE()", If(teTimeFrom.Text = "", C_format.TransDate_toSQL(c_format.to_string(deFrom.DateTime, "dd.MM.yyyy")), C_format.TransDateTime_toSQL(c_format.to_string(New DateTime(deFrom.DateTime.Year, deFrom.DateTime.Month, deFrom.DateTime.Day, teTimeFrom.Time.Hour, teTimeFrom.Time.Minute, 0), "dd.MM.yyyy HH:mm:ss")))) _
                   & "," _
                   & " TIME_TO = " & If(deTo.Text = "", "GETDATE()", If(teTimeTo.Text = "", C_format.TransDate_toSQL(c_format.to_string(deTo.DateTime, "dd.MM.yyyy")), C_format.TransDateTime_toSQL(c_format.to_string(New DateTime(deTo.DateTime.Year, deTo.DateTime.Month, deTo.DateTime.Day, teTimeTo.Time.Hour, teTimeTo.Time.Minute, 0), "dd.MM.yyyy HH:mm:ss")))) _
                   & "," _
                   & " BETREFF = '" & Replace(uctBetreff.Value, "'", "''") & "'," _
                   & " NOTIZ = '" & Replace(ucrNotiz.Value, "'", "''") & "'," _
                   & " ID_USERS_ANDERUNG = " & C_SharedData.ID_User & "," _
                   & " ENTRY_ID = " & strEntryID & "," _
                   & " DATUM_ANDERUNG  = GETDATE()" _
                   & " WHERE ID = " & "0" & intIdJournal)
                EnableButtons(True)
                ' Reloads the journal with this entry's ID so it stays focused.
                RefreshJournal(intIdJournal)
        End Select
        ' Reached after either tab's save, but not when a required-field check exited early.
        bolChange = True
    End Sub
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim ID As Integer
        ' Journal view focused means the whole entry is deleted; otherwise one document from the
        ' detail view.
        If gcJournal.FocusedView Is gcJournal.Views(0) Then
            ID = gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString
            Dim objScheduler = c_mdi.MDIFormGet("F_SCHEDULER", 0)
            If objScheduler IsNot Nothing Then
                ' The scheduler form is asked to drop its GTO_JOURNAL appointment only when that
                ' form is open.
                DirectCast(objScheduler, F_Scheduler).DeleteJournalAppointment("GTO_JOURNAL", ID_Journal)
            End If
            ' GEO_GTO_JOURNAL asks for confirmation and returns True only after both deletes
            ' succeed.
            If GEO_GTO_JOURNAL(ID) = True Then
                ' Open copies of the entry's documents are dropped, so closing writes none back.
                For Each drDok As DataRow In gvJournal.GetFocusedDataRow.GetChildRows(gvJournal.GetFocusedDataRow.Table.ChildRelations(0))
                    ' Runs backwards because entries are removed inside the loop; index 2 is the
                    ' document ID and index 3 the source name, as OpenJournalDokumente stores
                    ' them.
                    For i As Integer = alOpenFile.Count - 1 To 0 Step -1
                        If alOpenFile(i)(2) = drDok("ID") AndAlso alOpenFile(i)(3) = "GEO_GTO_JOURNAL_DOCUMENT" Then alOpenFile.Remove(alOpenFile(i))
                    Next
                Next
                gvJournal.GetFocusedDataRow.Delete()
                ' DoEvents lets the grid move focus off the deleted row before the new focused row
                ' is read.
                Application.DoEvents()
                Dim row As DataRow = gvJournal.GetDataRow(gvJournal.FocusedRowHandle)
                ' A negative handle means no row is left, and RefreshJournal then gets 0.
                If gvJournal.FocusedRowHandle < 0 Then ID = 0 Else ID = row("ID").ToString
                row = Nothing
                RefreshJournal(ID)
                EnableButtons(True)
            End If
        Else
            Dim GridView As GridView = gcJournal.FocusedView
            If GridView.FocusedRowHandle >= 0 Then
                ID = GridView.GetDataRow(GridView.FocusedRowHandle)("ID").ToString
                If GEO_GTO_JOURNAL_DOK(ID) = True Then
                    For i As Integer = alOpenFile.Count - 1 To 0 Step -1
                        If alOpenFile(i)(2) = ID AndAlso alOpenFile(i)(3) = "GEO_GTO_JOURNAL_DOCUMENT" Then alOpenFile.Remove(alOpenFile(i))
                    Next
                    ' After the document is deleted, ID becomes the focused entry's ID so the
                    ' refresh keeps that entry focused.
                    Dim row As DataRow = gvJournal.GetDataRow(gvJournal.FocusedRowHandle)
                    If gvJournal.FocusedRowHandle < 0 Then ID = 0 Else ID = row("ID").ToString
                    row = Nothing
                End If
                RefreshJournal(ID)
                EnableButtons(True)
            End If
            GridView = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Returns False when the user declines or either delete fails. Documents are deleted by entry
    ''' ID before the stored procedure runs, so a failure there leaves the entry in place.
    ''' </summary>
    Private Function GEO_GTO_JOURNAL(ID As Integer) As Boolean
        GEO_GTO_JOURNAL = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes Then
            Try
                C_Data.ExecuteSQL(" DELETE FROM GEO_GTO_JOURNAL_DOKUMENTE" _
                               & " WHERE GEO_GTO_JOURNAL_DOKUMENTE.ID_GEO_GTO_JOURNAL IN (" & ID & ")")
                C_Data.ExecuteSQL("wfp_GEO_GTO_JOURNAL_DEL", New SqlParameter() {C_Data.ParBindInt32("ID", ID)})
                Return True
            Catch ex As Exception
                ' The exception text is appended inside braces to the message key, with a line
                ' break in front.
                C_MssgBox.Meldung("FE-GL-34{" & ControlChars.CrLf & ex.Message & "}", ucMssgBoxTyp.Achtung, "", "")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Same flow as GEO_GTO_JOURNAL, but deletes just the one document by its own ID.
    ''' </summary>
    Private Function GEO_GTO_JOURNAL_DOK(pId As Integer) As Boolean
        GEO_GTO_JOURNAL_DOK = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes Then
            Try
                C_Data.ExecuteSQL("wfp_GEO_GTO_JOURNAL_DOKUMENTE_DEL", New SqlParameter() {C_Data.ParBindInt32("ID", pId)})
                Return True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & ControlChars.CrLf & ex.Message & "}", ucMssgBoxTyp.Achtung, "", "")
            End Try
        End If
    End Function
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Nothing has been saved yet, so cancelling closes the form instead of reloading.
        If IdGTO = 0 Then
            EnableButtons(True)
            Close()
        Else
            Select Case xtcGTO.SelectedTabPage.Name
                Case xtpKopf.Name
                    ' Reloading the header discards unsaved edits.
                    RefreshData()
                Case xtpJournal.Name
                    ' A cancelled new entry already has a row, so its appointments and the row
                    ' itself are deleted; the leading 0 keeps the SQL valid if ID_Journal is
                    ' empty.
                    If bbiNeu.Tag = "NEW" Then
                        Dim objScheduler = c_mdi.MDIFormGet("F_SCHEDULER", 0)
                        If objScheduler IsNot Nothing Then
                            DirectCast(objScheduler, F_Scheduler).DeleteJournalAppointment("GTO_JOURNAL", ID_Journal)
                        End If
                        C_Data.ExecuteSQL("DELETE FROM SCH_APPOINTMENTS WHERE SCH_APPOINTMENTS.ID_GEO_GTO_JOURNAL = 0" & ID_Journal)
                        C_Data.ExecuteSQL("wfp_GEO_GTO_JOURNAL_DEL", New SqlParameter() {C_Data.ParBindInt32("ID", ID_Journal)})
                    End If
                    ' Calling the handler directly reloads the journal editors from the focused
                    ' row.
                    gvJournal_FocusedRowChanged(Nothing, Nothing)
                Case xtpKarte.Name
                    RefreshGMap()
            End Select
            EnableButtons(True)
        End If
    End Sub
    Private Sub gvGeoTypObject_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvDoc.BeforeLeaveRow, gvJournal.BeforeLeaveRow
        ' Leaving a row is allowed only while bbiClose is enabled.
        e.Allow = bbiClose.Enabled
    End Sub
End Class
