' Edits the deduction lines (RECH_ABSCHLAG rows) of one invoice header in a DevExpress grid. Run
' sets up captions and cell editors, loads per-type flags into colErr, builds strID_T_MWST and
' strRelation, and then either shows the stored lines in view mode or opens straight into edit
' mode. EnableButtons switches between view mode, where bbiClose is enabled, and edit mode, where
' the grid and the add and delete buttons are active. Saving checks every row, writes the grid
' rows over the existing ids, deletes ids left over, reloads the grid and sets bolChange.
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio
Imports JalviVia


Partial Public Class ucAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Run resets this to False, and only a completed save sets it to True, so it tells the host
    ''' whether anything was written since the last Run.
    ''' </summary>
    Public ReadOnly Property bolChange As Boolean
        Get
            Return _bolChange
        End Get
    End Property

    ''' <summary>
    ''' EnableButtons disables bbiClose only in edit mode, so this is True exactly after
    ''' EnableButtons(False).
    ''' </summary>
    Public ReadOnly Property IsEditing As Boolean
        Get
            Return Not bbiClose.Enabled
        End Get
    End Property

    ''' <summary>
    ''' pReadOnly keeps every entry into edit mode disabled. With pEdit True the control opens in
    ''' edit mode and skips InitModelle and RefreshGrid, so the grid is not loaded by this call.
    ''' pIdRechKopf is only read.
    ''' </summary>
    Public Sub Run(ByRef pIdRechKopf As Integer, ByVal pReadOnly As Boolean, ByVal pEdit As Boolean)

        IdRechKopf = pIdRechKopf
        bolReadOnly = pReadOnly
        _bolChange = False
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        ' One call fetches all the listed text keys, and Loc is then indexed by key string.
        Dim Loc = C_Loc.LoadColString(2, "1262,1263,1264,1265,1266,1267,1268,1269,1270,1271,1665,1525,1527,1528,1530,2607,2612,3325,235,2536,2540", "")
        colLINE.Caption = Loc("1262")
        colSTATISTIK.Caption = Loc("1263")
        colSubSet.Caption = Loc("1264")
        colBEZEICHNUNG.Caption = Loc("1265")
        colWERT.Caption = Loc("1266")
        colMwstWieHolz.Caption = Loc("1267")
        colMwst.Caption = Loc("1266")
        colSkonto.Caption = Loc("1268")
        colWERT_LINE.Caption = Loc("1269")
        colWhen0Unterdrucken.Caption = Loc("2607")
        colErloesrelevant.Caption = Loc("3325")

        gbBasiswert.Caption = Loc("2612")
        gbMWST.Caption = Loc("1270")
        gbBetriebswirtschaft.Caption = Loc("1665")
        gbKonten.Caption = Loc("235")

        colKOSTENTRAEGER.Caption = Loc("1528")
        colTAETIGKEIT.Caption = Loc("1530")
        colKOSTENART.Caption = Loc("1527")
        colERLOSART.Caption = Loc("1525")
        colKontoAufwand.Caption = Loc("2540")
        colKontoErlos.Caption = Loc("2536")
        dtMWST = C_Data.Table("SELECT ID,KURZ FROM T_MWST ORDER BY LDNR")

        ' With text editing disabled the cell works only as a button, and clicks go to ribClick.
        Dim ribcl As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        ribcl.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        ribcl.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        AddHandler ribcl.ButtonClick, AddressOf ribClick
        gc1.ColumnEdit = ribcl
        colSTATISTIK.ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT ID,LANG FROM T_ABSCHLAG_TYP"))
        ' StatistikClick runs on every change of a row's deduction type, and UniHelp handles key
        ' presses in that lookup.
        AddHandler CType(colSTATISTIK.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).EditValueChanged, AddressOf StatistikClick
        AddHandler CType(colSTATISTIK.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).KeyDown, AddressOf UniHelp

        ' Collects the distinct VAT ids of the wood lines linked to this invoice as a comma list;
        ' for example, ids 3 and 5 give "3,5". The IIf stops a leading comma. The list stays empty
        ' in read-only mode or when no linked line has a VAT id.
        strID_T_MWST = ""
        If Not bolReadOnly Then
            Dim dtHolzMwst As DataTable = C_Data.Table("SELECT RECH_HOLZ.ID_T_MWST FROM RECH_HOLZ_HAB LEFT JOIN RECH_HOLZ ON RECH_HOLZ.ID = RECH_HOLZ_HAB.ID_RECH_HOLZ WHERE RECH_HOLZ.ID_T_MWST IS NOT NULL AND RECH_HOLZ_HAB.ID_RECH_KOPF = " & IdRechKopf & " GROUP BY RECH_HOLZ.ID_T_MWST")

            For i As Integer = 0 To dtHolzMwst.Rows.Count - 1
                strID_T_MWST = strID_T_MWST & IIf(strID_T_MWST = "", "", ",") & dtHolzMwst.Rows(i)(0)
            Next
            dtHolzMwst = Nothing
        End If
        colMwst.ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT ID,KURZ FROM T_MWST ORDER BY LDNR"))

        ' Cleared first, so a repeated Run rebuilds the flag set instead of adding the same type
        ' keys again.
        colErr.Clear()
        ' IST_BRUTTO_CALC comes out as 1 when the type sums a percentage (MENGE_AUS 'SUMME' with
        ' IST_PROZENT 1) or already has the flag set.
        Dim dtAbschlagDef As DataTable = C_Data.Table("SELECT ID,(CASE WHEN (MENGE_AUS = 'SUMME' AND IST_PROZENT = 1) OR IST_BRUTTO_CALC=1 THEN 1 ELSE 0 END) AS IST_BRUTTO_CALC,IST_SELEKTION,IST_BEZUGSZEILE,IST_SKONTO,IST_MWST FROM T_ABSCHLAG_TYP")

        For j As Integer = 0 To dtAbschlagDef.Rows.Count - 1
            ' Each entry is an array of five flags keyed by the type id as a string. The save
            ' check reads index 0, IST_BRUTTO_CALC, to decide whether WERT is required.
            colErr.Add(New Object() {dtAbschlagDef.Rows(j)("IST_BRUTTO_CALC"), dtAbschlagDef.Rows(j)("IST_SELEKTION"), dtAbschlagDef.Rows(j)("IST_BEZUGSZEILE"), dtAbschlagDef.Rows(j)("IST_SKONTO"), dtAbschlagDef.Rows(j)("IST_MWST")}, dtAbschlagDef.Rows(j)("ID").ToString, Nothing, Nothing)
        Next
        dtAbschlagDef = Nothing

        ' The subset column gets a glyph button captioned from key 1271, and clicks go to
        ' ribSelClick.
        Dim ribclSel As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        ribclSel.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        ribclSel.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        ribclSel.Buttons(0).Caption = Loc("1271")
        ribclSel.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
        AddHandler ribclSel.ButtonClick, AddressOf ribSelClick
        colSubSet.ColumnEdit = ribclSel
        colWERT.ColumnEdit = C_GridDX.FormatColNum("-###,##0.00")
        colBASISWERT_VON.ColumnEdit = C_GridDX.FormatColNum("-#,###,##0.000")
        ' Both range bounds share the valid_MengeAll validation handler.
        AddHandler CType(colBASISWERT_VON.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).Validating, AddressOf valid_MengeAll
        colBASISWERT_BIS.ColumnEdit = C_GridDX.FormatColNum("-#,###,##0.000")
        AddHandler CType(colBASISWERT_BIS.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).Validating, AddressOf valid_MengeAll

        colBEZEICHNUNG.ColumnEdit = C_GridDX.FormatColText(250)

        ' Forms the relation key from the address category type of this invoice; for example, type
        ' "K" gives "ABSCHLAG_K". Rows(0) needs the header to exist and to join to a category.
        strRelation = "ABSCHLAG_" & C_Data.Table("SELECT T_KAT_ADRESS.TYP FROM RECH_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS WHERE RECH_KOPF.ID = " & IdRechKopf).Rows(0)(0).ToString

        ' View mode loads the models and the stored lines, while edit mode leaves the grid as it
        ' is.
        If Not pEdit Then
            InitModelle()
            RefreshGrid()
        End If

        EnableButtons(Not pEdit)
    End Sub

    ''' <summary>
    ''' Value True means view mode and False means edit mode. The grid and its group box are
    ''' editable only in edit mode. Edit, reorder and model items need view mode and a writable
    ''' invoice, and save and cancel are available only in edit mode.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, grcoMain)
        gvMain.OptionsBehavior.Editable = Not Value

        sbAdd.Visible = Not Value
        sbDelete.Visible = Not Value

        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiUp.Enabled = Not bolReadOnly And Value
        bbiDown.Enabled = Not bolReadOnly And Value
        bbiModelle.Enabled = Not bolReadOnly And Value
        bsiModelle.Enabled = Not bolReadOnly And Value
        bbiClose.Enabled = Value

        If Value Then
            grcoMain.Focus()
        End If
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Pushes the value from the open cell editor into its DataRow, so the checks below see the
        ' last input.
        gvMain.CloseEditor()

        ' Raised only while the row checks run and lowered again on both exit paths.
        bolSave = True

        Dim OK As Boolean = True
        ' Every row needs a type and a description, and a row whose type has flag 0 set also needs
        ' WERT. The first failing row shows message FE-GL-10 and returns before anything is
        ' written.
        For i As Integer = 0 To gvMain.RowCount - 1
            For j As Integer = 0 To gvMain.Columns.Count - 1
                Dim dtRow As DataRow = gvMain.GetDataRow(gvMain.GetRowHandle(i))
                If dtRow("ID_T_ABSCHLAG_TYP").ToString = "" Or dtRow("BEZEICHNUNG").ToString = "" Then
                    OK = False
                ElseIf dtRow("WERT").ToString = "" AndAlso colErr.Contains(dtRow("ID_T_ABSCHLAG_TYP").ToString) AndAlso colErr(dtRow("ID_T_ABSCHLAG_TYP").ToString)(0) = True Then
                    OK = False
                End If
                If Not OK Then Exit For
            Next
            If Not OK Then Exit For
        Next
        If Not OK Then
            C_MssgBox.Meldung("FE-GL-10", ucMssgBoxTyp.Ok, "", "")
            bolSave = False
            Exit Sub
        End If

        bolSave = False

        ' Existing ids in ascending order, which are handed out to the grid rows from the front.
        Dim idList As New ArrayList
        Dim dt As DataTable = C_Data.Table("SELECT ID FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = " & IdRechKopf & " ORDER BY ID")
        For i As Integer = 0 To dt.Rows.Count - 1
            idList.Add(dt.Rows(i)("ID"))

        Next
        dt = Nothing
        ' Example: stored ids 7, 9 and 12 with two grid rows give row 0 the id 7 and row 1 the id
        ' 9, and 12 stays in idList for deletion. A grid row beyond the stored count gets tmpID 0
        ' as its key value.
        For i As Integer = 0 To gvMain.RowCount - 1
            Dim tmpID As Integer = 0
            If idList.Count <> 0 Then
                tmpID = idList(0)
                idList.Remove(idList(0))
            End If
            Dim dtRow As DataRow = gvMain.GetDataRow(gvMain.GetRowHandle(i))
            Dim drAS As DataRow
            ' Cost-accounting and account fields are copied from the row's T_ABSCHLAG template.
            ' Without a template the query uses id 0, and when nothing matches, an empty new row
            ' with the same columns supplies the values.
            Dim dtKonten As DataTable = C_Data.Table("SELECT ID_T_KLR_KOSTENTRAEGER,ID_T_KLR_TAETIGKEIT,ID_T_KLR_KOSTENART,ID_T_KLR_ERLOSART,ID_T_KONTO_AUFWAND,ID_T_KONTO_ERLOS FROM T_ABSCHLAG WHERE ID = " & IIf(dtRow("ID_T_ABSCHLAG").ToString = "", 0, dtRow("ID_T_ABSCHLAG")))
            If dtKonten.Rows.Count = 0 Then
                drAS = dtKonten.NewRow
            Else
                drAS = dtKonten.Rows(0)
            End If
            dtKonten = Nothing
            ' SKONTO, WHEN_0_UNTERDRUCK and ERLOESRELEVANT map DBNull and False to 0 and True to 1
            ' before writing.
            LanviVo.C_Layout.ExecuteFormatSQL("RECH_ABSCHLAG", "ID", tmpID,
            New Object(,) {{"ID_RECH_KOPF", IdRechKopf}, {"ID_T_ABSCHLAG_TYP", dtRow("ID_T_ABSCHLAG_TYP")}, {"ID_T_ABSCHLAG", dtRow("ID_T_ABSCHLAG")}, {"LINE", dtRow("LINE")}, {"BEZEICHNUNG", dtRow("BEZEICHNUNG")}, {"WERT", dtRow("WERT")}, {"WERT_LINE", dtRow("WERT_LINE")}, {"SUBSET_DEF", dtRow("SUBSET_DEF")}, {"MWST_WIE_HOLZ", IIf(dtRow("MWST_WIE_HOLZ"), 1, 0)}, {"ID_T_MWST", dtRow("ID_T_MWST")},
            {"SKONTO", IIf(Not IsDBNull(dtRow("SKONTO")) AndAlso dtRow("SKONTO"), 1, 0)},
            {"WHEN_0_UNTERDRUCK", IIf(Not IsDBNull(dtRow("WHEN_0_UNTERDRUCK")) AndAlso dtRow("WHEN_0_UNTERDRUCK"), 1, 0)},
            {"ERLOESRELEVANT", IIf(Not IsDBNull(dtRow("ERLOESRELEVANT")) AndAlso dtRow("ERLOESRELEVANT"), 1, 0)},
            {"BASISWERT_VON", dtRow("BASISWERT_VON")},
            {"BASISWERT_BIS", dtRow("BASISWERT_BIS")},
            {"ID_T_KLR_KOSTENTRAEGER", drAS("ID_T_KLR_KOSTENTRAEGER")},
            {"ID_T_KLR_TAETIGKEIT", drAS("ID_T_KLR_TAETIGKEIT")},
            {"ID_T_KLR_KOSTENART", drAS("ID_T_KLR_KOSTENART")},
            {"ID_T_KLR_ERLOSART", drAS("ID_T_KLR_ERLOSART")},
            {"ID_T_KONTO_AUFWAND", drAS("ID_T_KONTO_AUFWAND")},
            {"ID_T_KONTO_ERLOS", drAS("ID_T_KONTO_ERLOS")}})
        Next
        ' Ids left over after all grid rows are placed are removed, with their RECH_ABSCHLAG_HAB
        ' rows deleted before the RECH_ABSCHLAG row itself.
        For i As Integer = 0 To idList.Count - 1
            C_Data.ExecuteSQL("DELETE FROM RECH_ABSCHLAG_HAB WHERE ID_RECH_ABSCHLAG = " & idList(i))
            C_Data.ExecuteSQL("DELETE FROM RECH_ABSCHLAG WHERE ID = " & idList(i))
        Next

        ' Reloads from the database so the grid shows the stored state, then returns to view mode.
        RefreshGrid()
        _bolChange = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Reloading replaces the grid's table, which discards every unsaved edit.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        RefreshGrid()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Posts system command 61728 to the parent form for the handle of the control hosted in
        ' the widget document that holds this control. This needs Parent to be a WidgetContainer.
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(ParentForm, CType(CType(Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control.Parent.Handle, 61728)
    End Sub

    ''' <summary>
    ''' Loads every line of the invoice ordered by LINE. CHKSUBSET_DEF is 1 when SUBSET_DEF is set.
    ''' The left joins turn missing account or cost references into null numbers instead of dropping
    ''' the line, and assigning a new table discards any earlier grid state.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim strSQL As String = "SELECT RECH_ABSCHLAG.ID_T_ABSCHLAG_TYP,RECH_ABSCHLAG.ID_T_ABSCHLAG,RECH_ABSCHLAG.LINE,RECH_ABSCHLAG.BEZEICHNUNG,RECH_ABSCHLAG.WERT,RECH_ABSCHLAG.WERT_LINE,CAST(CASE WHEN RECH_ABSCHLAG.SUBSET_DEF IS NULL THEN 0 ELSE 1 END AS bit) AS CHKSUBSET_DEF,RECH_ABSCHLAG.SUBSET_DEF,RECH_ABSCHLAG.ID_T_MWST,RECH_ABSCHLAG.MWST_WIE_HOLZ,RECH_ABSCHLAG.SKONTO,RECH_ABSCHLAG.WHEN_0_UNTERDRUCK,RECH_ABSCHLAG.ERLOESRELEVANT,RECH_ABSCHLAG.BASISWERT_VON,RECH_ABSCHLAG.BASISWERT_BIS,RECH_ABSCHLAG.ID,T_KLR_KOSTENTRAEGER.NUMMER AS KOSTENTRAEGER,T_KLR_TAETIGKEIT.NUMMER AS TAETIGKEIT,T_KLR_KOSTENART.NUMMER AS KOSTENART,T_KLR_ERLOSART.NUMMER AS ERLOSART,T_KONTO_AUFWAND.NUMMER KONTO_AUFWAND,T_KONTO_ERLOS.NUMMER KONTO_ERLOS FROM RECH_ABSCHLAG LEFT JOIN T_KLR_KOSTENTRAEGER ON  T_KLR_KOSTENTRAEGER.ID = RECH_ABSCHLAG.ID_T_KLR_KOSTENTRAEGER LEFT JOIN T_KLR_TAETIGKEIT ON  T_KLR_TAETIGKEIT.ID = RECH_ABSCHLAG.ID_T_KLR_TAETIGKEIT LEFT JOIN T_KLR_KOSTENART ON  T_KLR_KOSTENART.ID = RECH_ABSCHLAG.ID_T_KLR_KOSTENART LEFT JOIN T_KLR_ERLOSART ON  T_KLR_ERLOSART.ID = RECH_ABSCHLAG.ID_T_KLR_ERLOSART LEFT JOIN T_KONTO T_KONTO_AUFWAND ON T_KONTO_AUFWAND.ID = RECH_ABSCHLAG.ID_T_KONTO_AUFWAND LEFT JOIN T_KONTO T_KONTO_ERLOS ON T_KONTO_ERLOS.ID = RECH_ABSCHLAG.ID_T_KONTO_ERLOS WHERE RECH_ABSCHLAG.ID_RECH_KOPF = " & IdRechKopf & " ORDER BY RECH_ABSCHLAG.LINE"
        gcMain.DataSource = C_Data.Table(strSQL)
    End Sub

End Class
