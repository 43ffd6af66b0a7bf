' Editor and toolbar handlers for the banded price grid gvPreis, in which each price column is
' directly followed by its unit column, so the handlers reach the partner cell by
' FocusedColumn.AbsoluteIndex plus or minus one. The key and validation handlers keep each price
' and its unit consistent, and on Enter they carry a price down the grid. The toolbar handlers let
' the user pick VERTRAG_ABRECH rows through a multiselect help grid and flip their IST_PREIS flag.
' AKDienstleistung then copies those flags into band tags, recomputes the sums and reloads the
' grid. Other handlers reset the filter fields, fill the VAT lookup for the contract, and run a
' series change dialog on the selected rows before selecting them again.
Option Explicit On

Imports DevExpress.XtraGrid.Columns
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore

Partial Public Class ucVertragPreis_edit
    Inherits ucBaseVertragPreis_Edit

#Region "Declarations"

#End Region

    ''' <summary>
    ''' On Enter, the editor sends a literal caret through SendKeys, since "{^}" is the escaped form
    ''' of that character. All other keys get the editor's default handling.
    ''' </summary>
    Private Sub ri_QueryProcessKey(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs)
        Select Case e.KeyData
            Case Keys.Enter
                SendKeys.Send("{^}")
        End Select
    End Sub

    Private Sub ri_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' A zero price counts as no price, so the unit cell in the next column is cleared to
        ' DBNull.
        If CType(sender, DevExpress.XtraEditors.CalcEdit).Value = 0 Then
            CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn.AbsoluteIndex + 1), DBNull.Value)
        Else
            ' A DBNull cell gives "" from ToString, so this tests for an empty unit cell. Only
            ' then is the row's ID_T_ME copied in as the default unit, so a unit that is already
            ' set is never overwritten.
            If CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn.AbsoluteIndex + 1)).ToString = "" Then
                If CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellValue("ID_T_ME").ToString <> "" Then
                    CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn.AbsoluteIndex + 1), CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellValue("ID_T_ME"))
                End If
            End If
        End If
    End Sub

    Private Sub riME_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue IsNot Nothing Then
            ' A unit may stay only if the price cell to its left has a value. Setting Cancel keeps
            ' focus in the lookup until a price is entered or the unit is removed.
            If CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn.AbsoluteIndex - 1)).ToString = "" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub riME_QueryProcessKey(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs)
        Dim strColumnName As String = CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn.FieldName
        Dim strBand As String = CType(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn, DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn).OwnerBand.Name

        Select Case e.KeyData
            Case Keys.Enter
                Dim strPreisValue As String = ""
                Dim strMeValue As String = ""
                ' The matching price field is "PREIS" plus the focused field name from its sixth
                ' character on; a tail of "3" reads PREIS3. Price and unit are remembered only for
                ' a non-empty, nonzero price. Otherwise strPreisValue stays "", which disables the
                ' copy further down.
                If CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellValue("PREIS" & Mid(strColumnName, 6)).ToString <> "" Then
                    If CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellValue("PREIS" & Mid(strColumnName, 6)) <> 0 Then
                        strPreisValue = CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellValue("PREIS" & Mid(strColumnName, 6))
                        If CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue IsNot Nothing Then
                            strMeValue = CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString()
                        End If
                    End If
                End If
                ' On the last row, focus wraps to the first row of the next price column to the
                ' right. If there is none, it wraps back to the column named exactly PREIS.
                If CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).IsLastRow Then
                    Dim i, iFocusColIndex As Integer
                    iFocusColIndex = -1
                    For i = CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn.AbsoluteIndex + 1 To CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns.Count - 1 Step 1
                        ' The five-character prefix test also matches PREISSUM, so that column has
                        ' to be excluded by name.
                        If CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(i).FieldName <> "PREISSUM" AndAlso Mid(CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(i).FieldName, 1, 5) = "PREIS" Then
                            iFocusColIndex = i
                            Exit For
                        End If
                    Next
                    If iFocusColIndex = -1 Then
                        For i = 0 To CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns.Count - 1
                            If CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(i).FieldName = "PREIS" Then
                                iFocusColIndex = i
                                Exit For
                            End If
                        Next
                    End If
                    CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn = CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(iFocusColIndex)
                    CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).MoveFirst()
                Else
                    ' On any other row, focus moves from the unit back to its price column, one to
                    ' the left, and down one row, so entry continues down the same price column.
                    CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn = CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn.AbsoluteIndex - 1)
                    CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).MoveNext()
                End If

                If strPreisValue <> "" Then
                    ' The remembered pair is copied only into an empty or zero price cell, with
                    ' the unit going into the column after it. For example, Enter on the unit of
                    ' row 1 with price 5.5, when row 2 has no price, gives row 2 the price 5.5 and
                    ' the same unit. An empty unit is written as DBNull.
                    If CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn).ToString = "" OrElse CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).GetFocusedRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn) = 0 Then
                        CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn, strPreisValue)
                        CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn.AbsoluteIndex + 1), IIf(strMeValue = "", DBNull.Value, strMeValue))
                    End If
                End If
                ' The Enter keystroke is queued only after focus has moved, so it arrives at the
                ' new cell.
                SendKeys.Send("{Enter}")
            Case Keys.Delete
                ' Delete clears the unit and the price to its left together, keeping the pair in
                ' the state riME_Validating expects.
                CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn, DBNull.Value)
                CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).SetFocusedRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn.AbsoluteIndex - 1), DBNull.Value)
        End Select
    End Sub

    Private Sub bbiAKDienstleistung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAKCheck.ItemClick
        Dim strSql As String

        ' The list offers only billing rows of this contract whose IST_PREIS is 0. A missing short
        ' name shows localized text 1385, with single quotes doubled so the SQL literal stays
        ' intact. The alias [ ] gives that column a blank header.
        strSql = " SELECT VERTRAG_ABRECH.ID,T_KAT_ADRESS.LANG,ISNULL(ADR.KURZBEZEICHNUNG,N'" & Replace(CStr(ColString("1385")), "'", "''") & "') AS [ ]" &
                 " FROM VERTRAG_ABRECH" &
                 " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_ABRECH.ID_T_KAT_ADRESS" &
                 " LEFT JOIN ADR ON ADR.ID = VERTRAG_ABRECH.ID_ADR" &
                 " WHERE VERTRAG_ABRECH.IST_PREIS = 0 AND VERTRAG_ABRECH.ID_VERTRAG_KOPF= " & IdVertragKopf


        Dim strId As String = ""
        C_Position.GridHelpMultiselect = True
        ' GridHelp returns True when the user confirms, and fills strId with the chosen IDs as a
        ' comma list for the IN clause. This handler marks the header changed before refreshing;
        ' the uncheck handler refreshes first.
        If C_Position.GridHelp(ParentForm, bbiAKCheck.Caption, strId, strSql) Then
            C_Data.ExecuteSQL("UPDATE VERTRAG_ABRECH SET IST_PREIS = 1 WHERE ID IN (" & strId & ")")
            c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertragKopf)
            AKDienstleistung()
        End If
    End Sub
    Private Sub AKDienstleistung()
        Dim odt_dienstleistung As DataTable
        Dim i As Integer

        ' All billing rows of the contract are read, whatever their flag, so the tag of every
        ' matching band gets refreshed.
        odt_dienstleistung = C_Data.Table("SELECT VERTRAG_ABRECH.ID,T_KAT_ADRESS.LANG,ADR.KURZBEZEICHNUNG,VERTRAG_ABRECH.IST_PREIS FROM VERTRAG_ABRECH LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_ABRECH.ID_T_KAT_ADRESS LEFT JOIN ADR ON ADR.ID = VERTRAG_ABRECH.ID_ADR WHERE ID_VERTRAG_KOPF = " & IdVertragKopf & " ORDER BY VERTRAG_ABRECH.ID")

        For i = 0 To odt_dienstleistung.Rows.Count - 1 Step 1
            ' Each row needs a band named "gb" plus its ID; ID 17 looks up band gb17. The tag
            ' becomes "1" when IST_PREIS is true and "0" otherwise.
            gvPreis.Bands.Item("gb" & odt_dienstleistung.Rows(i).Item("ID")).Tag = IIf(CType(odt_dienstleistung.Rows(i).Item("IST_PREIS"), Boolean), 1, 0).ToString
        Next
        odt_dienstleistung = Nothing

        ' Sums are recomputed after the tags are set, and only then is the grid reloaded.
        SumPreis(0)

        ' A negative FocusedRowHandle means no data row is focused, so the refresh gets 0;
        ' otherwise it gets the focused row's ID.
        If CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedRowHandle < 0 Then
            RefreshGrid(0)
        Else
            RefreshGrid(CType(CType(gvPreis, DevExpress.XtraGrid.Views.Grid.GridView).GetRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedRowHandle, "ID"), Integer))
        End If

    End Sub

    Private Sub bbiAKUnCheck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAKUnCheck.ItemClick
        Dim strSql As String

        ' Mirrors the check handler: only rows with IST_PREIS = 1 are offered, and the chosen ones
        ' are reset to 0.
        strSql = " SELECT VERTRAG_ABRECH.ID,T_KAT_ADRESS.LANG,ISNULL(ADR.KURZBEZEICHNUNG,N'" & Replace(CStr(ColString("1385")), "'", "''") & "') AS [ ]" &
                 " FROM VERTRAG_ABRECH" &
                 " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_ABRECH.ID_T_KAT_ADRESS" &
                 " LEFT JOIN ADR ON ADR.ID = VERTRAG_ABRECH.ID_ADR" &
                 " WHERE VERTRAG_ABRECH.IST_PREIS = 1 AND VERTRAG_ABRECH.ID_VERTRAG_KOPF= " & IdVertragKopf


        Dim strId As String = ""
        C_Position.GridHelpMultiselect = True
        If C_Position.GridHelp(ParentForm, bbiAKUnCheck.Caption, strId, strSql) Then
            C_Data.ExecuteSQL("UPDATE VERTRAG_ABRECH SET IST_PREIS = 0 WHERE ID IN (" & strId & ")")
            AKDienstleistung()
            c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertragKopf)
        End If
    End Sub

    Private Sub uccAllAus_ValueChanged() Handles uccAllAus.ValueChanged
        Dim bolChange As Boolean = False
        ' Localized text 3196 supplies the default Bezeichnung.
        Dim colsString As Collection = C_Loc.LoadColString(0, "3196", "")
        ' Only checking the box acts; unchecking leaves every field as it is.
        If uccAllAus.ValueChecked Then
            If uctBezeichnung.Value = "" Then uctBezeichnung.Value = colsString.Item("3196")
            ' The selection tag is set to a fixed value, selection is switched on, and all range
            ' and date filters are cleared.
            selectTag = "39|10|"
            uccSelektion.ValueChecked = True
            uctHolzart.Value = ""
            uctHolzsorte.Value = ""
            uctGkl.Value = ""
            uctStkl.Value = ""
            ucnLaengeVon.Value = ""
            ucnLaengeBis.Value = ""
            uctAbfOrtName.Value = ""
            ' The local bolChange is always False here, so the required flags come only from
            ' defaultVonPflicht and defaultBisPflicht.
            ucnLaengeVon.ValueRequired = (bolChange Or defaultVonPflicht)
            ucnLaengeBis.ValueRequired = (bolChange Or defaultBisPflicht)
            ucdListendatumBis.Value = ""
            ucdPolterdatumBis.Value = ""
            ucdLosdatumBis.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Marks the contract header identified by IdVertragKopf as changed.
    ''' </summary>
    Private Sub VERTRAG_KOPF_ANDERUNG()
        c_vertrag.VERTRAG_KOPF_ANDERUNG(IdVertragKopf)
    End Sub

    Private Sub uchMwst_ValueChanged() Handles uchMwst.ValueChanged
    End Sub

    Private Sub uchMwst_ValueDataSource() Handles uchMwst.ValueDataSource
        Dim strSQL As String

        ' VAT codes with no nation always qualify. Any other code must match the invoice direction
        ' flag of the contract's address category. It must also match the header's
        ' ID_T_NATIONEN_ES, or the customer address's nation when that is null. Disallowed codes
        ' are excluded, and the list is ordered by LDNR.
        strSQL = "SELECT T_MWST.ID,T_MWST.KURZ,T_MWST.LANG FROM VERTRAG_KOPF" &
                  " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
                  " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" &
                  " INNER JOIN T_MWST On (T_MWST.ID_T_NATIONEN IS NULL OR (T_MWST.IST_AUSGANGSRECHNUNG = T_KAT_ADRESS.IST_AUSGANGSRECHNUNG And T_MWST.ID_T_NATIONEN = ISNULL(VERTRAG_KOPF.ID_T_NATIONEN_ES, ADR.ID_T_NATIONEN)))" &
                  " WHERE T_MWST.UNZULASSIG = 0 AND VERTRAG_KOPF.ID = " & IdVertragKopf & " ORDER BY T_MWST.LDNR"

        C_Comm.uchSQL(uchMwst, strSQL)
    End Sub

    Private Sub bbiSerienAnderung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick
        ' With nothing selected, message FE-GL-01 is shown and no dialog opens.
        If CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).SelectedRowsCount = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        Dim aintRow As Integer() = CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).GetSelectedRows()
        Dim strId As String = ""
        Dim i As Integer
        For i = aintRow.GetLowerBound(0) To aintRow.GetUpperBound(0) Step 1
            ' Selected IDs are joined with ", " for the dialog; rows with IDs 12 and 15 give "12,
            ' 15".
            strId &= If(strId = "", "", ", ") & CType(gvPreis, DevExpress.XtraGrid.Views.Grid.GridView).GetRowCellValue(aintRow(i), "ID")
        Next

        Dim fSerienAnderung As New F_Vertrag_SerienAnderung
        Dim iHand As Integer
        ' Only a confirmed run changes anything: bolChange is set and the grid is reloaded around
        ' the focused row's ID.
        If fSerienAnderung.Run(strId, False) Then
            bolChange = True
            RefreshGrid(CType(CType(gvPreis, DevExpress.XtraGrid.Views.Grid.GridView).GetRowCellValue(CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedRowHandle, "ID"), Integer))
            ' After a copy, each selected row is found again by its ID. Each search starts at
            ' row 0, as the rows may have been selected in any order. Splitting on "," leaves a
            ' leading space, which CInt ignores.
            If fSerienAnderung.bolCopy Then
                For i = aintRow.GetLowerBound(0) To aintRow.GetUpperBound(0) Step 1
                    iHand = CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).LocateByDisplayText(0, CType(gvPreis, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns("ID"), CStr(CInt(strId.Split(",")(i))))
                    aintRow(i) = iHand
                Next
            End If
            ' Only row handle 0 is explicitly unselected before the saved row handles are selected
            ' again.
            CType(gvPreis, DevExpress.XtraGrid.Views.Base.ColumnView).UnselectRow(0)
            For i = aintRow.GetLowerBound(0) To aintRow.GetUpperBound(0) Step 1
                CType(gvPreis, DevExpress.XtraGrid.Views.Grid.GridView).SelectRow(aintRow(i))
            Next
            ' Sums are recomputed once the selection has been restored.
            SumPreis(0)
        End If
        ' The dialog is disposed whether or not the run was confirmed.
        fSerienAnderung.Dispose()
    End Sub

End Class
