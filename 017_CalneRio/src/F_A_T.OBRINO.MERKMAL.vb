' Runs a modal ribbon dialog that shows table records in a grid beside an editor group for one
' record, with ribbon buttons for new, edit, save, cancel, delete, export, print preview and
' close. Run takes the read-only flag, builds the grid menu helper and the lookup list, loads the
' grid and switches to browse mode before showing the dialog. EnableButtons switches between
' browse mode and edit mode, and it depends on the shared isReadOnly flag and on gvMem.
Imports ObraBex
Imports LanviVo
Imports JalviVia
Imports MidetorLocCore
Imports JalviVia.C_Layout
Imports LanviVo.C_Comm
Imports LanviVo.C_Position
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_OBRINO_MERKMAL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents rcTabelle As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbTbl As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccTabelleUnzulassig As ucCheckbox
    Friend WithEvents ucnTabelleLDNR As ucNumber
    Friend WithEvents ucnTabelleID As ucNumber
    Friend WithEvents uctTabelleLang As ucText
    Friend WithEvents uctTabelleKurz As ucText
    Friend WithEvents uccTabelleStandart As ucCheckbox
    Friend WithEvents gcData As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctTabelleNummer As ucText
    Friend WithEvents uchMassnahmenart As ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' isReadOnly is set by Run and read by EnableButtons and by Run's return value. gvMem wraps
    ''' gvData and must exist before EnableButtons runs, because EnableButtons calls gvMem.SetValue.
    ''' </summary>
    Private isReadOnly As Boolean, gvMem As C_GridView_Menu

    ''' <summary>
    ''' Returns the negation of isReadOnly once the dialog closes; for example, Run(True) returns
    ''' False unless isReadOnly changes while the dialog is open.
    ''' </summary>
    Public Overloads Function Run(pReadOnly As Boolean) As Boolean
        isReadOnly = pReadOnly
        gvMem = New C_GridView_Menu(gvData)
        LoadFormStrings(Me, True)
        Dim objAction As New C_FormAction(Me)
        objAction.InitCustomActionMenu()
        ValueData()
        RefreshGrid(0)
        ' Browse mode is set after the grid is loaded, so FocusedRowHandle reflects the loaded
        ' rows.
        EnableButtons(True)
        LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcData})
        ' ShowDialog blocks until the form closes, so the return line runs only after that.
        MyBase.ShowDialog()
        Return Not isReadOnly
    End Function

    Private Sub ValueData()
        ' The lookup lists only measures whose UNZULASSIG is null or 0, sorted by LDNR, and
        ' returns a null STANDART as 0 under the alias _STANDART.
        uchSQL(uchMassnahmenart, "SELECT ID, KURZ, LANG, ISNULL(STANDART,0) _STANDART FROM T_OBRINO_MASSNAHMEN WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
    End Sub

    ''' <summary>
    ''' A pValue of True means browse mode and False means edit mode; the editors in gcMain are
    ''' enabled only while editing.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not isReadOnly And pValue
        ' Edit and delete need a focused data row, so a negative row handle, as on an empty grid,
        ' disables them.
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0
        ' Save and cancel are the inverse of browse mode and ignore isReadOnly, so they are
        ' available whenever edit mode is entered.
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        ' On returning to browse mode, keyboard focus goes back to the grid.
        If pValue Then gvData.Focus()
    End Sub

End Class
