' Opens a modal dialog for cost types (KLR Kostenart) and switches it between browse mode and edit
' mode. Run prepares the form, loads the group list, fills the grid and sets the buttons before
' showing it. The read-only flag passed to Run keeps New, Edit and Delete disabled.
Imports LanviVo
Imports JalviVia
Imports CalbeTra
Imports ObraBex
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_A_T_KLR_KOSTENART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcKostenartDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu


    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        ' Must be created before EnableButtons, which calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvKostenart)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim actionManager = New C_FormAction(Me)
        actionManager.InitCustomActionMenu()

        Call ValueData()
        Call RefreshGrid(0)
        Call EnableButtons(True)

        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcKostenart})

        ' Blocks until the dialog closes; the result is then the inverse of bolReadOnly.
        Me.ShowDialog()

        Return (Not bolReadOnly)

    End Function

    Private Sub ValueData()

        ' Lists only groups tied to the T_KLR_KOSTENART table that are not flagged UNZULASSIG, in
        ' LDNR order.
        Call C_Comm.uchSQL(uchKLRGruppe, " SELECT T_KLR_GRUPPE.ID,T_KLR_GRUPPE.NUMMER,T_KLR_GRUPPE.LANG " &
                                         " FROM T_KLR_GRUPPE " &
                                         " INNER JOIN T_KLR_TABELLE ON T_KLR_TABELLE.ID = T_KLR_GRUPPE.ID_T_KLR_TABELLE" &
                                         " AND T_KLR_TABELLE.TABELLE ='T_KLR_KOSTENART'" &
                                         " WHERE T_KLR_GRUPPE.UNZULASSIG = 0" &
                                         " ORDER BY T_KLR_GRUPPE.LDNR")

    End Sub

    Private Sub EnableButtons(ByVal Value As Boolean)

        ' The detail fields are enabled only in edit mode (Value False).
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And Value
        ' Editing needs a focused data row (handle 0 or higher); read-only mode disables it even
        ' while browsing.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvKostenart.FocusedRowHandle >= 0
        ' Save and Cancel are offered only while editing.
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = Not bolReadOnly And Value And gvKostenart.FocusedRowHandle >= 0
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        gvMem.SetValue(Value)

        If Value = True Then
            gvKostenart.Focus()
        End If

    End Sub


End Class
