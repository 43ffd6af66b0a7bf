' Lets the user edit the goods positions in gcRechWaren for a header record whose kind is chosen
' by strTable, and writes each edited quantity or price cell straight to the matching goods table
' when its editor closes. Clicking a column header can re-sort the grid after a confirmation, and
' the new visible order is then written back as ORDNUNG. The edit toggle stores the grid positions
' of the visible MENGE and PREIS_EINH columns in VisCol_Menge and VisCol_Preis, and the Enter-key
' handler relies on them, so the toggle has to run first. The cost carrier and activity lookups
' come from the selected order header, and fall back to the catalogue entry in sbWarenkatalog.Tag.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports Microsoft.Data.SqlClient
Imports LanviVo.ucMssgBoxTyp
Imports ObraBex
Imports DorlaVex.C_Data
Imports LanviVo.C_Comm
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports WfpNGgen.C_Data
Imports WfpNGgen.C_Selection
Imports JaldeRio.C_CommNG
Imports JaldeRio.C_CommNGFile
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPdfViewer.Menu
Imports CalneRio.C_FiB
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

''' <summary>Programm zur Bearbeitung einzelner Waren des Auftrags analog rechnungsbezogene Position (Vertrag, RechKopf und Auftrag)</summary>
''' <remarks>Name: F_Rech_Waren
''' Stand: 25.06.2020
''' Id: 0x0015
''' </remarks>
Partial Public Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

Private Sub loaddx(pIdModel As Integer)
loaddx(pIdModel, True)
End Sub
''' <summary>
''' Resets the main GridView of the given grid by removing grouping, filters, sorting, selection,
''' errors and all summaries. Each column is then best-fitted and shown only when ColumnGridCaption
''' returns True, and hidden columns are also locked against moving.
''' </summary>
Private Sub loaddxNull(ByRef pGCbyRef As GridControl)
Dim gvgc As GridView = pGCbyRef.MainView
With gvgc
  .ClearGrouping
  .ClearColumnsFilter
  .ClearSorting
  .ClearSelection
  .ClearColumnErrors
  .ClearDocument
  .GroupSummary.Clear
  For nC As Integer = 0 To .Columns.Count - 1 Step +1
    .Columns(nC).Summary.Clear
    .Columns(nC).BestFit
    If ColumnGridCaption(.Columns(nC)) Then
      .Columns(nC).Visible = True
    Else
      .Columns(nC).Visible = False
      .Columns(nC).OptionsColumn.AllowMove = False
    End If
  Next
  ' Auto width is turned off so that the BestFit widths set in the loop are kept.
  .OptionsView.ColumnAutoWidth = False
End With  'gvgc
gvgc = Nothing
End Sub

Private Sub BbiModelle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick
'Menü 'Modelle'
Dim intIdModelOld As Integer = IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0)
Dim intIdModelNew As Integer = intIdModelOld
' The grid's current layout is serialized into a memory stream and handed to the models dialog.
Dim stmModelle As IO.Stream = New IO.MemoryStream
gcRechWaren.MainView.SaveLayoutToStream(stmModelle)
'Liste der Modelle anzeigen
Dim strModul As String = "F_Waren_" & strTable & "_GC"
Dim F_ModelsDX As New CalneRio.F_ModelsDX
F_ModelsDX.Run(strModul, "", intIdModelNew, stmModelle)
F_ModelsDX.Dispose
InitModelle_Spalten(intIdModelOld, intIdModelNew)
End Sub

Private Sub bbiForderung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiForderung.ItemClick
'Forderung
Dim bolSuccess As Boolean
Dim F_Rech_Waren_Forderung As New F_Rech_Waren_Forderung
' The dialog's result for IdKopf is handed to C_Rech.ForderToWaren. The grid is refreshed and the
' data marked as changed only when that call reports success.
bolSuccess = C_Rech.ForderToWaren(F_Rech_Waren_Forderung.Run(IdKopf), IdKopf)
If bolSuccess Then
  RefreshGrid(0)
  bolRun = True
  EnableButtons(True)
End If
End Sub

Private Sub uchKostenTraeger_ValueDataSource() Handles uchKostenTraeger.ValueDataSource
'SQL
Dim strSQL As String
' With no order header selected, the list holds every admissible cost carrier (UNZULASSIG = 0)
' that either has no ACL or matches the ACL clause. That clause is the ACL text from its sixth
' character on.
If uchAuftrag_Kopf.ValueID = "" Then
  Dim strAclKlrKT As String = Mid(ACL("T_KLR_KOSTENTRAEGER", IdACL), 6)
  strSQL = "SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG FROM T_KLR_KOSTENTRAEGER WHERE T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 AND (T_KLR_KOSTENTRAEGER.ID_ACL IS NULL" & IIf(strAclKlrKT = "", "", " OR " & strAclKlrKT) & ")" & " ORDER BY T_KLR_KOSTENTRAEGER.LDNR"
Else
  strSQL = "Select T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG As KURZ FROM T_KLR_KOSTENTRAEGER INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID" & _
   " WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = " & uchAuftrag_Kopf.ValueID & " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER"
  If sbWarenkatalog.Tag <> "" Then
    ' When a catalogue entry is set and the selected order has no cost carriers assigned, the list
    ' falls back to the single carrier of that catalogue entry.
    If Table("SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG AS KURZ FROM T_KLR_KOSTENTRAEGER INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER ON AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = " & uchAuftrag_Kopf.ValueID & " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER").Rows.Count = 0 Then
      strSQL = "SELECT WARENKATALOG.ID_T_KLR_KOSTENTRAEGER, T_KLR_KOSTENTRAEGER.NUMMER, T_KLR_KOSTENTRAEGER.LANG AS KURZ FROM WARENKATALOG LEFT JOIN T_KLR_KOSTENTRAEGER ON " & _
               " T_KLR_KOSTENTRAEGER.ID = WARENKATALOG.ID_T_KLR_KOSTENTRAEGER WHERE WARENKATALOG.ID = " & sbWarenkatalog.Tag
    End If
  End If
End If
'Combo
uchSQL(uchKostenTraeger, strSQL)
End Sub

Private Sub gvRechWaren_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gvRechWaren.MouseDown
End Sub

Private Sub gvRechWaren_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gvRechWaren.MouseUp
Dim griView As GridView = sender
Dim grdHitInfo As GridHitInfo = griView.CalcHitInfo(e.Location)
' DXSelCol is cleared on every mouse-up and set again only by a right click on a column header.
DXSelCol = Nothing
If gvRechWaren.RowCount > 0 Then
  If grdHitInfo.HitTest = GridHitTest.Column Then
    If e.Button = MouseButtons.Left Then
      If Not gvRechWaren.IsSizingState Then
        ' A click on the ORDNUNG header skips the question, because AndAlso short-circuits, and is
        ' never sorted. Other headers cycle Ascending, Descending, None after the user confirms.
        If grdHitInfo.Column.FieldName <> "ORDNUNG" AndAlso Meldung("SI-HV-03", yesNo4, "", "") = MsgBoxResult.Yes Then
          'Sortieren
          Select Case grdHitInfo.Column.SortOrder
            Case DevExpress.Data.ColumnSortOrder.Ascending
              grdHitInfo.Column.SortOrder = DevExpress.Data.ColumnSortOrder.Descending
            Case DevExpress.Data.ColumnSortOrder.Descending
              grdHitInfo.Column.SortOrder = DevExpress.Data.ColumnSortOrder.None
            Case DevExpress.Data.ColumnSortOrder.None
              grdHitInfo.Column.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
          End Select
          ' Lets the grid apply the new sort before rows are read by handle, so the renumbering
          ' follows the new visible order.
          Application.DoEvents
          'Ordnung überarbeiten
          For nR As Integer = 0 To gvRechWaren.RowCount - 1 Step +1
            ExecuteSQL("UPDATE RECH_WAREN SET ORDNUNG = " & nR + 1 & " WHERE ID = " & gvRechWaren.GetRowCellValue(nR, "ID"))
            gvRechWaren.SetRowCellValue(nR, "ORDNUNG", nR + 1)
            bolRun = True
          Next
        Else
          'nicht sortieren
          DXMouseEventArgs.GetMouseArgs(e).Handled = True
          gvRechWaren.LayoutChanged
        End If
      End If
    End If
    If e.Button = MouseButtons.Right Then
      DXSelCol = grdHitInfo.Column
    End If
  End If
End If
End Sub

Private Sub btsiEdit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btsiEdit.ItemClick
If btsiEdit.Checked Then
  ' Minus one means the column is not editable. MENGE counts only when ucnMenge is not locked.
  VisCol_Menge = -1
  VisCol_Preis = -1
  For nC As Integer = 0 To gvRechWaren.VisibleColumns.Count - 1 Step +1
    Select Case gvRechWaren.VisibleColumns(nC).FieldName
      Case "MENGE"
        If Not ucnMenge.ValueLock Then
          VisCol_Menge = nC
        End If
      Case "PREIS_EINH"
        VisCol_Preis = nC
    End Select
  Next
  ' If neither column is usable, edit mode is switched off again and an error message names both
  ' columns.
  If VisCol_Menge = -1 AndAlso VisCol_Preis = -1 Then
    btsiEdit.Checked = False
    LanviVo.C_MssgBox.ucMssgBox(ColString("685") & " und " & ucnMenge.ValueCaption & " sind unsichtbar.", error16, "", "")
  Else
    ' Focus goes to whichever of the two columns sits further left. For example, with MENGE at
    ' visible index 3 and PREIS_EINH at 5, editing starts in MENGE on the first row.
    If VisCol_Menge = -1 Then
      gvRechWaren.FocusedColumn = gvRechWaren.VisibleColumns(VisCol_Preis)
    Else
      If VisCol_Preis = -1 Then
        gvRechWaren.FocusedColumn = gvRechWaren.VisibleColumns(VisCol_Menge)
      Else
        If VisCol_Menge < VisCol_Preis Then
          gvRechWaren.FocusedColumn = gvRechWaren.VisibleColumns(VisCol_Menge)
        Else
          If VisCol_Menge > VisCol_Preis Then
            gvRechWaren.FocusedColumn = gvRechWaren.VisibleColumns(VisCol_Preis)
          End If
        End If
      End If
    End If
    EnableButtons(True)
    gvRechWaren.MoveFirst
    gvRechWaren.Focus
    gvRechWaren.ShowEditor
  End If
Else
  ' Leaving edit mode first commits the open editor and the current row, then reloads the grid and
  ' marks the form as changed.
  gvRechWaren.CloseEditor
  gvRechWaren.UpdateCurrentRow
  EnableButtons(True)
  RefreshGrid(0)
  bolChange = True
End If
End Sub

Private Sub gvRechWaren_HiddenEditor(sender As Object, e As EventArgs) Handles gvRechWaren.HiddenEditor
Dim gr1 As GridView = Me.gvRechWaren
Dim strValueNew As String = gr1.GetFocusedValue().ToString
Dim intId As Integer = gr1.GetFocusedRowCellValue("ID").ToString
Dim strTabelle As String = ""
' Any strTable other than these four leaves the target table name empty.
Select Case (strTable)
  Case "RECH_KOPF"
    strTabelle = "RECH_WAREN"
  Case "ANGEBOT_KOPF"
    strTabelle = "ANGEBOT_WAREN"
  Case "VERTRAG_KOPF"
    strTabelle = "VERTRAG_WAREN"
  Case "AUFTRAG_KOPF_WAREN"
    strTabelle = "AUFTRAG_WAREN"
End Select
' The focused column's FieldName is used as the database column name, so grid field names must
' match that table's columns.
ExecuteSQL("UPDATE " & strTabelle & " SET " & gr1.FocusedColumn.FieldName & " = " & SqlNumber(gr1.GetFocusedValue()) & " WHERE ID = " & intId)
If strTable = "RECH_KOPF" Then
  ' For invoices, delivery-note goods are first unlinked from this position, and then the row
  ' IdLogistikWaren is linked to it. The leading "0" turns an empty IdLogistikWaren into ID=0 and
  ' leaves 15 as 015.
  ExecuteSQL("UPDATE LIEFERSCHEIN_WAREN SET ID_RECH_WAREN = NULL WHERE ID_RECH_WAREN = " & intId)
  ExecuteSQL("UPDATE LIEFERSCHEIN_WAREN SET ID_RECH_WAREN =" & If(intId = 0, "NULL", intId) & "WHERE ID=0" & IdLogistikWaren)
  ' The stored procedure runs after every invoice position update and gets the position, the user
  ' and the ACL id.
  ExecuteSQL("cust_wfp_RECH_WAREN_AFTER_UPDATE", ParBindInt32("pID_RECH_WAREN", intId), ParBindInt32("pID_USERS", ID_User), ParBindInt32("pID_ACL", ID_ACL))
End If
bolRun = True
End Sub

''' <summary>
''' Parses with the current culture and writes with the invariant culture, so under a German culture
''' "1,5" becomes the SQL literal 1.5. Nothing and DBNull become NULL.
''' </summary>
Private Shared Function SqlNumber(pValue As Object) As String
If pValue Is Nothing OrElse IsDBNull(pValue) Then Return "NULL"
Return Convert.ToDecimal(pValue, Globalization.CultureInfo.CurrentCulture).ToString(Globalization.CultureInfo.InvariantCulture)
End Function

Private Sub valid_All(sender As Object, e As System.ComponentModel.CancelEventArgs)
' Validation is cancelled only when the editor's EditValue is Nothing. The property is read
' late-bound from sender.
Dim bolOK As Boolean = sender.editvalue IsNot Nothing
e.Cancel = Not bolOK
End Sub

Private Sub riPreisEinh_QueryProcessKey(sender As Object, e As DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs)
' With both columns visible, Enter moves from the left one of the pair to the right one in the
' same row, then on to the left one in the next row. The last row wraps to the first. For example,
' with MENGE at 2 and PREIS_EINH at 4, Enter in MENGE goes to PREIS_EINH, and Enter in PREIS_EINH
' goes to the next row's MENGE. With only one column visible, Enter moves down within that column.
If e.KeyData = Keys.Enter Then
  If VisCol_Menge = -1 Then
    If gvRechWaren.IsLastRow Then
      gvRechWaren.MoveFirst
    Else
      gvRechWaren.MoveNext
    End If
    gvRechWaren.FocusedColumn = gvRechWaren.VisibleColumns(VisCol_Preis)
  Else
    If VisCol_Preis = -1 Then
      If gvRechWaren.IsLastRow Then
        gvRechWaren.MoveFirst
      Else
        gvRechWaren.MoveNext
      End If
      gvRechWaren.FocusedColumn = gvRechWaren.VisibleColumns(VisCol_Menge)
    Else
      If VisCol_Menge < VisCol_Preis Then
        If gvRechWaren.FocusedColumn.FieldName = "MENGE" Then
          gvRechWaren.FocusedColumn = gvRechWaren.VisibleColumns(VisCol_Preis)
        Else
          If gvRechWaren.FocusedColumn.FieldName = "PREIS_EINH" Then
            If gvRechWaren.IsLastRow Then
              gvRechWaren.MoveFirst
            Else
              gvRechWaren.MoveNext
            End If
            gvRechWaren.FocusedColumn = gvRechWaren.VisibleColumns(VisCol_Menge)
          End If
        End If
      Else
        If VisCol_Preis < VisCol_Menge Then
          If gvRechWaren.FocusedColumn.FieldName = "PREIS_EINH" Then
            gvRechWaren.FocusedColumn = gvRechWaren.VisibleColumns(VisCol_Menge)
          Else
            If gvRechWaren.FocusedColumn.FieldName = "MENGE" Then
              If gvRechWaren.IsLastRow Then
                gvRechWaren.MoveFirst
              Else
                gvRechWaren.MoveNext
              End If
              gvRechWaren.FocusedColumn = gvRechWaren.VisibleColumns(VisCol_Preis)
            End If
          End If
        End If
      End If
    End If
  End If
End If
End Sub

'Tätigkeiten der Abteilung und die bereits zugeordneten Tätigkeiten
Private Sub uchTaetigKeit_ValueDataSource() Handles uchTaetigKeit.ValueDataSource
' Only activities assigned to the selected order whose organisation ACL is empty or equal to IdACL
' are listed. Prefixing "0" turns an empty order id into 0, which matches nothing, while "17"
' becomes 017.
Dim strSQL As String = "Select T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG As KURZ From T_KLR_TAETIGKEIT INNER JOIN AUFTRAG_T_KLR_TAETIGKEIT On AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = T_KLR_TAETIGKEIT.ID" & _
                       " WHERE AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " AND ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & IdACL & ") = " & IdACL & " ORDER BY T_KLR_TAETIGKEIT.NUMMER"
' If the order yields no activities, the list falls back to the activity of the catalogue entry.
' An empty tag becomes ID 0 here as well.
If Table(strSQL).Rows.Count = 0 Then
  strSQL = "Select ID, NUMMER,LANG As KURZ From T_KLR_TAETIGKEIT WHERE ID IN (SELECT ID_T_KLR_TAETIGKEIT FROM WARENKATALOG WHERE ID = 0" & sbWarenkatalog.Tag & ")"
End If
uchSQL(uchTaetigKeit, strSQL)
End Sub

Private Sub RefreshData(pValue As Integer)
' The argument is ignored, and the call does the same as the parameterless overload.
RefreshData()
End Sub

Private Sub RefreshData()
RefreshGrid(0)
EnableButtons(True)
End Sub

''' <summary>
''' Builds the key "row ID|IdKopf". For example, focused ID 42 with IdKopf 7 gives "42|7". A
''' negative focused handle, meaning no data row is focused, gives "0|7".
''' </summary>
Private Function GetRowKey() As String
Dim strKey As String = "0"
If gvRechWaren.FocusedRowHandle >= 0 Then
  strKey = gvRechWaren.GetDataRow(gvRechWaren.FocusedRowHandle)("ID").ToString
End If
Return strKey & "|" & IdKopf
End Function

End Class
