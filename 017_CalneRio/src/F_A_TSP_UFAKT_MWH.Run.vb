' Runs a modal grid form in read-only or writable mode. Run prepares state, strings, menus, data
' and layout before ShowDialog blocks. EnableButtons switches the controls between browse and edit
' mode.
Option Strict On
Imports LanviVo
Imports JalviVia
Imports WfpLocCore

Partial Public Class F_A_TSP_UFAKT_MWH
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcUfaktDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        ' Must be created before EnableButtons, which calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvUfakt)
        C_Loc.LoadFormStrings(Me, True)

        Dim xFormAction As New C_FormAction(Me)
        xFormAction.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)
        EnableButtons(True)

        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcUfakt})

        Me.ShowDialog()
        ' Negates bolReadOnly as it stands after the dialog closes.
        Return Not (bolReadOnly)
    End Function

    ''' <summary>
    ''' True means browse mode: the grid actions are on and Save/Cancel are off. False means edit
    ''' mode, the reverse. Read-only mode blocks every write action.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (pValue), gcMain)
        bbiNeu.Enabled = Not (bolReadOnly) And pValue
        ' Row-specific actions also need a focused data row, that is, a handle of 0 or more.
        bbiBearbeiten.Enabled = Not (bolReadOnly) And pValue And gvUfakt.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not (pValue)
        bbiAbbrechen.Enabled = Not (pValue)
        bbiLoschen.Enabled = Not (bolReadOnly) And pValue And gvUfakt.FocusedRowHandle >= 0
        bbiNeuUndKopie.Enabled = Not (bolReadOnly) And pValue And gvUfakt.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then gvUfakt.Focus()
    End Sub

End Class
