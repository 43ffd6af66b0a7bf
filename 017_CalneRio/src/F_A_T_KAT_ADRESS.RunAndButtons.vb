' Shows this form as a modal dialog after filling its three lookup editors and its grid, and
' switches the ribbon buttons between a browse state and an edit state. Run sets the read-only
' flag and creates the grid menu first, because EnableButtons reads both. It then loads the data
' and blocks in ShowDialog until the form closes.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports WfpLocCore
Imports WfpLocGl
Imports ObraBex
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports Microsoft.Data.SqlClient
Imports WfpNGgen

Partial Public Class F_A_T_KAT_ADRESS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub Run(ByVal pReadOnly As Boolean)
        bolReadOnly = pReadOnly

        ' This must exist before EnableButtons runs, since that method calls gvMenu.SetValue.
        gvMenu = New JalviVia.C_GridView_Menu(gvKatAdr)

        C_Loc.LoadFormStrings(Me, True)
        Dim Action As New C_FormAction(Me)
        Action.InitCustomActionMenu()
        ValueData()
        RefreshGrid(0)
        EnableButtons(True)
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcKatAdr})

        ShowDialog()
    End Sub

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' The edit group is enabled only when pValue is False, which is edit mode.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcKatAdress)
        ' A record being created counts as editable. Otherwise the focused row's IST_BEARBEITBAR
        ' flag decides, and no focused row means not editable.
        If bbiNeu.Tag = "NEW" Then
            istBearbeitbar = True
        ElseIf gvKatAdr.GetDataRow(gvKatAdr.FocusedRowHandle) IsNot Nothing AndAlso gvKatAdr.GetDataRow(gvKatAdr.FocusedRowHandle)("IST_BEARBEITBAR") = True Then
            istBearbeitbar = True
        Else
            istBearbeitbar = False
        End If

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and Delete also need a focused data row; a row handle below zero means there is
        ' none.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvKatAdr.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And istBearbeitbar And gvKatAdr.FocusedRowHandle >= 0

        bbiInfo.Enabled = pValue
        bbiHistorie.Enabled = pValue
        bbiClose.Enabled = pValue

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMenu.SetValue(pValue)

        If pValue = True Then gvKatAdr.Focus()
    End Sub

    Private Sub ValueData()
        ' Each lookup lists only rows with UNZULASSIG = 0, ordered by LDNR. The third query also
        ' treats a NULL UNZULASSIG as 0.
        C_Comm.uchSQL(uchBahnTyp, "SELECT T_BAHN_KAT.ID, T_BAHN_KAT.KURZ, T_BAHN_KAT.LANG  FROM T_BAHN_KAT WHERE T_BAHN_KAT.UNZULASSIG = 0 ORDER BY T_BAHN_KAT.LDNR")
        C_Comm.uchSQL(uchSteuerart, " SELECT T_STEUERART.ID, T_STEUERART.KURZ, T_STEUERART.LANG  FROM T_STEUERART WHERE T_STEUERART.UNZULASSIG = 0 ORDER BY T_STEUERART.LDNR")
        C_Comm.uchSQL(uchHabArt, "SELECT T_HABART.ID, T_HABART.KURZ, T_HABART.LANG FROM T_HABART WHERE ISNULL(T_HABART.UNZULASSIG,0)=0 ORDER BY T_HABART.LDNR")
    End Sub

End Class
