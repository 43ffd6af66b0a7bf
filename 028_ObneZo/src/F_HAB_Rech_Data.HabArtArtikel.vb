' Gives each category entry in lHabArt a caption with its summed piece count and volume from HAB,
' and keeps the HAB, Los and Polter grids focused on related rows when rows or tab pages change.
' Article rows live in the per-head temp tables #HAB_WAREN and #HWRD, both suffixed with
' IdHabKopf, and these procedures write edits to them directly. SqlZahl turns numbers into text
' for that SQL. IdHabKopf selects both the temp tables and the HAB rows. lHabArt and CaptionHabArt
' are read in parallel by index.
Imports DevExpress.Utils.Editors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports WfpCommonControlLib
Imports WfpCommonControlLibDx
Imports WfpCommUiDxCore
Imports ObraBex
Imports WfpControlLibDxCore
Imports DorlaVex
Imports WfpDxCommUiCore
Imports WfpLocCore
Imports WfpPosCore

Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Prozeduren und Funktionen"

    ''' <summary>
    ''' Builds one SELECT with two conditional sums per entry in lHabArt, named by position i+1. For
    ''' two items tagged 5 and 7 it yields STK_HABART1 and KUB_HABART1 for tag 5, then STK_HABART2
    ''' and KUB_HABART2 for tag 7. With an empty list it returns before querying.
    ''' </summary>
    Private Sub RefresfHabArt()
        If lHabArt.Count = 0 Then Exit Sub
        Dim strFrom As String
        Dim i As Integer

        strFrom = ""
        For i = 0 To lHabArt.Count - 1
            strFrom = strFrom & IIf(i = 0, "", ",") & "SUM(CASE WHEN HAB.ID_T_HABART = " & CType(lHabArt.Item(i), BarItem).Tag & " THEN HAB.STK     ELSE NULL END) AS STK_HABART" & (i + 1) _
                    & "," & "SUM(CASE WHEN HAB.ID_T_HABART = " & CType(lHabArt.Item(i), BarItem).Tag & " THEN HAB.KUBATUR ELSE NULL END) AS KUB_HABART" & (i + 1)
        Next
        ' An aggregate without GROUP BY returns exactly one row even when no HAB row matches, so
        ' dt.Rows(0) exists below. Sums over no matching rows come back as NULL.
        strFrom = "SELECT " & strFrom & " FROM HAB WHERE HAB.ID_HAB_KOPF = " & IdHabKopf

        Dim dt As DataTable
        dt = C_Data.Table(strFrom)

        ' Each caption becomes the base text from CaptionHabArt at the same index, a line break,
        ' the piece count with text 1041, a slash, and the volume formatted as 0.000 with text
        ' 1042. NULL sums are shown as 0.
        For i = 0 To lHabArt.Count - 1
            CType(lHabArt.Item(i), BarItem).Caption = CaptionHabArt.Item(i) & vbCrLf _
                                                    & IIf(dt.Rows(0).Item("STK_HABART" & (i + 1)).ToString = "", 0, dt.Rows(0).Item("STK_HABART" & (i + 1)).ToString) _
                                                    & ColString("1041") & "/" _
                                                    & c_format.to_string(IIf(dt.Rows(0).Item("KUB_HABART" & (i + 1)).ToString = "", 0, dt.Rows(0).Item("KUB_HABART" & (i + 1))), "0.000") _
                                                    & ColString("1042")
        Next
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Keeps the check items mutually exclusive. Checking one unchecks every item with a different
    ''' Tag, while unchecking leaves all unchecked. The head, the HAB grid and the dependent views
    ''' are then reloaded.
    ''' </summary>
    Private Sub bciHabArt_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim bci As BarCheckItem

        bci = CType(e.Item, DevExpress.XtraBars.BarCheckItem)
        If bci.Checked = True Then
            For i As Integer = 0 To lHabArt.Count - 1
                If CType(bci, BarItem).Tag <> CType(lHabArt.Item(i), BarItem).Tag Then lHabArt.Item(i).Checked = False
            Next
        End If
        bci = Nothing

        RefreshKopf()
        RefreshHab(0)
        gvHabdaten_FocusedRowChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' When rows are added or removed and the form is not locked (bbiClose enabled), the
    ''' focused-row handler reruns so dependent views follow the focused row. It only reruns if a
    ''' data row is focused. The Los and Polter handlers below do the same.
    ''' </summary>
    Private Sub gvHabdaten_RowCountChanged(sender As Object, e As EventArgs) Handles gvHabdaten.RowCountChanged
        If bbiClose.Enabled = True AndAlso Not IsNothing(gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)) Then gvHabdaten_FocusedRowChanged(gvHabdaten, Nothing)
    End Sub

    Private Sub gvLosdaten_RowCountChanged(sender As Object, e As EventArgs) Handles gvLosdaten.RowCountChanged
        If bbiClose.Enabled = True AndAlso Not IsNothing(gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)) Then gvLosdaten_FocusedRowChanged(gvLosdaten, Nothing)
    End Sub

    Private Sub gvPolterdaten_RowCountChanged(sender As Object, e As EventArgs) Handles gvPolterdaten.RowCountChanged
        If bbiClose.Enabled = True AndAlso Not IsNothing(gvPolterdaten.GetDataRow(gvPolterdaten.FocusedRowHandle)) Then gvPolterdaten_FocusedRowChanged(gvPolterdaten, Nothing)
    End Sub

    'Unfreiwilliger handler wegen Eingabegrid.gvDef_Liste.CustomRowFilter
    Private Sub gvVerm_CustomRowFilter(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs) Handles gvDef_Liste.CustomRowFilter, gvDef_Polter.CustomRowFilter, gvDef_Los.CustomRowFilter, gvDef_Stamm.CustomRowFilter
        Dim dv As DataView

        ' e.ListSourceRow indexes the DataView behind the view. Rows whose IS_VISIBLE is not 1 are
        ' hidden, and Handled stops the grid's own filter from showing them again. Rows with
        ' IS_VISIBLE = 1 fall through to normal filtering.
        dv = TryCast(TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).DataSource, DataView)
        If Convert.ToInt32(dv.Item(e.ListSourceRow).Item("IS_VISIBLE")) <> 1 Then
            e.Visible = False
            e.Handled = True
        End If
    End Sub

    Private Sub xtcMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcMain.SelectedPageChanged
        Dim iIdHab As Integer = 0, iIdLos As Integer = 0, iIdPolter As Integer = 0
        Dim dtHab As DataTable

        ' Reads the ID of the focused HAB row. It stays 0 when no row is focused or the ID is
        ' empty, which skips the lookup below.
        If gvHabdaten.FocusedRowHandle >= 0 AndAlso gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString <> "" Then iIdHab = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString
        If iIdHab > 0 Then
            ' The literal 0 prefixed to the ID keeps the number intact: 15 becomes 015, which
            ' still matches ID 15.
            dtHab = C_Data.Table("SELECT ID_LOS_KOPF,ID_POLTER FROM HAB WHERE ID = 0" & iIdHab)
            If dtHab.Rows.Count > 0 Then
                ' The "0" prefix turns an empty string from a NULL column into "0", so the
                ' implicit conversion to Integer gives 0 instead of failing. "42" becomes "042",
                ' which is 42.
                iIdLos = "0" & dtHab.Rows(0).Item("ID_LOS_KOPF").ToString
                iIdPolter = "0" & dtHab.Rows(0).Item("ID_POLTER").ToString
            End If
            dtHab = Nothing

            ' The Liste and Stamm pages need no sync. On the Polter page, RefreshPolter runs even
            ' when the ID is 0.
            Select Case e.Page.Name
                Case xtpListe.Name, xtpStamm.Name
                Case xtpLos.Name : If iIdLos <> 0 Then SetGridRowFocus(iIdLos, gvLosdaten)
                Case xtpPolter.Name
                    If iIdPolter <> 0 Then SetGridRowFocus(iIdPolter, gvPolterdaten)
                    RefreshPolter(iIdPolter)
            End Select
        End If
        ' Runs on every page change, whether or not a HAB row was focused.
        EnableButtons(Not bbiSpeichern.Enabled)
    End Sub

    Private Sub bbiAddArtikel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddArtikel.ItemClick
        Dim ID As Integer

        ' Inserts an empty article row into this head's temp table, and IDENT_CURRENT in the same
        ' batch returns the identity just generated. The new grid row gets that ID so later
        ' updates and deletes reach the temp row.
        ID = C_Data.Table("INSERT INTO #HAB_WAREN" & IdHabKopf & " (ID_ORIG) VALUES (NULL)  SELECT IDENT_CURRENT('#HAB_WAREN" & IdHabKopf & "')").Rows(0).Item(0)
        gvArtikel.AddNewRow()
        gvArtikel.SetFocusedRowCellValue("ID", ID)
    End Sub

    Private Sub bbiDelArtikel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelArtikel.ItemClick
        If gvArtikel.FocusedRowHandle < 0 Then Exit Sub
        ' Detail rows tied to the article through ID_HAB_WAREN are deleted first, so none remain
        ' pointing at a removed article. Then the article row goes, and finally the grid row.
        C_Data.ExecuteSQL("DELETE FROM #HWRD" & IdHabKopf & " WHERE ID_HAB_WAREN = " & gvArtikel.GetFocusedRowCellValue("ID"))
        C_Data.ExecuteSQL("DELETE FROM #HAB_WAREN" & IdHabKopf & " WHERE ID = " & gvArtikel.GetFocusedRowCellValue("ID"))
        gvArtikel.DeleteRow(gvArtikel.FocusedRowHandle)
    End Sub

    Private Sub gvArtikel_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvArtikel.CustomDrawCell
        Select Case e.Column.FieldName
            Case "ID_WARENKATALOG"
                ' Only the ID_WARENKATALOG column is checked. An empty catalogue reference is
                ' drawn as a warning with message FE-GL-10.
                If gvArtikel.GetDataRow(e.RowHandle)(e.Column.FieldName).ToString = "" Then C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning, C_Loc.MeldungText("FE-GL-10"))
        End Select
    End Sub

    Private Sub gvArtikel_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvArtikel.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' Key handling for the lookup editor in the WERT_TYP column. It does nothing when no column is
    ''' focused, the form is read-only, or saving is disabled. Ctrl opens a help list of the three
    ''' fixed types, IDs 1 to 3, and Delete clears the value.
    ''' </summary>
    Private Sub KeyDown1(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim strHelp As String = ""

        If gvArtikel.FocusedColumn Is Nothing _
          Or bolReadOnly _
          Or Not bbiSpeichern.Enabled Then Exit Sub

        Select Case gvArtikel.FocusedColumn.FieldName
            Case "WERT_TYP"
                If e.KeyCode = Keys.ControlKey Then
                    strHelp = CType(sender, LookUpEdit).EditValue.ToString
                    If c_Position.GridHelp(Me, "", strHelp, "SELECT 1 AS ID,'Eur' AS KURZ,'Euro' AS LANG UNION ALL " _
                                                            & "SELECT 2,'%','Prozent' UNION ALL " _
                                                            & "SELECT 3,'Eur/Einh.','Euro/Einheit' ORDER BY ID") = True Then
                        CType(sender, LookUpEdit).EditValue = CInt(strHelp)
                    End If
                ElseIf e.KeyCode = Keys.Delete Then
                    CType(sender, LookUpEdit).EditValue = DBNull.Value
                ElseIf e.KeyCode = Keys.Space Then
                    ' Space cycles the type: NULL or 3 becomes 1, 1 becomes 2, and 2 becomes 3.
                    ' SuppressKeyPress keeps the space from being typed into the editor.
                    If IsDBNull(sender.editvalue) OrElse sender.editvalue = 3 Then
                        sender.editvalue = 1
                    Else
                        sender.editvalue = sender.editvalue + 1
                    End If
                    e.SuppressKeyPress = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Validation for editors in the detail grid. The focused column of the editor's grid decides
    ''' which temp-table column is written. Each update targets the #HWRD row of the focused article
    ''' and the focused ID_T_KAT_ADRESS. ADR_NUMMER writes nothing.
    ''' </summary>
    Private Sub valid_All(sender As Object, e As ComponentModel.CancelEventArgs)

        Select Case sender.parent.mainView.focusedcolumn.FieldName
            Case "ADR_NUMMER"

            ' Besides storing the quantity, this recomputes PREIS in the grid only. Quantity 4
            ' with unit price 2.5 gives 10, an empty quantity clears PREIS, and an empty unit
            ' price leaves PREIS unchanged.
            Case "MENGE"
                C_Data.ExecuteSQL("UPDATE #HWRD" & IdHabKopf & " SET MENGE = " & SqlZahl(sender.editvalue) & " WHERE ID_HAB_WAREN = " & gvArtikel.GetFocusedRowCellValue("ID") & " AND ID_T_KAT_ADRESS = " & gvDef_Artikel.GetFocusedRowCellValue("ID_T_KAT_ADRESS"))
                If sender.editvalue.ToString = "" Then
                    gvDef_Artikel.SetFocusedRowCellValue("PREIS", DBNull.Value)
                ElseIf gvDef_Artikel.GetFocusedRowCellValue("PREIS_EINH").ToString <> "" Then
                    gvDef_Artikel.SetFocusedRowCellValue("PREIS", sender.value * gvDef_Artikel.GetFocusedRowCellValue("PREIS_EINH"))
                End If
            Case "ID_T_ME"
                C_Data.ExecuteSQL("UPDATE #HWRD" & IdHabKopf & " SET ID_T_ME = " & SqlZahl(sender.editvalue) & " WHERE ID_HAB_WAREN = " & gvArtikel.GetFocusedRowCellValue("ID") & " AND ID_T_KAT_ADRESS = " & gvDef_Artikel.GetFocusedRowCellValue("ID_T_KAT_ADRESS"))

            ' Mirrors the MENGE case: the unit price is stored and PREIS becomes MENGE times the
            ' new unit price, or is cleared when the price is empty.
            Case "PREIS_EINH"
                C_Data.ExecuteSQL("UPDATE #HWRD" & IdHabKopf & " SET PREIS_EINH = " & SqlZahl(sender.editvalue) & " WHERE ID_HAB_WAREN = " & gvArtikel.GetFocusedRowCellValue("ID") & " AND ID_T_KAT_ADRESS = " & gvDef_Artikel.GetFocusedRowCellValue("ID_T_KAT_ADRESS"))
                If sender.editvalue.ToString = "" Then
                    gvDef_Artikel.SetFocusedRowCellValue("PREIS", DBNull.Value)
                ElseIf gvDef_Artikel.GetFocusedRowCellValue("MENGE").ToString <> "" Then
                    gvDef_Artikel.SetFocusedRowCellValue("PREIS", gvDef_Artikel.GetFocusedRowCellValue("MENGE") * sender.value)
                End If
            Case "RABATT"
                C_Data.ExecuteSQL("UPDATE #HWRD" & IdHabKopf & " SET RABATT = " & SqlZahl(sender.editvalue) & " WHERE ID_HAB_WAREN = " & gvArtikel.GetFocusedRowCellValue("ID") & " AND ID_T_KAT_ADRESS = " & gvDef_Artikel.GetFocusedRowCellValue("ID_T_KAT_ADRESS"))

            Case "ID_T_MWST"
                C_Data.ExecuteSQL("UPDATE #HWRD" & IdHabKopf & " SET ID_T_MWST = " & SqlZahl(sender.editvalue) & " WHERE ID_HAB_WAREN = " & gvArtikel.GetFocusedRowCellValue("ID") & " AND ID_T_KAT_ADRESS = " & gvDef_Artikel.GetFocusedRowCellValue("ID_T_KAT_ADRESS"))

        End Select
    End Sub

    ''' <summary>
    ''' Formats a value as a SQL number literal. An empty value gives NULL, and other values are
    ''' written in invariant culture so the decimal separator is always a dot.
    ''' </summary>
    Private Shared Function SqlZahl(ByVal value As Object) As String
        If value.ToString = "" Then Return "NULL"
        Dim d As Decimal
        If TypeOf value Is String Then
            ' Commas are turned into dots before parsing, so "12,5" becomes 12.5 and is returned
            ' as "12.5". A string holding both separators, such as "1.234,5", becomes "1.234.5"
            ' and throws a FormatException.
            d = Decimal.Parse(CStr(value).Replace(",", "."), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture)
        Else
            d = Convert.ToDecimal(value)
        End If
        Return d.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

#End Region

End Class
