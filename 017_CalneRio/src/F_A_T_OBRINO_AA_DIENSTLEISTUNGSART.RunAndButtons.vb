' Shows the form as a modal dialog and switches its ribbon buttons between browse mode and edit
' mode. Run stores the read-only flag before EnableButtons(True) reads it, then blocks in
' ShowDialog until the form closes.
Partial Public Class F_A_T_OBRINO_AA_DIENSTLEISTUNGSART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pReadOnly As Boolean) As Boolean

        isReadOnly = pReadOnly

        gvMem = New JalviVia.C_GridView_Menu(gvData)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim mHelper As New C_FormAction(Me)

        mHelper.InitCustomActionMenu()

        RefreshGrid(0)

        EnableButtons(True)

        LanviVo.C_Position.LoadFormDX(Me, gcData)
        Call ShowDialog()

        ' The result depends only on the flag passed in, not on what the user did in the dialog.
        Run = Not (isReadOnly)

    End Function

    Private Sub EnableButtons(pValue As Boolean)

        ' The group box is editable only in edit mode (pValue False), when Save and Cancel are the
        ' enabled buttons.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (pValue), gcMain)

        bbiNeu.Enabled = Not (isReadOnly) And pValue
        ' A negative FocusedRowHandle means no data row is focused, so Edit and Delete stay off.
        bbiBearbeiten.Enabled = Not (isReadOnly) And pValue And gvData.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not (pValue)
        bbiAbbrechen.Enabled = Not (pValue)
        bbiLoschen.Enabled = Not (isReadOnly) And pValue And gvData.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)
        If pValue Then gvData.Focus()

    End Sub
End Class
