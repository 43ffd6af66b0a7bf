' Sets up and shows the table as a modal ribbon dialog, then returns after it closes. Run stores
' the read-only flag, builds the grid menu and action menu, fills the grid, and restores the
' layout before opening. EnableButtons switches the toolbar between browsing and editing.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports JalviVia
Imports LanviVo
Imports MidetorLocCore.C_Loc
Imports JalviVia.C_Layout
Imports SDTRD_VB = LanreTo.SDTRD_VB
Imports DevExpress.XtraGrid
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_WEGEZUSTAND
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcT_WEGEZUSTANDDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        gvMem = New C_GridView_Menu(gvWegeZuStand)
        Call LoadFormStrings(Me, True)
        Dim frmAktion As New C_FormAction(Me)
        frmAktion.InitCustomActionMenu()

        ' Buttons are set after the grid is filled because Edit and Delete depend on the focused
        ' row.
        Call RefreshGrid(0)
        Call EnableButtons(True)

        Call C_Position.LoadFormDX(Me, {gcWegeZuStand})

        Me.ShowDialog()
        ' This is read after the dialog closes, so it reflects bolReadOnly at that point.
        Run = Not bolReadOnly
    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        Call EnabledGroupBoxDX(Not pValue, Me.gcWege)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' A row handle below zero means no data row is focused. With an empty grid, New stays
        ' enabled while Edit and Delete stay disabled.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvWegeZuStand.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvWegeZuStand.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        Call gvMem.SetValue(pValue)
        If pValue Then gvWegeZuStand.Focus()
    End Sub

End Class
