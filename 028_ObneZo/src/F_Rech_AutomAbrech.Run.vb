' Opens a billing form modally in one of two modes and ties its ribbon buttons to the state of two
' grids. Run stores the passed IDs in form fields, loads the tree and grids, then blocks in
' ShowDialog until the form closes. In "DRUCK" mode only the second split panel is shown, and the
' New button is hidden. getSelectedIDs is registered as the callback of the "RECH" custom ribbon
' action and turns checked gvMain rows into an ID list. EnableButtons sets button availability
' from the gvAbr focus, the alReadOnly table and the selection count.
Imports ObneZo.GridReporting
Imports JalviVia
Imports CalneRio
Imports LanviVo
Imports CalbeTra
Imports WfpLocCore
Imports WfpAI.AI

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Imports System.ComponentModel
Imports WfpNGrep.ReportRep
Imports CylaRa

Imports ObneZo.GridReporting.TreeGrid
Imports DevExpress.XtraGrid

Imports DevExpress.XtraPdfViewer
Imports WfpAI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Helpers


Partial Public Class F_Rech_AutomAbrech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Zeigt das Formular an
    ''' </summary>
    ''' <param name="pAction"></param>
    ''' <param name="pIdT_KatAdress">IdT_KatAdress Abrechnunbsliste</param>
    ''' <param name="pIdRechKopfAus">Rechnung Ausgabe (Druck)</param>
    ''' <returns></returns>
    Public Function Run(ByVal pAction As String, pIdT_KatAdress As Integer, pIdRechKopfAus As Integer) As Boolean
        Me.pAction = pAction
        IdT_KatAdress = pIdT_KatAdress
        IdRechKopfAus = pIdRechKopfAus
        refreshMem()


        InitModelle(-1)

        ' In print mode the tree is limited to the given address ID and the grid is filled at
        ' once; other modes pass 0 to refreshTreeview.
        If pAction = "DRUCK" Then
            refreshTreeview(IdT_KatAdress)
            RefreshGrid()

            InitReportsList(pIdT_KatAdress) ' Variante Berichte nur Abrechnungsliste
            bbiNeu.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Else
            refreshTreeview(0)
            bbiNeu.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        End If

        C_Loc.LoadFormStrings(Me, True)

        Dim FoAc As New C_FormAction(Me)
        FoAc.InitCustomActionMenu()
        FoAc.CustomRibbonAction("RECH", AddressOf getSelectedIDs)

        bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Never


        If pAction = "DRUCK" Then Me.Text = ColString("3311")

        ' Storno is offered only when the option is exactly 1.
        bbiStorno.Visibility = IIf(C_Optionen.GetNumber("STORNO_RECHNUNG") = 1, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        ValueData()
        EnableButtons()
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})

        If pAction = "DRUCK" Then
            SplitContainerControl1.PanelVisibility = SplitPanelVisibility.Panel2
        Else
            SplitContainerControl1.PanelVisibility = SplitPanelVisibility.Both
        End If
        ' Reset just before the modal call, so the returned value reflects only what happens while
        ' the dialog is open.
        bolChange = False

        ShowDialog()

        Return bolChange
    End Function

    Private Function getSelectedIDs() As String
        gvMain.CloseEditor()

        getSelectedIDs = ""
        ' cant use InStr -> ID needs to be put in ","
        For i As Integer = 0 To gvMain.RowCount - 1
            If gvMain.GetRowCellValue(i, "AUSWAHL") Then
                ' If rows with IDs 5 and 9 are checked, the result is "5,9".
                getSelectedIDs &= If(getSelectedIDs = "", "", ",") & gvMain.GetRowCellValue(i, "ID")
            End If
        Next
        ' With no row checked, the result falls back to the focused gvMain row, but only when both
        ' gvMain and gvAbr have a focused row; otherwise it is empty.
        If getSelectedIDs = "" Then
            If gvMain.FocusedRowHandle < 0 Then Return ""
            If gvAbr.FocusedRowHandle < 0 Then Return ""
            getSelectedIDs = gvMain.GetFocusedRowCellValue("ID")
        End If

    End Function

    Private Sub EnableButtons()
        ' Starts as read-only and stays so when nothing is focused or no alReadOnly entry matches
        ' the focused ID; each entry holds the ID at index 0 and the flag at index 1.
        Dim bolReadOnly As Boolean = True

        If Not gvAbr.FocusedRowHandle < 0 Then
            For i As Integer = 0 To alReadOnly.Count - 1
                If alReadOnly(i)(0).ToString = gvAbr.GetFocusedRowCellValue("ID").ToString Then
                    bolReadOnly = alReadOnly(i)(1)
                End If
            Next
        End If

        ' New stays usable with several lists selected even when the focused one is read-only.
        bbiNeu.Enabled = Not bolReadOnly OrElse gvAbr.SelectedRowsCount > 1
        bbiBearbeiten.Enabled = Not bolReadOnly AndAlso Not gvMain.FocusedRowHandle < 0 AndAlso Not gvAbr.SelectedRowsCount > 1
        bbiLoschen.Enabled = Not bolReadOnly AndAlso Not gvMain.FocusedRowHandle < 0 AndAlso Not gvAbr.SelectedRowsCount > 1
        bbiStorno.Enabled = Not bolReadOnly AndAlso Not gvMain.FocusedRowHandle < 0 AndAlso Not gvAbr.SelectedRowsCount > 1
        rpgAktionen2.Enabled = gvAbr.SelectedRowsCount <= 1
        rpgOpenForm.Enabled = gvAbr.SelectedRowsCount <= 1
        bsiRepTemplate.Enabled = gvAbr.SelectedRowsCount <= 1
        rpgVersandmodul.Visible = C_VersandMail.IsModuleVisible()

        bbiVersandMailDruck.Enabled = Not bolReadOnly
        bbiVersandMailDruckBckg.Enabled = Not bolReadOnly

        bbiClose.Enabled = True
        bbiExport.Enabled = True
        bbiPrintPreview.Enabled = True

        ' Selecting more than one row switches the grid to check-box selection, and it reverts to
        ' plain row selection once the selection drops to one row or none.
        gvAbr.OptionsSelection.MultiSelectMode = IIf(gvAbr.SelectedRowsCount <= 1, DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect, DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect)

    End Sub
End Class
