' Drives the dialog: Run stores the read-only flag, prepares the grid menu, fills the grid and
' opens the form modally, while EnableButtons switches the toolbar between browse mode (True) and
' edit mode (False). Run must set bolReadonly and create gvMenu before EnableButtons, which reads
' both.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports JaldeRio.C_ATExport
Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore.C_Loc
Imports LanviVo.C_Position
Imports LanviVo.C_Common
Imports JalviVia.C_Layout
Imports JalviVia.C_GridView_Menu
Imports MidetorNGgen.C_MassnahmeFct
Imports JaldeRio.C_Common
Imports WfpLocCore.C_Loc


Partial Public Class F_A_T_MASSNAHME
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMassnahmeDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu


    Public Sub Run(ByVal pReadonly As Boolean)
        bolReadonly = pReadonly
        gvMenu = New C_GridView_Menu(gvMassnahme)

        LoadFormStrings(Me, True)
        Dim clsAction = New C_FormAction(Me)
        clsAction.InitCustomActionMenu()
        
        RefreshGrid(0)
        EnableButtons(True)

        LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMassnahme})
        ' ShowDialog blocks until the form closes, so Run returns only then.
        Me.ShowDialog()

    End Sub

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' The group box is enabled only in edit mode, when pValue is False.
        EnabledGroupBoxDX(Not pValue, gcMassnahmen)
        bbiNeu.Enabled = (Not bolReadonly) And pValue
        ' Edit and delete also need a focused data row; a handle below zero, as with an empty
        ' grid, keeps them off.
        bbiBearbeiten.Enabled = (Not bolReadonly) And pValue And gvMassnahme.FocusedRowHandle >= 0

        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = (Not bolReadonly) And pValue And gvMassnahme.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue

        'Export
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMenu.SetValue(pValue)

        If pValue Then gvMassnahme.Focus()
        
    End Sub

End Class
