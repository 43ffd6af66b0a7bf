' Sets up the text-block dialog and switches its controls between browse and edit mode. Run stores
' the read-only flag, creates the grid menu helper gvMem, loads strings and the action menu, fills
' the grid, sets button states, applies the grid layout and then opens the form modally.
' EnableButtons is called with True for browsing and False while editing.
Imports LanviVo.C_Position
Imports ObraBex.C_Control
Imports ValvaLia.C_Control_Utils
Imports ValvaLia
Imports DevExpress.XtraEditors
Imports CalneRio.F_EXPORT_ASSUMPTION
Imports CalneRio.C_FormAction
Imports CalneRio.F_EXPORT_ROWLISTTABLE
Imports CalneRio.F_EXPORT_TEXT
Imports CalneRio.CF_MESSAGE
Imports MidetorLocCore.C_Loc
Imports JalviVia
Imports CalbeTra
Imports LanviVo
Imports JalviVia.C_Layout
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_TEXTBAUSTEIN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents badcTextBausDx As DevExpress.XtraBars.BarAndDockingController

#Region "Methods"

    Public Sub Run(pReadOnly As Boolean)
        bolReadOnly = pReadOnly
        ' gvMem must be created before EnableButtons runs, because EnableButtons calls
        ' gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvTextBaus)
        LoadFormStrings(Me, True)
        Dim CFA As New C_FormAction(Me)
        CFA.InitCustomActionMenu()
        RefreshGrid(0)
        EnableButtons(True)
        LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcTextBaus})
        ' ShowDialog blocks, so Run returns only after the form closes.
        ShowDialog()
    End Sub

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' The edit fields are enabled only while editing (pValue False).
        EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Non-short-circuit And still reads the ID cell when FocusedRowHandle is negative; the
        ' button stays off unless the focused row is a data row with a non-null ID.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvTextBaus.FocusedRowHandle >= 0 And Not IsDBNull(gvTextBaus.GetRowCellValue(gvTextBaus.FocusedRowHandle, "ID"))
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvTextBaus.FocusedRowHandle >= 0 And Not IsDBNull(gvTextBaus.GetRowCellValue(gvTextBaus.FocusedRowHandle, "ID"))

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        ' rgModul is read-only exactly when editing an existing row is offered.
        rgModul.ReadOnly = bbiBearbeiten.Enabled

        gvMem.SetValue(pValue)
    End Sub

#End Region
End Class
