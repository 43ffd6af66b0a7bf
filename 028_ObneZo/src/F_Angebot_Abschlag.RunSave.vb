' Edits the list of deductions attached to one wood line of an offer. Run reads the line's
' quantity, unit and price, plus the newest deduction header linked through ANGEBOT_HOLZ_HAB, sets
' up the grid columns and shows the form modally. EnableButtons switches between view mode and
' edit mode; Bearbeiten enters edit mode, and Abbrechen and a successful Speichern return to view
' mode. Run returns _bolChange, which in this file is set true only by a completed save.
Imports DevExpress.XtraBars
Imports LanviVo
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports CalbeTra
Imports JalviVia.C_GridDX
Imports JalviVia.C_Layout
Imports DorlaVex.C_Data
Imports MidetorLocCore.C_Loc
Imports CalneRio
Imports Collection = Microsoft.VisualBasic.Collection

Partial Public Class F_Angebot_Abschlag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcData As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    'Angebot

    Public Function Run(pIdAngebotHolz As Integer, pReadonly As Boolean) As Boolean
        bolReadOnly = pReadonly
        IdAngebotHolz = pIdAngebotHolz

        LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        Dim strAuswahl As Collection = LoadColString(2, "575,723,2260,725,2636")

        ' GROUP BY gives one row for the offer line; Rows(0) assumes that line exists, so an
        ' unknown id throws here.
        Dim DtAngebotKopf As DataTable = Table("SELECT ANGEBOT_HOLZ.ID_ANGEBOT_KOPF,MAX(ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF) AS ID " +
                                               "FROM ANGEBOT_HOLZ LEFT JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ = ANGEBOT_HOLZ.ID " +
                                               "WHERE ANGEBOT_HOLZ.ID = " & IdAngebotHolz & " GROUP BY ANGEBOT_HOLZ.ID_ANGEBOT_KOPF")
        IdAngebotKopf = DtAngebotKopf.Rows(0)("ID_ANGEBOT_KOPF").ToString
        ' When no header is linked, MAX returns NULL, ToString gives an empty string, and the
        ' prefix turns it into "0". A real id such as 17 becomes "017", which still compares as 17
        ' against 0 later.
        IdAngebotHolzAbschlagKopf = "0" & DtAngebotKopf.Rows(0)("ID").ToString
        DtAngebotKopf = Nothing

        Dim DtAngebot As DataTable = Table("SELECT ANGEBOT_HOLZ.MENGE,T_ME.KURZ ME,ANGEBOT_HOLZ.PREIS " +
                                           "FROM ANGEBOT_HOLZ LEFT JOIN T_ME ON T_ME.ID = ANGEBOT_HOLZ.ID_T_ME  WHERE ANGEBOT_HOLZ.ID = " & IdAngebotHolz)
        lcPreis.Text = strAuswahl.Item("725")
        ucnPreis.Value = c_format.to_string(DtAngebot.Rows(0)("PREIS"), "#,##0.00")

        lcMenge.Text = strAuswahl.Item("575")
        lcEinheit.Text = DtAngebot.Rows(0)("ME").ToString
        ucnMenge.Value = c_format.to_string(DtAngebot.Rows(0)("MENGE"), "#,##0.000")
        ' An empty formatted value is stored as 0 instead of being converted.
        decMenge = IIf(ucnMenge.Value = "", 0, ucnMenge.Value)
        decPreis = IIf(ucnPreis.Value = "", 0, ucnPreis.Value)
        DtAngebot = Nothing

        colABSCHLAG.Caption = strAuswahl.Item("2260")
        colME.Caption = strAuswahl.Item("723")
        colBetrag.Caption = strAuswahl.Item("725") & "[€]"
        colText.Caption = strAuswahl.Item("2636")

        colABSCHLAG.ColumnEdit = FormatColNum("-###,##0.00")
        AddHandler CType(colABSCHLAG.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).Validating,
            AddressOf valid_All

        ' The unit column offers three fixed choices, ids 1 to 3: Eur, %, and Eur/Einh.
        colME.ColumnEdit = FormatLookUpEdit(Table("SELECT 1 AS ID,'Eur' AS KURZ,'Euro' AS LANG UNION ALL " +
            "SELECT 2,'%','Prozent' UNION ALL " +
            "SELECT 3,'Eur/Einh.','Euro/Einheit' ORDER BY ID"))
        AddHandler CType(colME.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).KeyDown,
            AddressOf KeyDown1
        AddHandler CType(colME.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).EditValueChanged,
            AddressOf EditValueChanged
        colBetrag.ColumnEdit = FormatColNum("-###,###,##0.00")
        ColumnReadOnly(colBetrag)

        colText.ColumnEdit = FormatColText(250)

        RefreshGrid()

        EnableButtons(True)
        LoadFormDX(Me, {gcMain})

        ' Reset after all setup, so that only a save made while the dialog is open can make Run
        ' return true.
        _bolChange = False

        ShowDialog()
        Return _bolChange
    End Function

    ''' <summary>
    ''' True means view mode: the grid is not editable and only Close, plus Bearbeiten when not
    ''' read-only, are enabled. False means edit mode and enables Add, Delete, Save and Cancel.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        EnabledGroupBoxDX(Not pValue, grcoMain)
        gvMain.OptionsBehavior.Editable = Not pValue
        bbiAdd.Enabled = Not pValue
        bbiDelete.Enabled = Not pValue
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue

        If pValue Then grcoMain.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
    End Sub


    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Commits the cell still being edited, so its value is part of the rows checked below.
        gvMain.CloseEditor()

        bolSave = True
        Dim bolOK As Boolean = True
        For i As Integer = 0 To gvMain.RowCount - 1
            For f As Integer = 0 To gvMain.Columns.Count - 1
                Dim DR As DataRow = gvMain.GetDataRow(gvMain.GetRowHandle(i))
                ' A row fails if any of value, value type or text is empty. The first failure
                ' leaves both loops, shows FE-GL-10 and keeps the form in edit mode with nothing
                ' written.
                If DR("WERT").ToString = "" Or
                   DR("WERT_TYP").ToString = "" Or
                   DR("BEZEICHNUNG").ToString = "" Then
                    bolOK = False

                    Exit For
                End If
            Next
            If Not bolOK Then Exit For
        Next
        If Not bolOK Then
            Meldung("FE-GL-10", ucMssgBoxTyp.Information)
            bolSave = False
            Exit Sub
        End If
        bolSave = False

        ' When the grid is empty, the header is removed child-first: unlink ANGEBOT_HOLZ_HAB,
        ' delete ANGEBOT_HOLZ rows that point at its deductions, then the deductions, then the
        ' header.
        If gvMain.RowCount = 0 Then
            'Den ganzem Kopf und alle drüntergeordneten Elemente löschen
            If IdAngebotHolzAbschlagKopf <> 0 Then
                ExecuteSQL("UPDATE ANGEBOT_HOLZ_HAB SET ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = NULL " +
                           "WHERE ID_ANGEBOT_KOPF = " & IdAngebotKopf & " AND " +
                           "ID_ANGEBOT_HOLZ = " & IdAngebotHolz)
                Table("DELETE FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_HOLZ_ABSCHLAG IN " +
                      "(SELECT ID FROM ANGEBOT_HOLZ_ABSCHLAG WHERE ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & IdAngebotHolzAbschlagKopf & ")")
                Table("DELETE FROM ANGEBOT_HOLZ_ABSCHLAG WHERE ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & IdAngebotHolzAbschlagKopf)
                Table("DELETE FROM ANGEBOT_HOLZ_ABSCHLAG_KOPF WHERE ID = " & IdAngebotHolzAbschlagKopf)

                IdAngebotHolzAbschlagKopf = 0
            End If
        Else
            ' Existing deduction ids are taken in ascending order and reused front to back for the
            ' grid rows.
            Dim dtHab As DataTable = Table("SELECT ID FROM ANGEBOT_HOLZ_ABSCHLAG WHERE ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & IdAngebotHolzAbschlagKopf & " ORDER BY ID")

            ' A header is created only when none is linked. The UPDATE that follows relies on
            ' ExecuteFormatSQL having filled IdAngebotHolzAbschlagKopf with the new id.
            If IdAngebotHolzAbschlagKopf = 0 Then
                ExecuteFormatSQL("ANGEBOT_HOLZ_ABSCHLAG_KOPF", "ID", IdAngebotHolzAbschlagKopf,
                                            {{"ID_ANGEBOT_KOPF", IdAngebotKopf}})

                ExecuteSQL("UPDATE ANGEBOT_HOLZ_HAB SET ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & IdAngebotHolzAbschlagKopf &
                           " WHERE ID_ANGEBOT_KOPF = " & IdAngebotKopf & " AND " + "ID_ANGEBOT_HOLZ = " & IdAngebotHolz)
            End If
            For i As Integer = 0 To gvMain.RowCount - 1
                Dim IdHab As Integer = 0
                ' Example: with stored ids 5, 8 and 9 and two grid rows, the rows are written to 5
                ' and 8, and 9 stays in dtHab. With four grid rows, rows three and four get IdHab
                ' 0.
                If dtHab.Rows.Count <> 0 Then
                    IdHab = dtHab.Rows(0)(0)
                    dtHab.Rows.Remove(dtHab.Rows(0))
                End If

                Dim DR As DataRow = gvMain.GetDataRow(gvMain.GetRowHandle(i))
                ExecuteFormatSQL("ANGEBOT_HOLZ_ABSCHLAG", "ID", IdHab,
                                            {{"ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF", IdAngebotHolzAbschlagKopf},
                                             {"WERT", DR("WERT")},
                                             {"WERT_TYP", DR("WERT_TYP")},
                                             {"BEZEICHNUNG", DR("BEZEICHNUNG")}})

            Next

            ' Ids not reused are deleted, and their dependent ANGEBOT_HOLZ rows are deleted first.
            For i As Integer = 0 To dtHab.Rows.Count - 1
                ExecuteSQL("DELETE FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_HOLZ_ABSCHLAG = @ID", {ParBindInt32("ID", dtHab.Rows(i)(0))})
                Table("DELETE FROM ANGEBOT_HOLZ_ABSCHLAG WHERE ID = " & dtHab.Rows(i)(0))
            Next
        End If

        RefreshGrid()
        _bolChange = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Unsaved grid edits are dropped by calling RefreshGrid; _bolChange is left as it was.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        RefreshGrid()
    End Sub


End Class
