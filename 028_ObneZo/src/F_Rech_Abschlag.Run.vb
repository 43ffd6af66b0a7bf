' Shows and edits the deduction lines of one wood invoice position in a modal dialog. Run loads
' the position's header key, quantity and price, sets up the grid columns and opens the form in
' view mode. Edit, Save and Cancel switch between view and edit mode through EnableButtons. Save
' writes the grid back, reusing existing line IDs and deleting the rest, and Run returns whether a
' save happened.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio

Partial Public Class F_Rech_Abschlag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcData As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Returns True only if Save completed at least once before the dialog was closed.
    ''' </summary>
    Public Function Run(ByVal pIdRechHolz As Integer, pReadonly As Boolean) As Boolean
        bolReadOnly = pReadonly
        IdRechHolz = pIdRechHolz

        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        Dim strTrans As Collection = C_Loc.LoadColString(2, "575,723,2260,725,2636", "")

        Dim tblData As DataTable
        ' MAX over the left join gives one row per position; ID is NULL when no deduction header
        ' is linked yet.
        tblData = C_Data.Table($"SELECT RECH_HOLZ.ID_RECH_KOPF,MAX(RECH_HOLZ_HAB.ID_RECH_HOLZ_ABSCHLAG_KOPF) AS ID FROM RECH_HOLZ LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_HOLZ = RECH_HOLZ.ID WHERE RECH_HOLZ.ID = {IdRechHolz} GROUP BY RECH_HOLZ.ID_RECH_KOPF")
        IdRechKopf = tblData.Rows(0).Item("ID_RECH_KOPF").ToString
        ' Prefixing "0" turns a NULL ID (empty string) into "0" and leaves a real ID's value
        ' unchanged, e.g. "0" & "57" gives "057", which compares as 57.
        IdRechHolzAbschlagKopf = $"0{tblData.Rows(0).Item("ID").ToString}"
        tblData = Nothing

        tblData = C_Data.Table($"SELECT RECH_HOLZ.MENGE,T_ME.KURZ ME,RECH_HOLZ.PREIS FROM RECH_HOLZ LEFT JOIN T_ME ON T_ME.ID = RECH_HOLZ.ID_T_ME  WHERE RECH_HOLZ.ID = {IdRechHolz}")

        lcPreis.Text = strTrans("725")
        ucnPreis.Value = c_format.to_string(tblData.Rows(0).Item("PREIS"), "#,##0.00")

        lcMenge.Text = strTrans("575")
        lcEinheit.Text = tblData.Rows(0).Item("ME").ToString
        ucnMenge.Value = c_format.to_string(tblData.Rows(0).Item("MENGE"), "#,##0.000")

        ' Empty formatted values fall back to 0 so the stored quantity and price are always
        ' numeric.
        decMenge = IIf(ucnMenge.Value = "", 0, ucnMenge.Value)
        decPreis = IIf(ucnPreis.Value = "", 0, ucnPreis.Value)

        tblData = Nothing

        colABSCHLAG.Caption = strTrans("2260")
        colME.Caption = strTrans("723")
        colBetrag.Caption = strTrans("725") & "[€]"
        colText.Caption = strTrans("2636")

        colABSCHLAG.ColumnEdit = C_GridDX.FormatColNum("-###,##0.00")
        AddHandler DirectCast(colABSCHLAG.ColumnEdit, RepositoryItemCalcEdit).Validating, AddressOf valid_All
        ' Unit choices for a deduction are fixed here: 1 = Eur, 2 = %, 3 = Eur/Einh.
        colME.ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT 1 AS ID,'Eur' AS KURZ,'Euro' AS LANG UNION ALL SELECT 2,'%','Prozent' UNION ALL SELECT 3,'Eur/Einh.','Euro/Einheit' ORDER BY ID"))
        AddHandler DirectCast(colME.ColumnEdit, RepositoryItemLookUpEdit).KeyDown, AddressOf KeyDown1
        AddHandler DirectCast(colME.ColumnEdit, RepositoryItemLookUpEdit).EditValueChanged, AddressOf EditValueChanged
        colBetrag.ColumnEdit = C_GridDX.FormatColNum("-###,###,##0.00")
        ' The amount is never typed in; the column is only displayed.
        C_GridDX.ColumnReadOnly(colBetrag)

        colText.ColumnEdit = C_GridDX.FormatColText(250)

        ' The form starts in view mode; editing needs the Edit button, which read-only mode keeps
        ' disabled.
        RefreshGrid()
        EnableButtons(True)

        C_Position.LoadFormDX(Me, gcMain)
        _bolChange = False
        ShowDialog()
        Return _bolChange
    End Function

    ''' <summary>
    ''' True means view mode: the grid and group box are locked and only Edit and Close work. False
    ''' means edit mode, with Add, Delete, Save and Cancel enabled.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, grForm)
        gvMain.OptionsBehavior.Editable = Not pValue
        bbiAdd.Enabled = Not pValue
        bbiDelete.Enabled = Not pValue
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue
        If pValue Then grForm.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Commits the cell being edited so its value is in the DataRow before validation.
        gvMain.CloseEditor()

        bolSave = True

        Dim bolNotOk As Boolean = True
        ' A row fails if any of WERT, WERT_TYP or BEZEICHNUNG is empty; the first failure stops
        ' both loops.
        For idx As Integer = 0 To gvMain.RowCount - 1
            For idx1 As Integer = 0 To gvMain.Columns.Count - 1
                Dim row As DataRow = gvMain.GetDataRow(gvMain.GetRowHandle(idx))
                If (row.Item("WERT").ToString = "") Or (row.Item("WERT_TYP").ToString = "") Or (row.Item("BEZEICHNUNG").ToString = "") Then
                    bolNotOk = False
                    Exit For
                End If
            Next
            If bolNotOk = False Then Exit For
        Next

        ' On failure the form stays in edit mode and nothing is written.
        If bolNotOk = False Then
            C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Warning, "", "")
            bolSave = False
            Exit Sub
        End If
        bolSave = False

        ' An empty grid removes the whole deduction: the link on the position is cleared and
        ' dependent RECH_HOLZ rows are deleted before the lines and header they reference.
        If gvMain.RowCount = 0 Then
            If Not (IdRechHolzAbschlagKopf = 0) Then
                C_Data.ExecuteSQL($"UPDATE RECH_HOLZ_HAB SET ID_RECH_HOLZ_ABSCHLAG_KOPF = NULL WHERE ID_RECH_KOPF = {IdRechKopf} AND ID_RECH_HOLZ = {IdRechHolz}")
                C_Data.Table($"DELETE FROM RECH_HOLZ WHERE ID_RECH_HOLZ_ABSCHLAG IN (SELECT ID FROM RECH_HOLZ_ABSCHLAG WHERE ID_RECH_HOLZ_ABSCHLAG_KOPF = {IdRechHolzAbschlagKopf})")
                C_Data.Table("wfp_RECH_HOLZ_ABSCHLAG_DEL", C_Data.ParBindInt32("pID_RECH_HOLZ_ABSCHLAG_KOPF", IdRechHolzAbschlagKopf))
                C_Data.Table("wfp_RECH_HOLZ_ABSCHLAG_KOPF_DEL", C_Data.ParBindInt32("pID", IdRechHolzAbschlagKopf))
                ' Resetting to 0 makes the next save with rows create a new header.
                IdRechHolzAbschlagKopf = 0
            End If
        Else
            ' Existing line IDs in ascending order; they are reused by grid position.
            Dim tblData As DataTable = C_Data.Table($"SELECT ID FROM RECH_HOLZ_ABSCHLAG WHERE ID_RECH_HOLZ_ABSCHLAG_KOPF = {IdRechHolzAbschlagKopf} ORDER BY ID")

            ' Without a header, one is created for this invoice head and linked to the position
            ' before any line is written.
            If IdRechHolzAbschlagKopf = 0 Then
                LanviVo.C_Layout.ExecuteFormatSQL("RECH_HOLZ_ABSCHLAG_KOPF", "ID", IdRechHolzAbschlagKopf, {{"ID_RECH_KOPF", IdRechKopf}})
                C_Data.ExecuteSQL($"UPDATE RECH_HOLZ_HAB SET ID_RECH_HOLZ_ABSCHLAG_KOPF = {IdRechHolzAbschlagKopf} WHERE ID_RECH_KOPF = {IdRechKopf} AND ID_RECH_HOLZ = {IdRechHolz}")
            End If

            Dim tmpId As Integer
            Dim tmpRow As DataRow

            ' Each grid row takes the next unused existing ID, or 0 once they run out. With 3
            ' stored IDs and 2 grid rows, the first two are updated and the third stays in
            ' tblData.
            For idx As Integer = 0 To gvMain.RowCount - 1
                tmpId = 0
                If tblData.Rows.Count Then
                    tmpId = tblData.Rows(0)(0)
                    tblData.Rows.Remove(tblData.Rows(0))
                End If
                tmpRow = gvMain.GetDataRow(gvMain.GetRowHandle(idx))
                LanviVo.C_Layout.ExecuteFormatSQL("RECH_HOLZ_ABSCHLAG", "ID", tmpId,
                {
                    {"ID_RECH_HOLZ_ABSCHLAG_KOPF", IdRechHolzAbschlagKopf},
                    {"WERT", tmpRow.Item("WERT")},
                    {"WERT_TYP", tmpRow.Item("WERT_TYP")},
                    {"BEZEICHNUNG", tmpRow.Item("BEZEICHNUNG")}
                 }
                )
            Next

            ' IDs still left were not reused; their dependent RECH_HOLZ rows go first, then the
            ' line itself.
            For idx As Integer = 0 To tblData.Rows.Count - 1
                C_Data.ExecuteSQL("DELETE FROM RECH_HOLZ WHERE ID_RECH_HOLZ_ABSCHLAG = @ID", {C_Data.ParBindInt32("ID", tblData.Rows(idx)(0))})
                C_Data.Table("DELETE FROM RECH_HOLZ_ABSCHLAG WHERE ID = " & tblData.Rows(idx)(0))
            Next
        End If

        RefreshGrid()

        _bolChange = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Reloading the grid discards unsaved edits.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        RefreshGrid()
    End Sub
End Class
