' Sets up the form, shows it as a modal dialog, and switches its ribbon buttons between browsing
' and editing. Run stores the read-only flag and builds the grid menu before calling
' EnableButtons(True), so the form always opens in browse mode.
Imports System.Reflection.Emit
Imports System.Runtime.Intrinsics
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo.C_Comm
Imports LanviVo.C_Position
Imports CalbeTra.C_TblHelp
Imports JalviVia.C_Layout
Imports JalviVia.C_TblHelp
Imports JalviVia.C_GridView_Layout
Imports JalviVia.C_GridView_Menu
Imports ObraBex.C_MessageBox
Imports MidetorLocCore.C_Loc
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_OBRINO_GEFAEHRDUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        isReadOnly = pReadOnly
        ' Must be created before EnableButtons, which calls gvMem.SetValue.
        gvMem = New JalviVia.C_GridView_Menu(gvData)
        LoadFormStrings(Me, True)
        Dim gridviewMenu As New C_FormAction(Me)
        gridviewMenu.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)
        EnableButtons(True)
        LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcData})
        Me.ShowDialog()
        ' The result is taken once the dialog has closed.
        Return Not isReadOnly
    End Function

    Private Sub ValueData()
        ' NULL in UNZULASSIG counts as allowed and NULL in STANDART as 0; rows come in LDNR order.
        uchSQL(uchMassnahmenart, "SELECT ID, KURZ, LANG, ISNULL(STANDART,0) _STANDART FROM T_OBRINO_MASSNAHMEN WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
    End Sub

    ''' <summary>
    ''' True gives browse mode, where gcMain is locked and Save and Cancel are off. False gives edit
    ''' mode, which reverses this.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not isReadOnly And pValue
        ' A negative handle, as on an empty grid, keeps Edit and Delete off.
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then gvData.Focus()
    End Sub
End Class
