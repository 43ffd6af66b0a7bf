' Sets up the tax-type form, loads its grid data and shows it modally in browse mode.
' EnableButtons switches between browse mode (True: new, edit, delete, close, export and print
' enabled, detail group box disabled) and edit mode (False: only save and cancel, group box
' enabled). Run returns the inverse of the read-only flag once the dialog closes.
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia

Partial Public Class F_A_T_STEUERART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcT_SteuerartDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region "Varibles"

#End Region

#Region "Structures"


#End Region

#Region "Properties"


#End Region

#Region "Services"


#End Region

#Region "Methods"

    ''' <summary>
    ''' Show
    ''' </summary>
    ''' <param name="pReadOnly">True/False</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        ' gvMem must exist before EnableButtons runs, because EnableButtons calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvSteuer)

        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim action As New C_FormAction(Me)
        action.InitCustomActionMenu()

        ' Get data
        RefreshGrid(0)

        EnableButtons(True)

        ' Display Data
        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcSteuer})
        ' Blocks until the dialog closes, so the line below reads the flag's final value.
        MyBase.ShowDialog()

        Run = Not bolReadOnly
    End Function

    ''' <summary>
    ''' Set buttons depending on result
    ''' </summary>
    ''' <param name="pValue">active/inactive</param>
    ''' <remarks></remarks>
    Private Sub EnableButtons(pValue As Boolean)
        'Panel Aktionen
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcSteuerart)
        'Aktionen
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and delete also need a focused row; a negative handle means no data row is focused.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvSteuer.FocusedRowHandle >= 0
        ' Save and cancel are only enabled in edit mode, the reverse of the browse actions.
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvSteuer.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)
        ' The grid regains focus only when returning to browse mode.
        If pValue Then gvSteuer.Focus()
    End Sub


#End Region

End Class
