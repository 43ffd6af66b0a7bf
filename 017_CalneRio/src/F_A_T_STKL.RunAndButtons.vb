' Run prepares the grid form, loads its data and shows it modally, while EnableButtons switches
' the ribbon buttons and the detail group between browse mode (True) and edit mode (False).
Imports LanviVo.C_Position
Imports LanviVo.C_Messages
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports MidetorLocCore.C_Loc
Imports LanviVo
Imports JalviVia
Imports ValvaLia
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_STKL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcSTKLDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        ' This must come before EnableButtons, which calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvSTKL)
        LoadFormStrings(Me, True)
        Dim clsFA As New C_FormAction(Me)
        clsFA.InitCustomActionMenu()
        ValueData()
        ' Loading the grid first lets EnableButtons see a real focused row.
        RefreshGrid(0)
        EnableButtons(True)
        Call LoadFormDX(CType(Me, XtraForm), {gcSTKL})
        ShowDialog()
        ' Returns True only when the form was opened writable.
        Run = Not bolReadOnly
    End Function

    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' A negative row handle means no row is focused, so editing is blocked.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvSTKL.FocusedRowHandle >= 0
        ' Save and Cancel are active only in edit mode.
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvSTKL.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then
            gvSTKL.Focus()
        End If
    End Sub

End Class
