' Opens the form as a modal dialog and switches it between browse mode and edit mode. The
' read-only flag set in Run also disables new, edit and delete.
Imports LanviVo.C_Position
Imports MidetorLocCore.C_Loc
Imports JalviVia
Imports JalviVia.C_Layout
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_GEMEINDE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcGemeinde As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Blocks until the dialog closes, then returns the negated read-only flag.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        ' Must exist before EnableButtons, which calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvGemeinde)
        LoadFormStrings(Me, True)
        Dim formAction As New C_FormAction(Me)
        formAction.InitCustomActionMenu()
        Call ValueData()
        RefreshGrid(0)
        EnableButtons(True)
        LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcGemeinde})
        MyBase.ShowDialog()
        Return Not bolReadOnly
    End Function

    ''' <summary>
    ''' True is browse mode, with gcMain disabled and save and cancel off; False is edit mode, the
    ''' reverse.
    ''' </summary>
    Private Sub EnableButtons(Optional pValue As Boolean = True)
        EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and delete also need a FocusedRowHandle of zero or more.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvGemeinde.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvGemeinde.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then gvGemeinde.Focus()
    End Sub
End Class
