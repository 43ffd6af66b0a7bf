' Prepares this form and shows it as a modal dialog, switching its controls between a browsing
' state and an editing state. Run builds the grid menu, strings and action menu, refreshes the
' grid and restores layout before the blocking ShowDialog.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports MidetorLocCore
Imports LanreTo
Imports MidetorNGgen

Partial Public Class F_A_T_FBW_SCHICHT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        isReadOnly = pReadOnly

        ' Created before EnableButtons, which calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvData)
        C_Loc.LoadFormStrings(Me, True)

        Dim ca As New C_FormAction(Me)
        ca.InitCustomActionMenu()

        ValueData()

        RefreshGrid(0)

        EnableButtons(True)

        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcData})

        Me.ShowDialog()

        ' The result depends only on the read-only flag, not on what the user did in the dialog.
        Run = Not isReadOnly

    End Function

    Private Sub ValueData()

    End Sub

    ''' <summary>
    ''' True means browsing: the edit group box is disabled, and Edit and Delete also need a focused
    ''' row. False means editing, where only Save and Cancel are enabled.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not isReadOnly And pValue
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)

        If pValue Then
            gvData.Focus()
        End If

    End Sub

End Class
