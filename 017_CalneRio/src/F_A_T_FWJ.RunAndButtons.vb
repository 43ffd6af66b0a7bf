' Opens the grid form modally in browse mode and switches its ribbon buttons between browsing and
' editing. Run sets the read-only flag and the grid menu helper before EnableButtons reads them.
Partial Public Class F_A_T_FWJ
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcFWJDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Sub Run(ByVal pReadonly As Boolean)
        bolReadonly = pReadonly
        gvMem = New JalviVia.C_GridView_Menu(gvFWJ)
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim clsFrmAction As New C_FormAction(Me)
        clsFrmAction.InitCustomActionMenu()
        RefreshGrid(0)
        EnableButtons(True)
        LanviVo.C_Position.LoadFormDX(Me, {gcFWJ})
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' True browses with the group box locked; False unlocks it and leaves only the Save and Cancel
    ''' buttons enabled.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcForstWJ)

        bbiNeu.Enabled = Not bolReadonly And pValue
        ' Edit and Delete need a focused data row; an empty grid gives a negative handle.
        bbiBearbeiten.Enabled = Not bolReadonly And pValue And gvFWJ.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadonly And pValue And gvFWJ.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)

        If pValue Then
            gvFWJ.Focus()
        End If
    End Sub

End Class
