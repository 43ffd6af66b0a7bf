' Shows a grid of records in a modal dialog. Run stores the read-only flag, creates the grid menu
' helper, loads form strings and the action menu, fills the grid, sets browse mode and applies the
' grid layout before showing the form. EnableButtons toggles browse mode (True) and edit mode
' (False), and reads bolReadOnly and gvMem, so Run must set them first.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraRichEdit
Imports LanviVo
Imports LanviVo.C_Position
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports MidetorLocCore
Imports JalviVia.C_Layout
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_WAEHRUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcWaehrungDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region "Menüeinstellungen"

    Public Sub Run(pReadOnly As Boolean)

        bolReadOnly = pReadOnly
        gvMem = New C_GridView_Menu(gvWaehrung)

        Call LoadFormStrings(Me, True)

        Dim FA As New C_FormAction(Me)
        Call FA.InitCustomActionMenu()

        ' Grid data is loaded before EnableButtons so that the focused row is present when it is
        ' checked.
        Call RefreshGrid(0)

        Call EnableButtons(True)

        Call LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcWaehrung})

        ' ShowDialog blocks, so Run returns only after the form closes.
        Me.ShowDialog()
    End Sub

    Private Sub EnableButtons(pValue As Boolean)

        ' The group box is editable only in edit mode, which is the reverse of the browse buttons.
        Call EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and delete need a focused row whose ID is not DBNull. Because VB's And does not
        ' short-circuit, GetRowCellValue is called even when the focused handle is negative.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvWaehrung.FocusedRowHandle >= 0 And Not IsDBNull(gvWaehrung.GetRowCellValue(gvWaehrung.FocusedRowHandle, "ID"))
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvWaehrung.FocusedRowHandle >= 0 And Not IsDBNull(gvWaehrung.GetRowCellValue(gvWaehrung.FocusedRowHandle, "ID"))
        bbiClose.Enabled = pValue

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        ' Keeps the grid menu's enabled state in step with browse mode.
        gvMem.SetValue(pValue)

    End Sub

#End Region

End Class
