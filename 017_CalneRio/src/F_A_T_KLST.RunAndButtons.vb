' Opens the list form as a modal dialog and switches its ribbon buttons between a browse state and
' an edit state. Run sets bolReadOnly and gvMem before calling EnableButtons, which reads both.
Imports DevExpress.XtraExport
Imports SoltaRo.JALVEVIAFunctions
Imports CalbeTra
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports JalviVia
Imports ObraBex
Imports LanviVo
Imports MidetorLocCore
Imports LanreTo

Partial Public Class F_A_T_KLST
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcKLSTDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        gvMem = New C_GridView_Menu(gvKLST)

        C_Loc.LoadFormStrings(Me, True)

        Dim objAC As New C_FormAction(Me)
        objAC.InitCustomActionMenu()

        Call RefreshGrid(0)
        Call EnableButtons(True)

        Call C_Position.LoadFormDX(Me, {gcKLST})

        ShowDialog()

        ' The result is the inverse of bolReadOnly as it stands when the dialog closes.
        Return Not bolReadOnly
    End Function

    ''' <summary>
    ''' When pValue is True (browse), the gcMain controls are disabled and only bbiSpeichern and
    ''' bbiAbbrechen are off; False reverses this.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' A negative FocusedRowHandle, as on an empty grid or a group row, keeps edit and delete
        ' disabled.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvKLST.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvKLST.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)

        ' Focus goes back to the grid only on returning to browse.
        If pValue Then gvKLST.Focus()
    End Sub
End Class
