' Loads, shows and saves the line items of one offer header in an editable grid, with a toolbar
' that switches the page between view mode and edit mode. RefreshGrid reads the per-offer column
' captions and the rows, then sets up columns, editors and footer summaries. It runs again after
' saving, cancelling and toggling grouping, so its setup must survive repeated calls. During
' editing, the grid handlers cycle unit and tax codes on Enter or Space and recompute the line
' price when the unit-price editor closes. Saving checks each row's unit, writes each row back
' with its own UPDATE, stores the grouping setting and returns to view mode through EnableButtons.
Option Explicit On

Imports DevExpress.XtraBars
Imports DevExpress.Skins.XtraForm
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DorlaVex
Imports WfpLocCore
Imports CalbeTra
Imports JalviVia
Imports LanviVo

Partial Public Class ucAngebotHolz_edit
    Inherits BaseWizzardPage

#Region "Fields"
#End Region

#Region "RefreshGrid"
    ' ______________________________________________________________________
    ' |                                                                    |
    ' | Eventname: RefreshGrid                                             |
    ' |                                                                    |
    ' ----------------------------------------------------------------------
    Private Sub RefreshGrid()

        ' The header id is selected as a one-row derived table and LEFT JOINed to the caption
        ' table, so the query always returns a row even when no captions are stored for this
        ' offer. In that case every caption is DBNull and Rows(0) still succeeds; if several
        ' caption rows match, only the first is used.
        Dim sql As String = "SELECT COLUMN_NAME1,COLUMN_NAME2,COLUMN_NAME3,COLUMN_NAME4,COLUMN_NAME5,COLUMN_NAME6,COLUMN_NAME7,COLUMN_NAME8,COLUMN_NAME9,COLUMN_NAME10,COLUMN_NAME11,COLUMN_NAME12 " & _
                            "FROM (SELECT " & IdAngebotKopf & " AS ID) KOPF " & _
                            "LEFT JOIN ANGEBOT_HOLZ_COLUMN_NAMES ON ID_ANGEBOT_KOPF = KOPF.ID"
        Dim rCols As DataRow = C_Data.Table(sql).Rows(0)

        ' Clearing the columns before rebinding lets the grid create them anew from the bound
        ' table's fields, so the names used below (COL1 to COL12, MENGE, ME, MWST and so on) are
        ' the aliases of this SELECT.
        gvMain.Columns.Clear()
        ' Only rows with SUBTOTAL = 0 are loaded. The LEFT JOINs keep rows whose unit, tax code or
        ' deduction is unset, and those cells then show as empty.
        sql = "SELECT ANGEBOT_HOLZ.COL1,ANGEBOT_HOLZ.COL2,ANGEBOT_HOLZ.COL3,ANGEBOT_HOLZ.COL4,ANGEBOT_HOLZ.COL5,ANGEBOT_HOLZ.COL6,ANGEBOT_HOLZ.COL7,ANGEBOT_HOLZ.COL8,ANGEBOT_HOLZ.COL9,ANGEBOT_HOLZ.COL10,ANGEBOT_HOLZ.COL11,ANGEBOT_HOLZ.COL12," & _
            "ANGEBOT_HOLZ.MENGE,T_ME.KURZ AS ME,T_MWST.KURZ AS MWST,ANGEBOT_HOLZ.PREIS_EINH,ANGEBOT_HOLZ.PREIS," & _
            "ANGEBOT_HOLZ_ABSCHLAG.BEZEICHNUNG,ANGEBOT_HOLZ.ID_ANGEBOT_HOLZ_ABSCHLAG,ANGEBOT_HOLZ.ID " & _
            "FROM ANGEBOT_HOLZ LEFT JOIN T_ME ON T_ME.ID = ANGEBOT_HOLZ.ID_T_ME " & _
            "LEFT JOIN T_MWST ON T_MWST.ID = ANGEBOT_HOLZ.ID_T_MWST " & _
            "LEFT JOIN ANGEBOT_HOLZ_ABSCHLAG ON ANGEBOT_HOLZ_ABSCHLAG.ID = ANGEBOT_HOLZ.ID_ANGEBOT_HOLZ_ABSCHLAG " & _
            "WHERE ANGEBOT_HOLZ.SUBTOTAL = 0 AND ANGEBOT_HOLZ.ID_ANGEBOT_KOPF = " & IdAngebotKopf & " ORDER BY ANGEBOT_HOLZ.ID"

        gcMain.DataSource = C_Data.Table(sql)

        ' The grid's Tag is split on semicolons, and entry i belongs to column COL(i+1); the
        ' UBound check below keeps a Tag with fewer than twelve entries from indexing past its
        ' end.
        Dim vArr() As String = Split(CStr(gvMain.Tag), ";")
        Dim strPreis_Einh As String = ""

        With gvMain
            For i As Integer = 0 To 11
                ' A null caption hides the matching column, and any other value becomes its
                ' header; for example, a null COLUMN_NAME3 hides COL3.
                If IsDBNull(rCols("COLUMN_NAME" & i + 1)) Then
                    .Columns("COL" & i + 1).Visible = False
                Else
                    .Columns("COL" & i + 1).Caption = CType(rCols("COLUMN_NAME" & i + 1), String)
                End If
                ' All twelve caption columns are read-only and cannot take focus, whether or not
                ' they are visible.
                .Columns("COL" & i + 1).OptionsColumn.AllowEdit = False
                .Columns("COL" & i + 1).OptionsColumn.AllowFocus = False
                ' Only the first column whose Tag entry is "66" is kept. With a Tag of
                ' "a;b;66;66", COL3 is picked, and later it gets a summed footer.
                If strPreis_Einh = "" Then
                    If UBound(vArr) >= i AndAlso vArr(i) = "66" Then
                        strPreis_Einh = "COL" & i + 1
                    End If
                End If

            Next
            Dim t_Col As Collection
            ' The returned Collection is indexed by the keys in this comma list, so each key read
            ' below must appear in it; reading a key that is missing from a VB Collection throws.
            t_Col = C_Loc.LoadColString(2, "575,723,724,725,726,2636", "")
            .Columns("MENGE").Caption = CType(t_Col("575"), String)
            .Columns("MENGE").ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")
            .Columns("MENGE").OptionsColumn.AllowEdit = False
            .Columns("MENGE").OptionsColumn.AllowFocus = False
            .Columns("ME").Caption = CType(t_Col("723"), String)
            ' ME, MWST and PREIS_EINH are the only editable, focusable fields. ME and MWST must be
            ' focusable so the KeyPress handler can cycle their values, while PREIS is only
            ' written by the HiddenEditor calculation.
            .Columns("ME").OptionsColumn.AllowEdit = True
            .Columns("ME").OptionsColumn.AllowFocus = True
            .Columns("MWST").Caption = CType(t_Col("726"), String)
            .Columns("MWST").OptionsColumn.AllowEdit = True
            .Columns("MWST").OptionsColumn.AllowFocus = True
            .Columns("PREIS_EINH").Caption = CType(t_Col("724"), String)
            .Columns("PREIS_EINH").ColumnEdit = C_GridDX.FormatColNum("-##,###,##0.00")
            ' The cast requires FormatColNum to return a RepositoryItemCalcEdit; the key handler
            ' is attached to whatever item this call returns.
            AddHandler CType(.Columns("PREIS_EINH").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).QueryProcessKey, AddressOf riPreisEinh_QueryProcessKey
            .Columns("PREIS_EINH").OptionsColumn.AllowEdit = True
            .Columns("PREIS_EINH").OptionsColumn.AllowFocus = True
            .Columns("PREIS").Caption = CType(t_Col("725"), String)
            .Columns("PREIS").ColumnEdit = C_GridDX.FormatColNum("##,###,##0.00")
            .Columns("PREIS").OptionsColumn.AllowEdit = False
            .Columns("PREIS").OptionsColumn.AllowFocus = False
            .Columns("BEZEICHNUNG").Caption = CType(t_Col("2636"), String)
            .Columns("BEZEICHNUNG").OptionsColumn.AllowEdit = False
            .Columns("BEZEICHNUNG").OptionsColumn.AllowFocus = False
            ' The deduction column starts hidden and is shown as soon as any row carries a
            ' deduction id. DBNull.ToString gives an empty string, so a null id counts as no
            ' deduction, and the loop stops at the first match.
            .Columns("BEZEICHNUNG").Visible = False
            For i As Integer = 0 To .RowCount - 1
                If .GetRowCellValue(i, "ID_ANGEBOT_HOLZ_ABSCHLAG").ToString <> "" Then
                    .Columns("BEZEICHNUNG").Visible = True
                    Exit For
                End If
            Next

            .Columns("ID_ANGEBOT_HOLZ_ABSCHLAG").Visible = False
            .Columns("ID").Visible = False
        End With

        ' Column moving is turned off for every column, hidden ones included, because the layout
        ' above is rebuilt on each refresh.
        For i As Integer = 0 To gvMain.Columns.Count - 1
            gvMain.Columns(i).OptionsColumn.AllowMove = False
        Next

        ' Each summary is set only when its type differs. The footers show the largest unit price
        ' and the summed quantity and line price; for example, unit prices 2.50 and 4.00 give "Max
        ' 4.00".
        If gvMain.Columns("PREIS_EINH").SummaryItem.SummaryType <> DevExpress.Data.SummaryItemType.Max Then
            gvMain.Columns("PREIS_EINH").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Max
            gvMain.Columns("PREIS_EINH").SummaryItem.DisplayFormat = "Max {0:n2}"
        End If
        If gvMain.Columns("PREIS").SummaryItem.SummaryType <> DevExpress.Data.SummaryItemType.Sum Then
            gvMain.Columns("PREIS").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            gvMain.Columns("PREIS").SummaryItem.DisplayFormat = "Summe {0:n2}"
        End If
        If gvMain.Columns("MENGE").SummaryItem.SummaryType <> DevExpress.Data.SummaryItemType.Sum Then
            gvMain.Columns("MENGE").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            gvMain.Columns("MENGE").SummaryItem.DisplayFormat = "Summe {0:n2}"
        End If
        ' The column chosen from the Tag gets a summed footer with no decimals; if no Tag entry
        ' matched, no such footer is set.
        If strPreis_Einh <> "" Then
            If gvMain.Columns(strPreis_Einh).SummaryItem.SummaryType <> DevExpress.Data.SummaryItemType.Sum Then
                gvMain.Columns(strPreis_Einh).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                gvMain.Columns(strPreis_Einh).SummaryItem.DisplayFormat = "Summe {0:n0}"
            End If
        End If
        ' Best fit runs last so the widths take the final captions and formats into account.
        gvMain.BestFitColumns()
    End Sub
#End Region

#Region "gvMain_HiddenEditor"
    ' ______________________________________________________________________
    ' |                                                                    |
    ' | Event: gvMain_HiddenEditor                                         |
    ' |                                                                    |
    ' ----------------------------------------------------------------------
    Private Sub gvMain_HiddenEditor(ByVal sender As Object,
                                    ByVal e As System.EventArgs) Handles gvMain.HiddenEditor
        ' HiddenEditor runs after a cell editor closes, which includes the CloseEditor call at the
        ' start of saving. Only PREIS_EINH is handled: PREIS becomes quantity times unit price,
        ' formatted to two decimals.
        Dim strCol As String = gvMain.FocusedColumn.FieldName

        Select Case strCol
            Case "PREIS_EINH"
                ' For example, MENGE 2.5 and PREIS_EINH 12.4 are first formatted by
                ' c_format.to_string, multiplied to 31, and stored as "31.00". If either formatted
                ' value is not numeric, PREIS is set to DBNull.
                Dim sPreis As String = c_format.to_string(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("PREIS_EINH")), "0.00")
                Dim sMenge As String = c_format.to_string(gvMain.GetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("MENGE")), "0.000")
                Dim sRes As String = ""
                If IsNumeric(sMenge) And IsNumeric(sPreis) Then
                    sRes = c_format.to_string(CDbl(sMenge) * CDbl(sPreis), "0.00")
                End If
                gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("PREIS"), IIf(sRes = "", DBNull.Value, sRes))
                gvMain.RefreshRow(gvMain.FocusedRowHandle)
        End Select
    End Sub
#End Region

#Region "gvMain_KeyPress"
    ' ______________________________________________________________________
    ' |                                                                    |
    ' | Event: KeyPress                                                    |
    ' |                                                                    |
    ' ----------------------------------------------------------------------
    Private Sub gvMain_KeyPress(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles gvMain.KeyPress

        ' Key cycling is ignored when no data row is focused (a negative handle), when no column
        ' is focused, when the page is read-only, or outside edit mode, because Save is enabled
        ' only in edit mode.
        If gvMain.FocusedRowHandle < 0 Or gvMain.FocusedColumn Is Nothing Or bolReadOnly Or Not bbiSpeichern.Enabled Then Exit Sub

        ' Rows that carry a deduction id cannot have their unit or tax code cycled.
        If gvMain.GetFocusedRowCellValue("ID_ANGEBOT_HOLZ_ABSCHLAG").ToString = "" Then
            Select Case e.KeyChar
                Case Chr(Keys.Enter), Chr(Keys.Space)
                    Select Case gvMain.FocusedColumn.FieldName
                        Case "MWST"
                            Dim sKurzCurr As String = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "MWST").ToString
                            Dim sKurzNext As String = ""
                            ' Cycles through the allowed tax codes in LDNR order. The first code
                            ' is the default, and it is replaced by the code after the current one
                            ' when a match is found before the last row. With codes A, B and C: B
                            ' gives C, C wraps to A, and an empty or unknown value gives A. An
                            ' empty table gives an empty result, which exits without a change.
                            Dim t_range As DataTable = C_Data.Table("SELECT KURZ FROM T_MWST WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR")
                            For i As Integer = 0 To t_range.Rows.Count - 1
                                If i = 0 Then sKurzNext = t_range.Rows(i).Item("KURZ").ToString
                                If t_range.Rows(i).Item("KURZ").ToString = sKurzCurr AndAlso i < t_range.Rows.Count - 1 Then
                                    sKurzNext = CStr(t_range.Rows(i + 1).Item("KURZ"))
                                End If
                            Next
                            If sKurzNext = "" Then Exit Sub
                            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn, sKurzNext)
                            gvMain.RefreshRow(gvMain.FocusedRowHandle)
                        Case "ME"
                            Dim rCurr As DataRow = gvMain.GetDataRow(gvMain.FocusedRowHandle)
                            ' Each alME entry holds the unit text at index 2 and its id at index
                            ' 0, as the save loop also reads them. The unit after the first match
                            ' is set and RefreshME gets the same index; the last unit wraps to
                            ' index 0. An empty cell matches at index 0 and so becomes the second
                            ' unit, or the first if only one exists. An unknown non-empty unit
                            ' leaves the cell unchanged.
                            For i As Integer = 0 To alME.Count - 1
                                If alME(i)(2) = rCurr.Item("ME").ToString Or rCurr.Item("ME").ToString = "" Then
                                    gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.FocusedColumn, alME(CInt(IIf(i = alME.Count - 1, 0, i + 1)))(2))
                                    RefreshME(CInt(IIf(i = alME.Count - 1, 0, i + 1)))
                                    gvMain.RefreshRow(gvMain.FocusedRowHandle)
                                    Exit Sub
                                End If
                            Next
                    End Select
            End Select
        End If
    End Sub
#End Region

#Region "gvMain_PopupMenuShowing"
    ' ______________________________________________________________________
    ' |                                                                    |
    ' | Eventname: gvMain_PopupMenuShowing                                 |
    ' |                                                                    |
    ' ----------------------------------------------------------------------
    Private Sub gvMain_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing

        ' In the column header menu, every built-in item is hidden and a single check item is
        ' added that mirrors bolGrouping.
        Select Case e.MenuType
            Case GridMenuType.Column
                Dim menu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                For iNr As Integer = 0 To menu.Items.Count - 1
                    menu.Items(iNr).Visible = False
                Next
                menu.Items.Add(New DevExpress.Utils.Menu.DXMenuCheckItem("Grouping", bolGrouping, Nothing, New EventHandler(AddressOf OnCanGrouping)))

        End Select

    End Sub
#End Region

#Region "OnCanGrouping"
    ' ______________________________________________________________________
    ' |                                                                    |
    ' | Eventname: OnCanGrouping                                           |
    ' |                                                                    |
    ' ----------------------------------------------------------------------
    Public Sub OnCanGrouping(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menu As DevExpress.Utils.Menu.DXMenuCheckItem = CType(sender, DevExpress.Utils.Menu.DXMenuCheckItem)
        ' The item's Checked state becomes the grouping flag. It is saved together with
        ' NumberOfGroups, the page is marked changed, and the grid is rebuilt.
        bolGrouping = menu.Checked
        C_Angebot.SaveCol(IdAngebotKopf, bolGrouping, NumberOfGroups)
        bolChange = True
        RefreshGrid()
    End Sub
#End Region

#Region "Toolbar"
#Region "bbiClose_ItemClick"
    ' ______________________________________________________________________
    ' |                                                                    |
    ' | Event: ItemClick                                                   |
    ' |                                                                    |
    ' ----------------------------------------------------------------------
    Private Sub bbiClose_ItemClick(ByVal sender As System.Object,
                                   ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Posts a system command to the window handle of the parent of the control hosted in the
        ' widget document that contains this page. The cast fails if this page's Parent is not a
        ' WidgetContainer.
        FormPainter.PostSysCommand(ParentForm, CType(CType(Me.Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control.Parent.Handle, 61728)
    End Sub
#End Region

#Region "bbiBearbeiten_ItemClick"
    ' ______________________________________________________________________
    ' |                                                                    |
    ' | Event: ItemClick                                                   |
    ' |                                                                    |
    ' ----------------------------------------------------------------------
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object,
                                        ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Switches to edit mode and, if any row exists, opens the unit-price editor on the first
        ' row so typing can start at once.
        EnableButtons(False)
        If gvMain.RowCount > 0 Then
            gvMain.FocusedRowHandle = 0
            gvMain.FocusedColumn = gvMain.Columns("PREIS_EINH")
            gvMain.ShowEditor()
        End If
    End Sub
#End Region

#Region "bbiSpeichern_ItemClick"
    ' ______________________________________________________________________
    ' |                                                                    |
    ' | Event: ItemClick                                                   |
    ' |                                                                    |
    ' ----------------------------------------------------------------------
    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Closing the editor first posts the value being typed and runs HiddenEditor, so the loops
        ' below read the final cells.
        gvMain.CloseEditor()

        ' The validation pass checks only rows without a deduction id. A missing or zero unit
        ' price only clears bolFullPrice for a later question, but a unit that matches no alME
        ' entry aborts the whole save with FE-AN-09 before anything is written.
        Dim bolFullPrice As Boolean = True
        Dim iRowHandle As Integer, iIdAngMenge As Integer
        For i As Integer = 0 To gvMain.RowCount - 1
            iRowHandle = gvMain.GetRowHandle(i)
            If gvMain.GetRowCellValue(iRowHandle, "ID_ANGEBOT_HOLZ_ABSCHLAG").ToString = "" Then
                If IsDBNull(gvMain.GetRowCellValue(iRowHandle, "PREIS_EINH")) OrElse gvMain.GetRowCellValue(iRowHandle, "PREIS_EINH") = 0 Then
                    bolFullPrice = False
                End If
                iIdAngMenge = 0
                If Not IsDBNull(gvMain.GetRowCellValue(iRowHandle, "ME")) Then
                    For imge As Integer = 0 To alME.Count - 1
                        ' The loop does not exit on a match, so when units share the same text the
                        ' last matching entry's id wins.
                        If gvMain.GetRowCellValue(iRowHandle, "ME") = alME(imge)(2) Then
                            iIdAngMenge = CInt(alME(imge)(0))
                        End If
                    Next
                End If
                If iIdAngMenge = 0 Then
                    C_MssgBox.Meldung("FE-AN-09", ucMssgBoxTyp.OkOnly, "", "")
                    Exit Sub
                End If
            End If
        Next
        ' The Yes/No question appears only when some price is missing or zero, and any answer
        ' other than No continues with the write.
        If bolFullPrice OrElse C_MssgBox.Meldung("SI-AN-04", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.No Then
            Dim iRHand As Integer, sSql As String, iIdAngebotMenge As Integer
            ' The write pass covers every row, deduction rows included, unlike the validation
            ' pass; a row whose unit matches no entry is written with ID_T_ME NULL.
            For i As Integer = 0 To gvMain.RowCount - 1
                iRHand = gvMain.GetRowHandle(i)
                iIdAngebotMenge = 0
                If Not IsDBNull(gvMain.GetRowCellValue(iRHand, "ME")) Then
                    For imge As Integer = 0 To alME.Count - 1
                        If gvMain.GetRowCellValue(iRHand, "ME") = alME(imge)(2) Then
                            iIdAngebotMenge = CInt(alME(imge)(0))
                        End If
                    Next
                End If
                ' Decimal commas become dots for the SQL text, so "12,5" is written as 12.5. A
                ' null quantity becomes NULL and a null unit price becomes 0. The tax code is
                ' resolved by a subquery among the allowed codes, with single quotes doubled.
                ' PREIS is not part of this UPDATE.
                sSql = "UPDATE ANGEBOT_HOLZ SET MENGE = " & IIf(IsDBNull(gvMain.GetRowCellValue(iRHand, "MENGE")), "NULL", gvMain.GetRowCellValue(iRHand, "MENGE").ToString.Replace(",", ".")) & "," & _
                    "ID_T_ME = " & IIf(iIdAngebotMenge = 0, "NULL", iIdAngebotMenge) & "," & _
                    "ID_T_MWST = " & IIf(gvMain.GetRowCellValue(iRHand, "MWST").ToString = "", "NULL", "(SELECT ID FROM T_MWST WHERE ISNULL(UNZULASSIG,0)=0 AND KURZ = '" & gvMain.GetRowCellValue(iRHand, "MWST").ToString.Replace("'", "''") & "')") & "," & _
                    "PREIS_EINH = " & IIf(IsDBNull(gvMain.GetRowCellValue(iRHand, "PREIS_EINH")), "0", gvMain.GetRowCellValue(iRHand, "PREIS_EINH").ToString.Replace(",", ".")) & _
                    " WHERE ID = " & gvMain.GetRowCellValue(iRHand, "ID")

                C_Data.ExecuteSQL(sSql)
            Next

            ' After all rows are written, the grouping setting is stored, the grid is reloaded
            ' from the database, the page is flagged as changed, view mode returns, focus moves to
            ' Close and the wizard is told that this step is complete.
            C_Angebot.SaveCol(IdAngebotKopf, bolGrouping, NumberOfGroups)
            RefreshGrid()
            bolChange = True
            EnableButtons(True)
            ValvaLia.C_Focus.SetFocus(Me, bbiClose)
            OnWizzardStepCompleted(Me, True)
        End If
    End Sub
#End Region

#Region "bbiAbbrechen_ItemClick"
    ' ______________________________________________________________________
    ' |                                                                    |
    ' | Event: ItemClick                                                   |
    ' |                                                                    |
    ' ----------------------------------------------------------------------
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' For a new offer, Cancel asks first and closes the hosting form on Yes, which requires
        ' Parent to be an XtraForm; answering No leaves edit mode active. For an existing offer,
        ' reloading the grid discards unsaved edits before view mode returns.
        If bolNew Then
            If C_MssgBox.Meldung("SI-AN-02{}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                CType(Parent, DevExpress.XtraEditors.XtraForm).Close()
                Exit Sub
            End If
        Else
            RefreshGrid()
            EnableButtons(True)
        End If
    End Sub
#End Region
#End Region

#Region "EnableButtons"
    ' ______________________________________________________________________
    ' |                                                                    |
    ' | Eventname: EnableButtons                                           |
    ' |                                                                    |
    ' ----------------------------------------------------------------------
    Private Sub EnableButtons(ByVal pValue As Boolean)

        ' pValue True means view mode and False means edit mode. In edit mode the grid is editable
        ' and only Save, Cancel and price clearing are available. Bearbeiten and Abschlag also
        ' need a focused row, and Bearbeiten and Serienänderung are blocked on read-only pages.
        gvMain.OptionsBehavior.Editable = Not pValue
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvMain.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        ' This copies the state just computed for bbiBearbeiten, so it has to stay after that
        ' line.
        bbiVertrag.Enabled = bbiBearbeiten.Enabled
        bbiPreiseLoschen.Enabled = Not pValue
        bbiSerienAnderung.Enabled = Not bolReadOnly And pValue
        bbiAbschlag.Enabled = pValue And gvMain.FocusedRowHandle >= 0
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        bbiWeiter.Enabled = pValue
        bbiClose.Enabled = pValue
        ' InEditMode mirrors the Save button, so it is True exactly in edit mode.
        Me.InEditMode = bbiSpeichern.Enabled
    End Sub
#End Region

End Class
