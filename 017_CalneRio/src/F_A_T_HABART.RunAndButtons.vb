' Sets up the form before showing it modally: first the read-only flag, grid menu and action menu,
' then it loads the grid rows and restores the saved position. EnableButtons switches between
' browse mode (True) and edit mode (False).
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports JalviVia
Imports MidetorLocCore
Imports LanreTo
Imports MidetorNGgen

Partial Public Class F_A_T_HABART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcHabartDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' gvMem must exist before EnableButtons runs, since EnableButtons calls gvMem.SetValue. The
    ''' result depends only on pReadOnly.
    ''' </summary>
    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        gvMem = New C_GridView_Menu(gvHabart)
        C_Loc.LoadFormStrings(Me, True)
        Dim frmAction As New C_FormAction(Me)
        frmAction.InitCustomActionMenu()
        RefreshGrid(0)
        EnableButtons(True)
        C_Position.LoadFormDX(Me, gcHabart)
        ShowDialog()
        Return Not bolReadOnly
    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' The edit group box is enabled only in edit mode, the reverse of the toolbar.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and delete also need a focused row handle of zero or more.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvHabart.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvHabart.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then gvHabart.Focus()
    End Sub

End Class
