' Drives a grid form (gcString/gvString) that has a read-only browse mode and an edit mode, with
' the ribbon buttons and grid events as the controls. The edit button, or a double-click on a row,
' sets length limits on the customer text columns and calls EnableButtons(False). Cancelling, or
' picking another entry in rgCountry, clears the columns and reloads through RefreshGrid(0). While
' editing, fixed columns refuse editors and are drawn in the skin's disabled colours, and any
' edited row gets its IS_CHANGED flag set. On closing, an enabled save button counts as unsaved
' work, and the user must save, discard or stay.
Imports System.ComponentModel
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports JalviVia
Imports CalbeTra
Imports MidetorLocCore

Partial Public Class F_A_STRINGS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Limits are attached before the buttons switch, so the columns are already capped when
    ''' editing becomes possible.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        SetMaxLength()
        EnableButtons(False)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Clearing the columns before the reload also discards the text editors that SetMaxLength
        ' attached to them.
        gvString.Columns.Clear()
        RefreshGrid(0)
        EnableButtons(True)
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' The five fixed columns are locked when focused, then the check below cancels the editor for
    ''' them and for any other column that is already non-editable; the lock stays in place after
    ''' this event.
    ''' </summary>
    Private Sub gvString_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvString.ShowingEditor
        Dim row As DataRow = gvString.GetDataRow(gvString.FocusedRowHandle)
        Select Case gvString.FocusedColumn.FieldName
            Case "ID" : gvString.Columns("ID").OptionsColumn.AllowEdit = False
            Case "STRING_FIX_DE" : gvString.Columns("STRING_FIX_DE").OptionsColumn.AllowEdit = False
            Case "STRING_FIX_GB" : gvString.Columns("STRING_FIX_GB").OptionsColumn.AllowEdit = False
            Case "STRING_FIX_FR" : gvString.Columns("STRING_FIX_FR").OptionsColumn.AllowEdit = False
            Case "TYPKURZ" : gvString.Columns("TYPKURZ").OptionsColumn.AllowEdit = False
        End Select
        If Not gvString.FocusedColumn.OptionsColumn.AllowEdit Then e.Cancel = True
    End Sub

    Private Sub rgCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgCountry.SelectedIndexChanged
        gvString.Columns.Clear()
        RefreshGrid(0)
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Each call builds two new editors: a 30-character one shared by every short and LV column of
    ''' all languages, and a 200-character one for the DE, GB and FR text and KOMMENT. Every column
    ''' named here must be in the grid when this runs.
    ''' </summary>
    Private Sub SetMaxLength()
        Dim myVal = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Dim myWert = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        myVal.MaxLength = 30
        myWert.MaxLength = 200
        gvString.Columns("STRING_CUST_KURZ_DE").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_DE").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_GB").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_GB").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_FR").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_FR").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_BG").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_BG").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_SI").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_SI").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_HR").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_HR").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_MK").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_MK").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_BA").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_BA").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_RS").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_RS").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_NL").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_NL").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_IT").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_IT").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_PL").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_PL").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_CZ").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_CZ").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_SK").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_SK").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_LV_RO").ColumnEdit = myVal
        gvString.Columns("STRING_CUST_KURZ_RO").ColumnEdit = myVal

        gvString.Columns("STRING_CUST_DE").ColumnEdit = myWert
        gvString.Columns("STRING_CUST_GB").ColumnEdit = myWert
        gvString.Columns("STRING_CUST_FR").ColumnEdit = myWert
        gvString.Columns("KOMMENT").ColumnEdit = myWert
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToText.ItemClick,
    bbiexportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXlS.ItemClick, bbiExportToHTML.ItemClick,
    bbiExportToMHT.ItemClick, bbiExportToXLSX.ItemClick
        ' All seven export buttons share this handler, and e.Item tells c_grid.Export which format
        ' was clicked.
        c_grid.Export(gcString, gvString, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcString, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub F_A_STRINGS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button is taken to mean there are pending edits.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                ' Saving is attempted, and if the save button is still enabled afterwards the save
                ' did not finish, so the form stays open.
                Case MsgBoxResult.Yes : bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then e.Cancel = True : Return
                Case MsgBoxResult.No : bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel : e.Cancel = True : Return
            End Select
        End If
        ' The window position is stored only when closing actually proceeds, because every
        ' cancelling branch returns first.
        C_Position.SaveFormDX(Me)
    End Sub

#Region "Grid"

    ''' <summary>
    ''' The language list gets an extra first entry with value "ALL", whose caption is text 290 from
    ''' C_Loc. Each item uses Name as its value and Tag as its caption. Because of the insert the
    ''' list is never empty, so "ALL" is always preselected.
    ''' </summary>
    Private Sub FillRadioGrup()
        Dim Col As Collection = C_Loc.LoadColString(2, "290", "")
        Dim lList As List(Of MyList) = C_Uni.getLanguageList()
        lList.Insert(0, New MyList("ALL", 0, CStr(Col("290")), ""))

        For i = 0 To lList.Count - 1
            rgCountry.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(lList(i).Name, lList(i).Tag, True, lList(i).Name))
        Next
        If lList.Count > 0 Then rgCountry.EditValue = lList(0).Name
    End Sub

    '***Bearbeiten beim doppelklick ein Grid
    Private Sub gvString_DoubleClick(sender As Object, e As EventArgs) Handles gvString.DoubleClick
        ' Requires the edit button to be both enabled and visible. A hit test at the mouse
        ' position then makes sure that double-clicks on headers or empty space do not start
        ' editing.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim myView As GridView = CType(sender, GridView)
            Dim p As Point = myView.GridControl.PointToClient(MousePosition)
            Dim info As GridHitInfo = myView.CalcHitInfo(p)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvString_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvString.CustomDrawCell
        ' Negative row handles, such as group rows, are skipped.
        If e.RowHandle >= 0 Then
            With DirectCast(e.Cell, GridCellInfo)
                If Not e.Column.OptionsColumn.AllowEdit Then
                    .Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                    .Appearance.ForeColor = currentSkin.Colors.GetColor(CommonColors.WindowText)
                End If
            End With
        End If
    End Sub

    Private Sub gvString_RowCountChanged(sender As Object, e As EventArgs) Handles gvString.RowCountChanged
        ' Re-applies the current mode after the row count changes: when save is enabled (editing)
        ' this passes False, otherwise True.
        EnableButtons(Not bbiSpeichern.Enabled)
    End Sub

    Private Sub gvString_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvString.FocusedRowChanged
    End Sub

    Private Sub gvString_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvString.CellValueChanged
        ' Negative handles and the flag column itself are skipped. SetRowCellValue raises this
        ' event again, so without the field check it would call itself repeatedly. For example, an
        ' edit to STRING_CUST_DE on row 3 sets IS_CHANGED on row 3, and the second event for that
        ' flag returns here.
        If e.RowHandle < 0 OrElse e.Column.FieldName = "IS_CHANGED" Then Return
        gvString.SetRowCellValue(e.RowHandle, "IS_CHANGED", True)
    End Sub

#End Region

End Class
