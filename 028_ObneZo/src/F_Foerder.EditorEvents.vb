' Event handlers for a funding form: lookup editors, grids and the document list. Choosing an
' address looks up its linked WBFBG address and stores that ID in uctZugehorigeFBG.Tag. The
' funding-notice lookup reads that Tag to build its list, and choosing a notice copies its unit
' (strMe) into the "ME" column of every row in both service grids. The service grids keep rows
' editable only after their key column is set, and mark invalid quantities or dates while cells
' are drawn. The stored PDF and the document list are reloaded on request, keyed by IdFoerderKopf.
Imports System.ComponentModel
Imports DevExpress.Skins
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout.Customization
Imports LanviVo
Imports MidetorNGgen
Imports CalneRio
Imports LanviVo.C_Comm

Partial Public Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Tabelle Adressen"
    Private Sub gvTSP_PopupMenuShowing(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvTatigkeit.PopupMenuShowing, gvLeistKalkul.PopupMenuShowing, gvTatigLeistKalkul.PopupMenuShowing, gvGemNachweis.PopupMenuShowing, gvWaldNachweis.PopupMenuShowing
        ' Handles column-header menus only; the other menu types keep all their items.
        If e.MenuType = GridMenuType.Column Then
            Dim men As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
            Dim i As Integer
            Dim st As Object
            ' Five sorting, sizing, grouping and customization commands stay visible, and every
            ' other item is hidden, whatever order the items come in.
            For i = 0 To men.Items.Count - 1
                st = men.Items.Item(i).Tag
                If st = GridStringId.MenuColumnSortAscending OrElse st = GridStringId.MenuColumnSortDescending _
                 OrElse st = GridStringId.MenuColumnBestFit OrElse st = GridStringId.MenuColumnBestFitAllColumns Then
                    men.Items.Item(i).Visible = True
                Else
                    If st = GridStringId.MenuColumnShowCustomizationForm OrElse st = GridStringId.MenuColumnGroup _
                     OrElse st = GridStringId.MenuColumnColumnCustomization OrElse st = GridStringId.MenuFooterSumCustomization Then
                        men.Items.Item(i).Visible = True
                    Else
                        men.Items.Item(i).Visible = False
                    End If
                End If
            Next i
        End If
    End Sub
    Private Sub uchADR_WB_ValueDataSource() Handles uchADR_WB.ValueDataSource
        Dim strFrom, strWhere As String

        ' MainFromWhere fills strFrom and strWhere through ByRef for the "ADR_FO1RD_HELP"
        ' selection under the current ACL id. The SQL below is then assembled from those two
        ' strings.
        C_Selection.MainFromWhere("ADR_FO1RD_HELP", strFrom, strWhere, LanviVo.C_SharedData.ID_ACL)
        ' ID comes first without an alias; the six visible columns get captions from ColString2
        ' keys. Rows are sorted by number, then by short name.
        uchSQL(Me.uchADR_WB, String.Format("SELECT ADR.ID,ADR.NUMMER AS [{0}],ADR.KURZBEZEICHNUNG AS [{1}],ADR.VORNAME AS [{2}],ADR.NAME AS [{3}],ADR.STRASSE AS [{4}],ADR.PLZ AS [{5}],ADR.ORT AS [{6}] FROM " + strFrom + " WHERE " + strWhere + " ORDER BY ADR.NUMMER,ADR.KURZBEZEICHNUNG", ColString2.Item("1000"), ColString2.Item("1003"), ColString2.Item("1006"), ColString2.Item("1007"), ColString2.Item("1008"), ColString2.Item("1009"), ColString2.Item("1010")))
    End Sub
    Private Sub uchADR_WB_ValuePressCtrl() Handles uchADR_WB.ValuePressCtrl
        Dim F_Adresse_Suchen1 As New F_Adresse_Suchen
        ' ValuePressCtrlOK is set only when the search dialog reports success; on cancel the
        ' editor stays as it was. The dialog is disposed on both paths.
        If F_Adresse_Suchen1.Run(Me.uchADR_WB.ValueID, "ADR_FO1RD_HELP", LanviVo.C_SharedData.ID_ACL) Then Me.uchADR_WB.ValuePressCtrlOK = "ID"

        F_Adresse_Suchen1.Dispose()
    End Sub
    Private Sub uchZuwendungsbesch_ValueChanged() Handles uchZuwendungsbesch.ValueChanged
        ' The unit and service-provider fields are cleared first. That way an empty notice, or an
        ' ID with no row, leaves them blank instead of keeping the previous notice's values.
        strMe = ""
        Me.uchAdrDienstleister.ValueID = ""
        Me.uchAdrDienstleister.Value = ""
        Me.uchAdrDienstleister.ValueLong = ""
        If Me.uchZuwendungsbesch.ValueID <> "" Then
            ' Val turns a non-numeric ValueID into 0. LEFT JOINs keep the notice row even when it
            ' has no unit or no service provider, and then those fields read as empty strings.
            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT T_ME.KURZ ME ,ADR_FOERDER.ID_ADR_DIENSTLEISTER  ,ADR_DIENSTLEISTER.NUMMER ADR_DIENSTLEISTER_NUMMER  ,ADR_DIENSTLEISTER.KURZBEZEICHNUNG ADR_DIENSTLEISTER_KURZ FROM ADR_FOERDER LEFT JOIN T_ME ON T_ME.ID =  ADR_FOERDER.ID_T_ME_DIENSTLEISTER LEFT JOIN ADR ADR_DIENSTLEISTER ON ADR_DIENSTLEISTER.ID=  ADR_FOERDER.ID_ADR_DIENSTLEISTER WHERE ADR_FOERDER.ID = " & CLng(Val(Me.uchZuwendungsbesch.ValueID)))
            If dt.Rows.Count <> 0 Then
                strMe = dt.Rows(0).Item("ME").ToString
                Me.uchAdrDienstleister.ValueID = dt.Rows(0).Item("ID_ADR_DIENSTLEISTER").ToString
                Me.uchAdrDienstleister.Value = dt.Rows(0).Item("ADR_DIENSTLEISTER_NUMMER").ToString
                Me.uchAdrDienstleister.ValueLong = dt.Rows(0).Item("ADR_DIENSTLEISTER_KURZ").ToString
            End If
            dt = Nothing
        End If

        ' Every row of both grids gets the new unit, even rows entered under a previous notice; an
        ' empty unit is stored as DBNull instead of "".
        For i As Integer = 0 To gvLeistKalkul.RowCount - 1
            gvLeistKalkul.SetRowCellValue(i, "ME", IIf(strMe = "", DBNull.Value, strMe))
        Next
        For i As Integer = 0 To gvTatigkeit.RowCount - 1
            gvTatigkeit.SetRowCellValue(i, "ME", IIf(strMe = "", DBNull.Value, strMe))
        Next
    End Sub
    Private Sub uchZuwendungsbesch_ValueDataSource() Handles uchZuwendungsbesch.ValueDataSource
        ' Only released notices (FREIGABE = 1) belonging to the address in uctZugehorigeFBG.Tag
        ' are listed. The literal 0 before the Tag keeps the SQL valid when the Tag is empty: Tag
        ' "" yields ID_ADR = 0, and Tag "15" yields ID_ADR = 015.
        Dim strSQL As String = "SELECT ADR_FOERDER.ID,ADR_FOERDER.ZUWENDUNGSBESCHEID, ISNULL(ADR_FOERDER.STANDARD,0) _STANDART  FROM ADR_FOERDER WHERE ADR_FOERDER.FREIGABE = 1 AND ADR_FOERDER.ID_ADR = 0" & uctZugehorigeFBG.Tag & " ORDER BY ADR_FOERDER.ZUWENDUNGSBESCHEID"
        uchSQL(Me.uchZuwendungsbesch, strSQL)
    End Sub
    '*** Wegen Wbfbg alle vorher eintragenen Eintragungen löschen
    Private Sub uchADR_WB_ValueChanged() Handles uchADR_WB.ValueChanged
        ' Only the first linked row is used if the address has several ADR_WB entries. An unknown
        ' or empty ValueID becomes 0 and normally finds nothing.
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ADR_WB.ID_ADR_WBFBG,A.KURZBEZEICHNUNG FROM ADR INNER JOIN ADR_WB ON ADR_WB.ID_ADR = ADR.ID INNER JOIN ADR A ON A.ID = ADR_WB.ID_ADR_WBFBG WHERE ADR.ID = " & CLng(Val(Me.uchADR_WB.ValueID)))
        If dt.Rows.Count = 0 Then
            uctZugehorigeFBG.Tag = ""
            uctZugehorigeFBG.Value = ""
        Else
            ' The Tag holds the linked address ID that the notice data source filters on; Value
            ' holds its short name for display.
            uctZugehorigeFBG.Tag = dt.Rows(0).Item("ID_ADR_WBFBG").ToString
            uctZugehorigeFBG.Value = dt.Rows(0).Item("KURZBEZEICHNUNG").ToString
        End If
        dt = Nothing

        '*** Zuwendungsbescheid aktualisieren()
        Me.uchZuwendungsbesch.ValueCheck()
        ' Runs after the Tag is set, so the check and the default fill see the notice list for the
        ' newly linked address.
        Me.uchZuwendungsbesch.ValueFillDefault()
    End Sub


    Private Sub uchKategorie_ValueDataSource() Handles uchKategorie.ValueDataSource
        ' Only admissible categories (UNZULASSIG = 0), in LDNR order.
        uchSQL(Me.uchKategorie, "SELECT ID,KURZ,LANG FROM T_FOERDER_KATEGORIE WHERE UNZULASSIG = 0 ORDER BY LDNR")
    End Sub


    Private Sub uchACLOrg_ValueDataSource() Handles uchACLOrg.ValueDataSource
        ' The list SQL comes whole from C_Uni.SQL_ACL_USER_ALL with the argument False.
        uchSQL(Me.uchACLOrg, C_Uni.SQL_ACL_USER_ALL(False))
    End Sub

#End Region
#Region "Leistungen"
    Private Sub gvLeistKalkul_HiddenEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvLeistKalkul.HiddenEditor
        ' Acts on the new-item row and on data rows; group rows have negative handles and are
        ' skipped.
        If gvLeistKalkul.IsNewItemRow(gvLeistKalkul.FocusedRowHandle) OrElse gvLeistKalkul.FocusedRowHandle >= 0 Then
            Select Case gvLeistKalkul.FocusedColumn.FieldName
                Case "ID_T_FORDER_LEISTUNGSBEREICH"
                    ' Leaving the area lookup puts the full list dtFL back, replacing the narrowed
                    ' list ShowingEditor set.
                    CType(gvLeistKalkul.Columns("ID_T_FORDER_LEISTUNGSBEREICH").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).DataSource = dtFL
                Case "MENGE"
                    ' An emptied quantity is stored as 0 instead of staying blank.
                    If gvLeistKalkul.GetFocusedRowCellValue("MENGE").ToString = "" Then
                        gvLeistKalkul.SetFocusedRowCellValue("MENGE", 0)
                    End If
                Case "MENGE_DAVON_NICHT_FORDERFAHIG"
                    If gvLeistKalkul.GetFocusedRowCellValue("MENGE_DAVON_NICHT_FORDERFAHIG").ToString = "" Then
                        gvLeistKalkul.SetFocusedRowCellValue("MENGE_DAVON_NICHT_FORDERFAHIG", 0)
                    End If
            End Select
        End If
    End Sub
    Private Sub gvLeistKalkul_ShowingEditor(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gvLeistKalkul.ShowingEditor
        ' Blocks editing on group and other non-data rows; only the new-item row may have a
        ' negative handle and still be edited.
        If Not gvLeistKalkul.IsNewItemRow(gvLeistKalkul.FocusedRowHandle) AndAlso gvLeistKalkul.FocusedRowHandle < 0 Then
            e.Cancel = True
            Exit Sub
        End If
        Select Case gvLeistKalkul.FocusedColumn.FieldName
            Case "ID_T_FORDER_LEISTUNGSBEREICH"
                Dim strIds As String = ""
                ' Collects the areas already used by other rows, so the lookup cannot pick an area
                ' twice. For example, rows holding 3 and 7 give "AND ID NOT IN (3,7)". On the
                ' new-item row the focused handle is negative, so every data row is counted.
                For i As Integer = 0 To gvLeistKalkul.DataRowCount - 1
                    If Not IsNothing(gvLeistKalkul.GetRowCellValue(i, "ID_T_FORDER_LEISTUNGSBEREICH")) AndAlso Not IsDBNull(gvLeistKalkul.GetRowCellValue(i, "ID_T_FORDER_LEISTUNGSBEREICH")) AndAlso i <> gvLeistKalkul.FocusedRowHandle Then
                        strIds = strIds & IIf(strIds = "", "", ",") & gvLeistKalkul.GetRowCellValue(i, "ID_T_FORDER_LEISTUNGSBEREICH").ToString
                    End If
                Next
                CType(gvLeistKalkul.Columns("ID_T_FORDER_LEISTUNGSBEREICH").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).DataSource = DorlaVex.C_Data.Table("SELECT ID,NUMMER+' - '+LANG LANG FROM T_FOERDER_LEISTUNGSBEREICH WHERE UNZULASSIG = 0" & IIf(strIds = "", "", " AND ID NOT IN (" & strIds & ")") & " ORDER BY LDNR")
            Case "MENGE", "ID", "MENGE_DAVON_NICHT_FORDERFAHIG", "BEMERKUNG"
                ' Quantity, remark and the other listed fields open only once the row has an area;
                ' all other columns are read-only.
                e.Cancel = IsNothing(gvLeistKalkul.GetFocusedRowCellValue("ID_T_FORDER_LEISTUNGSBEREICH")) OrElse IsDBNull(gvLeistKalkul.GetFocusedRowCellValue("ID_T_FORDER_LEISTUNGSBEREICH"))
            Case Else
                e.Cancel = True
        End Select
    End Sub
    Private Sub gvLeistKalkul_ShownEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvLeistKalkul.ShownEditor
        Select Case gvLeistKalkul.FocusedColumn.FieldName
            Case "ID_T_FORDER_LEISTUNGSBEREICH"
                ' Puts the full list dtFL back on the column's repository item as soon as the
                ' editor opens, so the narrowed list does not remain on the column.
                CType(gvLeistKalkul.Columns("ID_T_FORDER_LEISTUNGSBEREICH").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).DataSource = dtFL
        End Select
    End Sub
    Private Sub F_Foerder_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' With no head record id (0), the form starts by clicking the edit button.
        If IdFoerderKopf = 0 Then bbiBearbeiten.PerformClick()
    End Sub
    Private Sub gvLeistKalkul_CustomDrawCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvLeistKalkul.CustomDrawCell
        If e.RowHandle >= 0 Then
            Select Case e.Column.FieldName
                Case "MENGE"
                    ' DBNull turns into "" in the check below, so only real values of 0 or less
                    ' are flagged. For example, 0 and -2 are marked, and an empty cell is not.
                    If IsDBNull(gvLeistKalkul.GetRowCellValue(e.RowHandle, "MENGE")) OrElse gvLeistKalkul.GetRowCellValue(e.RowHandle, "MENGE") <= 0 Then
                        ' The message FE-G1-41 gets the column caption and 0 formatted as "0.00".
                        If sender.GetRowCellValue(e.RowHandle, "MENGE").ToString <> "" Then
                            JalviVia.C_GridDX.ErrorCell(e, ErrorType.Critical, MidetorLocCore.C_Loc.MeldungText("FE-G1-41{" & gvLeistKalkul.Columns("MENGE").Caption & "}{" & CalbeTra.c_format.to_string(0, "0.00") & "}"))
                        End If
                    End If
            End Select
        End If
    End Sub
    Private Sub xtc_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtc.SelectedPageChanged
        ' A page change re-enables the buttons and rebuilds the report list for the new page.
        EnableButtons(True)
        InitReportsList()
    End Sub
    Private Sub gvTatigkeit_HiddenEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvTatigkeit.HiddenEditor
        If gvTatigkeit.IsNewItemRow(gvTatigkeit.FocusedRowHandle) OrElse gvTatigkeit.FocusedRowHandle >= 0 Then
            Select Case gvTatigkeit.FocusedColumn.FieldName
                Case "MENGE"
                    ' An emptied quantity is stored as 0.
                    If gvTatigkeit.GetFocusedRowCellValue("MENGE").ToString = "" Then
                        gvTatigkeit.SetFocusedRowCellValue("MENGE", 0)
                    End If
                Case "BEMERKUNG"
                    ' Leaving the remark cell moves focus to the save button.
                    ValvaLia.C_Focus.SetFocus(Me, bbiSpeichern)
            End Select
        End If
    End Sub
    Private Sub gvTatigkeit_ShowingEditor(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gvTatigkeit.ShowingEditor
        If Not gvTatigkeit.IsNewItemRow(gvTatigkeit.FocusedRowHandle) AndAlso gvTatigkeit.FocusedRowHandle < 0 Then
            e.Cancel = True
            Exit Sub
        End If
        Select Case gvTatigkeit.FocusedColumn.FieldName
            ' The measure column has no condition, so it stays editable with Cancel left False.
            Case "ID_T_FORDER_MASSNAHME"
            Case "MENGE", "ID", "BEMERKUNG", "LEISTUNGSDATUM", "FORDERFAEHIG"
                ' The other listed fields need a measure first; an empty string counts as missing
                ' here as well.
                e.Cancel = IsNothing(gvTatigkeit.GetFocusedRowCellValue("ID_T_FORDER_MASSNAHME")) OrElse gvTatigkeit.GetFocusedRowCellValue("ID_T_FORDER_MASSNAHME").ToString = ""
            Case Else
                e.Cancel = True
        End Select
    End Sub
    Private Sub gvTatigkeit_CustomDrawCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvTatigkeit.CustomDrawCell
        Dim strErr As String = ""
        ' CheckTatikeit both validates the cell and supplies the message shown on it.
        If e.RowHandle >= 0 AndAlso Not CheckTatikeit(e.Column.FieldName, e.RowHandle, strErr) Then
            JalviVia.C_GridDX.ErrorCell(e, ErrorType.Critical, strErr)
        End If
        ' While bbiClose is disabled, every data row except the focused one is painted in the
        ' skin's disabled colours.
        If Not bbiClose.Enabled AndAlso e.RowHandle >= 0 AndAlso e.RowHandle <> gvTatigkeit.FocusedRowHandle Then
            Dim cell As GridCellInfo = CType(e.Cell, GridCellInfo)
            cell.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
            cell.Appearance.ForeColor = currentSkin.Colors.GetColor(CommonColors.DisabledText)
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the field of that row is valid; on failure the message is returned through
    ''' pErrByRef. The message is cleared on entry, so any field not listed counts as valid.
    ''' </summary>
    Private Function CheckTatikeit(ByVal pFieldName As String, ByVal pRowHandle As Integer, ByRef pErrByRef As String) As Boolean
        pErrByRef = ""
        Select Case pFieldName
            Case "ID_T_FORDER_MASSNAHME"
                If IsNothing(gvTatigkeit.GetRowCellValue(pRowHandle, "ID_T_FORDER_MASSNAHME")) OrElse IsDBNull(gvTatigkeit.GetRowCellValue(pRowHandle, "ID_T_FORDER_MASSNAHME")) Then
                    pErrByRef = MidetorLocCore.C_Loc.MeldungText("FE-GL-10")
                End If
            Case "MENGE"
                ' A missing quantity gets message FE-GL-10; a value of 0 or less gets FE-G1-41
                ' with the caption and 0.00.
                If IsNothing(gvTatigkeit.GetRowCellValue(pRowHandle, "MENGE")) OrElse IsDBNull(gvTatigkeit.GetRowCellValue(pRowHandle, "MENGE")) Then
                    pErrByRef = MidetorLocCore.C_Loc.MeldungText("FE-GL-10")
                ElseIf gvTatigkeit.GetRowCellValue(pRowHandle, "MENGE") <= 0 Then
                    pErrByRef = MidetorLocCore.C_Loc.MeldungText("FE-G1-41{" & gvTatigkeit.Columns("MENGE").Caption & "}{" & CalbeTra.c_format.to_string(0, "0.00") & "}")
                End If
            Case "LEISTUNGSDATUM"
                If IsNothing(gvTatigkeit.GetRowCellValue(pRowHandle, "LEISTUNGSDATUM")) OrElse IsDBNull(gvTatigkeit.GetRowCellValue(pRowHandle, "LEISTUNGSDATUM")) Then
                    pErrByRef = MidetorLocCore.C_Loc.MeldungText("FE-GL-10")
                End If
        End Select
        ' Valid exactly when no branch set a message.
        Return pErrByRef = ""
    End Function
#End Region

#Region "Dokumente"
    Private Sub RefreshLetzteDokument()
        ' The leading 0 keeps the SQL valid; an id of 0 finds no head row.
        Dim bytDokument As Byte() = DorlaVex.C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM FOERDER_KOPF WHERE  ID = 0" & IdFoerderKopf)
        ' With no stored bytes the viewer keeps whatever it showed before.
        If bytDokument IsNot Nothing Then
            Dim ms As New System.IO.MemoryStream(bytDokument)
            pvPdf.LoadDocument(ms)
        End If
    End Sub
    Private Sub RefreshDokumente(ByVal pSelId As Integer)
        ' Replaces the grid's data with the documents of the current head record.
        gcDokumente.DataSource = DorlaVex.C_Data.Table("SELECT ID,DOKUMENT FROM FORDER_DOKUMENTE WHERE ID_FORDER_KOPF = " & IdFoerderKopf)
        gvDokumente.OptionsSelection.MultiSelect = True
        With gvDokumente
            Dim i As Integer
            ' Only the document name stays visible, with its caption from ColString2 "27"; ID
            ' stays bound and hidden, so it can still be searched below.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "DOKUMENT"
                        .Columns(i).Caption = ColString2.Item("27")
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next i
        End With
        Dim intRow As Integer = 0
        ' pSelId 0 means no row is re-focused. Otherwise the search starts at row 0 and compares
        ' the ID display text, and if no row matches, the focus is left unchanged.
        If pSelId <> 0 Then
            intRow = gvDokumente.LocateByDisplayText(intRow, gvDokumente.Columns("ID"), CStr(pSelId))
            If intRow <> DevExpress.XtraGrid.GridControl.InvalidRowHandle Then gvDokumente.FocusedRowHandle = intRow
        End If
    End Sub
#End Region
End Class
