' Maintains the group records of the accounting table chosen in uchKLRTable, with a grid list on
' one side and single-record editors on the other. RefreshGrid loads the rows and can refocus a
' given ID, and each focus change copies the focused row into the editors. New and Edit switch
' into editing; bbiNeu.Tag holds "NEW" for an insert and is empty for an update. Save validates,
' writes, and then reloads the grid. The Enabled states of bbiClose and bbiSpeichern act as the
' signal for browse versus edit mode in BeforeLeaveRow and FormClosing.
Imports DorlaVex
Imports LanviVo
Imports JalviVia

Partial Public Class F_A_T_KLR_GRUPPE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "RefreshGrid"
    Private Sub RefreshGrid(ByVal SelID As Integer)
        Dim intRow As Integer
        ' Prefixing "0" keeps the parameter from being an empty string when no accounting table is
        ' chosen: an empty selection becomes "0" and "7" becomes "07".
        gcGruppe.DataSource = C_Data.Table("midetor_T_KLR_GRUPPE_SEL", C_Data.ParBindInt32("ID_T_KLR_TABELLE", "0" & uchKLRTable.ValueID))

        ' Only the listed fields stay visible, and each takes its caption from the matching
        ' editor. Other columns, such as ID_T_KLR_BEREICH and T_KLR_BEREICH_NUMMER, are hidden but
        ' still read in gvGruppe_FocusedRowChanged.
        With gvGruppe
            For iCol As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(iCol).FieldName
                    Case "ID" : .Columns(iCol).Caption = ucnID.ValueCaption
                    Case "NUMMER" : .Columns(iCol).Caption = ucnNummer.ValueCaption
                    Case "KURZ" : .Columns(iCol).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns(iCol).Caption = uctLang.ValueCaption
                    Case "T_KLR_BEREICH_LANG" : .Columns(iCol).Caption = uchBereich.ValueCaption
                    Case "LDNR" : .Columns(iCol).Caption = ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns(iCol).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(iCol).Caption = uccUnzulassig.ValueCaption
                    Case Else : .Columns(iCol).Visible = False
                End Select
            Next iCol
        End With

        gvGruppe.ClearGrouping()
        gcGruppe.ForceInitialize()
        gvGruppe.OptionsSelection.EnableAppearanceFocusedCell = False

        ' For an Integer, Nothing equals 0, so a SelID of 0 skips reselection. Callers use this
        ' after a table switch and after deleting the last row.
        If SelID <> Nothing Then
            ' intRow is still 0, so the search starts at the first row. Integer.MinValue means the
            ' ID was not found.
            intRow = gvGruppe.LocateByDisplayText(intRow, gvGruppe.Columns.Item("ID"), SelID)
            If intRow <> Integer.MinValue Then
                gvGruppe.FocusedRowHandle = intRow
                ' The handler is called directly so the editors are filled even when the target
                ' row was already focused.
                gvGruppe_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID editor is unlocked only by bbiNeu, so every reload locks it again.
        ucnID.ValueLock = True
    End Sub

#End Region

#Region "gvGruppe_FocusedRowChanged"
    Private Sub gvGruppe_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvGruppe.FocusedRowChanged
        Dim row As DataRow = gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle)
        ' A negative handle means no data row is focused (an empty grid or a group row).
        ' GetDataRow then gives no row, so the editors are cleared instead of read.
        If gvGruppe.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uchBereich.ValueID = ""
            uchBereich.Value = ""
            uchBereich.ValueLong = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = row.Item("ID").ToString
            ucnNummer.Value = row.Item("NUMMER").ToString
            uctKurz.Value = row.Item("KURZ").ToString
            uctLang.Value = row.Item("LANG").ToString
            uchBereich.ValueID = row.Item("ID_T_KLR_BEREICH").ToString
            uchBereich.Value = row.Item("T_KLR_BEREICH_NUMMER").ToString
            uchBereich.ValueLong = row.Item("T_KLR_BEREICH_LANG").ToString
            ucnLDNR.Value = row.Item("LDNR").ToString
            uccUnzulassig.ValueChecked = row.Item("UNZULASSIG")
            uccStandart.ValueChecked = row.Item("STANDART")
        End If
        row = Nothing
        ' Every focus change returns the form to browse mode.
        EnableButtons(True)
    End Sub
#End Region


#Region "bbiNeu_ItemClick"
    ''' <summary>
    ''' EnableButtons(False) and Tag = "NEW" together mark insert mode. bbiSpeichern, UniqueNummer
    ''' and UniqueID all read this Tag.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ' The proposal is the maximum ID over the whole table, not just the current accounting
        ' table, plus one; for example, a maximum of 41 gives 42. An empty table gives 1.
        Dim strSQL As String = " SELECT  CASE WHEN  MAX(T_KLR_GRUPPE.ID) IS NULL THEN 1 ELSE MAX(T_KLR_GRUPPE.ID)+1 END AS NEW_ID  FROM T_KLR_GRUPPE "
        ucnID.Value = C_Data.Table(strSQL).Rows.Item(0).Item("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uchBereich.ValueID = ""
        uchBereich.Value = ""
        uchBereich.ValueLong = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        ' The ID is editable only while creating a record.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub
#End Region

#Region "bbiBearbeiten_ItemClick"
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty Tag makes Save update the focused row instead of inserting.
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub
#End Region

#Region "bbiSpeichern_ItemClick"
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim intID As Integer

        ' Checks run in this order: required fields, then a unique number, then a unique ID. Each
        ' failure stops the save and leaves the form in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then Return
        If UniqueNummer() = True Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Critical, "", "")
            ucnNummer.Focus()
            Exit Sub
        End If
        If UniqueID() = True Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
            Exit Sub
        End If
        ' On insert, an empty area or LDNR is sent as Nothing, and the check boxes are sent as
        ' decimals 1 or 0.
        If bbiNeu.Tag = "NEW" Then
            Dim strSQL As String = "midetor_T_KLR_GRUPPE_INS"
            Dim arrPar As Microsoft.Data.SqlClient.SqlParameter() =
                {C_Data.ParBindInt32("ID", ucnID.Value),
                 C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value),
                 C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                 C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value),
                 C_Data.ParBindInt32("ID_T_KLR_BEREICH", IIf(uchBereich.ValueID = "", Nothing, uchBereich.ValueID)),
                 C_Data.ParBindInt32("ID_T_KLR_TABELLE", uchKLRTable.ValueID),
                 C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)),
                 C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked = True, 1, 0)),
                 C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked = True, 1, 0))
                }
            C_Data.Table(strSQL, arrPar)
            intID = ucnID.Value
        Else
            ' On update, the key comes from the focused grid row, not from the ID editor.
            ' ExecuteFormatSQL receives column-to-control pairs for the T_KLR_GRUPPE row with that
            ' ID.
            intID = gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle).Item("ID").ToString
            LanviVo.C_Layout.ExecuteFormatSQL("T_KLR_GRUPPE", "ID", intID,
                                         {{"ID", ucnID}, {"NUMMER", ucnNummer}, {"KURZ", uctKurz}, {"LANG", uctLang},
                                         {"ID_T_KLR_BEREICH", uchBereich}, {"LDNR", ucnLDNR}, {"STANDART", uccStandart}, {"UNZULASSIG", uccUnzulassig}})
        End If
        ' Setzt bei allen anderen Gruppen den Standart auf 0
        If uccStandart.ValueChecked = True Then
            ' The WHERE is limited to the selected accounting table.
            C_Data.ExecuteSQL("UPDATE T_KLR_GRUPPE SET STANDART = 0 WHERE ID <> " & intID & " AND ID_T_KLR_TABELLE = " & CInt("0" & uchKLRTable.ValueID))
        End If
        ' Passing intID makes RefreshGrid refocus the saved record.
        EnableButtons(True)
        bbiNeu.Tag = ""
        RefreshGrid(intID)
    End Sub
#End Region

#Region "bbiLoschen_ItemClick"
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' Local removal and reselection happen only when C_Delete.T_KLR_GRUPPE returns True.
        Dim intID As Integer = gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle).Item("ID").ToString
        If C_Delete.T_KLR_GRUPPE(intID) Then
            gvGruppe.GetFocusedDataRow().Delete()
            ' DoEvents lets the grid move focus off the removed row, so the next row read is the
            ' new neighbour. When no row remains, the ID becomes 0 and RefreshGrid selects
            ' nothing.
            Application.DoEvents()
            Dim row As DataRow = gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle)
            If gvGruppe.FocusedRowHandle < 0 Then
                intID = Nothing
            Else
                intID = row.Item("ID").ToString
            End If
            row = Nothing
            RefreshGrid(intID)
            EnableButtons(True)
        End If
    End Sub
#End Region

#Region "bbiClose_ItemClick"
    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
#End Region

#Region "bbiAbbrechen_ItemClick"
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        ' Edits are discarded by reloading the editors from the still-focused row.
        gvGruppe_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub
#End Region

#Region "gvGruppe_BeforeLeaveRow"
    Private Sub gvGruppe_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvGruppe.BeforeLeaveRow
        ' The user can move to another row only while bbiClose is enabled, which keeps the grid
        ' fixed during editing.
        e.Allow = bbiClose.Enabled
    End Sub
#End Region

#Region "Form Closing"
    Private Sub F_A_T_KLR_GRUPPE_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means unsaved edits. After Yes, a save that stopped on a
        ' validation failure leaves Save enabled, so the close is cancelled. No discards the
        ' edits, and Cancel keeps the form open.
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then e.Cancel = True : Exit Sub
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True : Exit Sub
            End Select
        End If
        ' The grid layout is stored only when closing actually proceeds.
        C_Position.SaveFormDX(Me, {gcGruppe})
    End Sub
#End Region

#Region "new - UniqueNummer"
    Private Function UniqueNummer() As Boolean
        UniqueNummer = False
        ' Returns False (no conflict) for an empty number or when no row is focused, so with an
        ' empty grid no check runs.
        If ucnNummer.Value = "" Or gvGruppe.FocusedRowHandle < 0 Then Exit Function
        Dim strCondition As String
        If bbiNeu.Tag = "NEW" Then
            strCondition = ""
        Else
            ' In edit mode the row's own ID is excluded so it does not count against itself.
            strCondition = " AND T_KLR_GRUPPE.ID <> " & gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle).Item("ID").ToString
        End If
        ' Duplicates are counted only among rows with the same UNZULASSIG flag, so one number may
        ' occur once among flagged rows and once among unflagged ones. Quotes are doubled for the
        ' literal. Any count above 0, for example 2, converts to True.
        UniqueNummer = C_Data.Table("SELECT COUNT(T_KLR_GRUPPE.NUMMER) AS POCET " &
                                    " FROM T_KLR_GRUPPE " &
                                    " WHERE T_KLR_GRUPPE.NUMMER ='" & Replace(ucnNummer.Value, "'", "''") & "'" &
                                    " AND T_KLR_GRUPPE.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked = True, 1, 0) &
                                    strCondition).Rows.Item(0).Item("POCET")
    End Function
#End Region

    ''' <summary>
    ''' The check runs on every value change for early feedback, and Save repeats it.
    ''' </summary>
    Private Sub ucnNummer_ValueChanged() Handles ucnNummer.ValueChanged
        If UniqueNummer() = True Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Critical, "", "")
            ucnNummer.Focus()
        End If
    End Sub

#Region "new - UniqueID"
    Private Function UniqueID() As Boolean
        UniqueID = False
        ' Has the same early exits as UniqueNummer. This check covers all rows regardless of the
        ' UNZULASSIG flag or the accounting table.
        If ucnID.Value = "" Or gvGruppe.FocusedRowHandle < 0 Then Exit Function
        Dim strCondition As String
        If bbiNeu.Tag = "NEW" Then
            strCondition = ""
        Else
            strCondition = " AND T_KLR_GRUPPE.ID <> " & gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle).Item("ID").ToString
        End If
        UniqueID = C_Data.Table("SELECT COUNT(T_KLR_GRUPPE.ID) AS POCET " &
                                " FROM T_KLR_GRUPPE " &
                                " WHERE T_KLR_GRUPPE.ID ='" & Replace(ucnID.Value, "'", "''") & "'" & strCondition).Rows.Item(0).Item("POCET")
    End Function
#End Region

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() = True Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
        End If
    End Sub

#Region "Export Table"
    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToText.ItemClick
        ' One handler serves every export button, and e.Item tells c_grid.Export which format was
        ' clicked.
        c_grid.Export(gcGruppe, gvGruppe, e.Item)
    End Sub
#End Region

#Region "PrintPreview"
    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcGruppe, Text, 1)
    End Sub
#End Region

#Region "rpgExport_CaptionButtonClick"
    Private Sub rpgExport_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export menu opens where the mouse is.
        pmExport.ShowPopup(MousePosition)
    End Sub
#End Region

#Region "Grid Doubleclick"
    Private Sub gvGruppe_DoubleClick(sender As Object, e As System.EventArgs) Handles gvGruppe.DoubleClick
        ' A double-click edits only when the Edit button is enabled and always visible. The hit
        ' test ignores clicks on headers or empty space.
        If bbiBearbeiten.Enabled = False Or bbiBearbeiten.Visibility <> DevExpress.XtraBars.BarItemVisibility.Always Then Exit Sub
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim pt As Point = view.GridControl.PointToClient(MousePosition)
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)
        If info.InRow Then bbiBearbeiten.PerformClick()
    End Sub

#End Region

    Private Sub gvGruppe_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvGruppe.RowCountChanged
        ' sender is typed Object, so these calls bind at run time against the view. The editors
        ' are refreshed only when a data row is focused.
        Dim oRow As Object = sender.GetDataRow(sender.FocusedRowHandle)
        If Not IsNothing(oRow) Then gvGruppe_FocusedRowChanged(gvGruppe, Nothing)
    End Sub

    ''' <summary>
    ''' Switching the accounting table returns to browse mode and reloads without preselecting a
    ''' row.
    ''' </summary>
    Private Sub uchKLRTable_ValueChanged() Handles uchKLRTable.ValueChanged
        EnableButtons(True)
        RefreshGrid(0)
    End Sub

End Class
