' Loads delivery-note lines (LIEFERSCHEIN_WAREN) into the gcWaren grid, each joined to its
' WARENKATALOG item and to the delivery note's addresses, units, order numbers and position.
' RefreshGrid builds one SQL statement from a fixed select/join part and a WHERE clause taken from
' form state: ID_RECH_KOPF, strIdAclWhere and the checked entries of clbcWarenGr. C_Data.Table
' runs the statement, and its result becomes the grid's data source. The gvWaren columns then get
' captions from colString, and any column not listed is hidden. Last, the rows whose IDs are
' passed in are selected again.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports DorlaVex
Imports CalneRio.DErrorHandling
Imports MidetorNGgen
Imports MidetorNGrep
Partial Public Class F_WarenLiefer_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " RefreshGrid "
    ''' <summary>
    ''' Rebuilds the grid from the database on every call. pSelId is a comma-separated list of
    ''' WARENKATALOG IDs to select after the reload, such as "12,57". An empty string leaves the
    ''' grid's current selection as it is.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelId As String)

        ' The two inner joins keep only delivery-note lines that have a catalog item, so each row
        ' is one line, not one catalog item. A catalog item on several lines appears several
        ' times. Every other table is left-joined, so a missing unit, order, address or position
        ' gives NULL columns instead of dropping the row. The ADR table is joined once per role
        ' under its own alias. SQL_ADR_Name builds the display expression for each alias. The
        ' RK_LFS join puts "0" before ID_RECH_KOPF, so 42 becomes "=042", which SQL reads as 42.
        Dim sql_RefreshGrid As String = " SELECT WARENKATALOG.ID, WARENKATALOG.NUMMER, " &
                   " WARENKATALOG.KURZ, WARENKATALOG.ID_T_WAREN_GR,T_WAREN_GR.NUMMER AS WAREN_GR_NUMER, T_WAREN_GR.LANG AS T_WAREN_GR_LANG, WARENKATALOG.LANG, " &
                   " WARENKATALOG.BEZEICHNUNG, T_ME.KURZ T_ME_KURZ, " &
                   " WARENKATALOG.BEMERKUNG, WARENKATALOG.LDNR, WARENKATALOG.UNZULASSIG, WARENKATALOG.FAKTURA, WARENKATALOG.ID_USERS, WARENKATALOG.ID_USERS_ANDERUNG, WARENKATALOG.DATUM, WARENKATALOG.DATUM_ANDERUNG," &
                   " WARENKATALOG.ID_ACL, ACL.KURZ AS ACL_KURZ, ACL.LANG as ACL_LANG, WARENKATALOG.FREITEXT1, WARENKATALOG.FREITEXT2, WARENKATALOG.FREITEXT3, WARENKATALOG.FREITEXT4, WARENKATALOG.FREITEXT5, WARENKATALOG.FREINUM1, WARENKATALOG.FREINUM2, " &
                          " LIEFERSCHEIN.ID LI_ID, LW.ID LI_WAREN_ID,  LIEFERSCHEIN.NUMMER LI_NUMMER, LIEFERSCHEIN.NUMMER_AN LI_NUMMER_AN, LIEFERSCHEIN.NUMMER_EXTERN LI_NUMMER_EXTERN, LIEFERSCHEIN.NUMMER_DCN LI_NUMMER_DCN, ACL_ORG.KURZ AS LI_ACL_ORGKURZ, LIEFERSCHEIN.DATUM_LIEFERSCHEIN LI_DATUM_LIEFERSCHEIN ," &
                          " BEREITSMELDUNG.NUMMER AS BER_NR, TRANSPORTAUFTRAG.NUMMER AS TA_NUMMER, 	VERTRAG_KOPF.NUMMER AS VERTRAG_KOPF_NUMMER," &
                          SQL_ADR_Name("ADR_KUNDE") & "  ADR_KUNDE_KURZBEZEICHNUNG," &
                          SQL_ADR_Name("ADR_EINKAUFER") & " ADR_EINKAUFER_KURZBEZEICHNUNG," &
                          SQL_ADR_Name("ADR_LIEFERANT") & " ADR_LIEFERANT_KURZBEZEICHNUNG, " &
                          SQL_ADR_Name("ADR_SUBLIEFERANT") & " ADR_SUBLIEFERANT_KURZBEZEICHNUNG, " &
                          SQL_ADR_Name("ADR_LOGISTIKKOORDINATOR") & "  ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG," &
                          SQL_ADR_Name("ADR_LOGISTIKANSPRECHPARTNER") & "  ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG," &
                          SQL_ADR_Name("ADR_TRANSPORTER") & " ADR_TRANSPORTER_KURZBEZEICHNUNG, " &
                          SQL_ADR_Name("ADR_LIEFERUNG") & " ADR_LIEFERUNG_KURZBEZEICHNUNG," &
                          SQL_ADR_Name("ADR_FAHRER") & "  ADR_FAHRER_KURZBEZEICHNUNG,  " &
                          SQL_ADR_Name("ADR_FRACHTZAHLER") & " ADR_FRACHTZAHLER_KURZBEZEICHNUNG," &
                          SQL_ADR_Name("ADR_ERSTELLER") & "  ADR_ERSTELLER_KURZBEZEICHNUNG, " &
                          SQL_ADR_Name("ADR_ABHOLADRESSE") & "  ADR_ABHOLADRESSE_KURZBEZEICHNUNG," &
                          " ADR_LAGERPLATZ.LAGERNAME AS ADR_LAGERPLATZ_LAGERNAME," &
                            " dbo.GetCoordinate_Y(GEO_POSITION.GEO) as LATITUDE," &
                            " dbo.GetCoordinate_X(GEO_POSITION.GEO) AS LONGITUDE," &
                            " LIEFERSCHEIN.REVIER LI_REVIER," &
                            " LIEFERSCHEIN.HERKUNFT LI_HERKUNFT," &
                            " LIEFERSCHEIN.BELADEPUNKTE LI_BELADEPUNKTE," &
                            " LIEFERSCHEIN.IST_SNOWCHAINS LI_IST_SNOWCHAINS," &
                            " LIEFERSCHEIN.MENGE LI_MENGE," &
                            " LIEFERSCHEIN.RESTMENGE LI_RESTMENGE," &
                            " LIEFERSCHEIN.IST_VORFRACHT LI_IST_VORFRACHT ," &
                            " T_ME_LI.KURZ AS LI_T_ME_LI_KURZ," &
                            " T_ME_RM.KURZ AS LI_T_ME_RM_KURZ," &
                            " T_ME_VM.KURZ AS LI_T_ME_VM_KURZ," &
                            " LIEFERSCHEIN.BEMERKUNG LI_BEMERKUNG," &
                            " LW.ORDNUNG LW_ORDNUNG," &
                            " LW.NUMMER LW_NUMMER ," &
                            " LW.BEZEICHNUNG LW_BEZEICHNUNG," &
                            " LW.MENGE LW_MENGE," &
                            "T_ME_WAREN.KURZ LW_T_ME_WAREN_KURZ " &
                            " FROM LIEFERSCHEIN  INNER JOIN dbo.LIEFERSCHEIN_WAREN LW ON LIEFERSCHEIN.ID = LW.ID_LIEFERSCHEIN  INNER JOIN dbo.WARENKATALOG  ON LW.ID_WARENKATALOG_NUR_INFO = WARENKATALOG.ID" &
                            " LEFT JOIN ACL ON ACL.ID = WARENKATALOG.ID_ACL " &
                            " LEFT JOIN T_ME ON T_ME.ID = WARENKATALOG.ID_T_ME " &
                            " LEFT JOIN T_WAREN_GR ON T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR " &
                            " LEFT JOIN ACL ACL_ORG ON LIEFERSCHEIN.ID_ACL_ORG = ACL_ORG.ID " &
                            " LEFT JOIN TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID = LIEFERSCHEIN.ID_TRANSPORTAUFTRAG" &
                            " LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = LIEFERSCHEIN.ID_BEREITSMELDUNG" &
                            " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = TRANSPORTAUFTRAG.ID_VERTRAG_KOPF" &
                            " LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = LIEFERSCHEIN.ID_GEO_POSITION" &
                            " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART" &
                            " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = LIEFERSCHEIN.ID_ADR_KUNDE" &
                            " LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = LIEFERSCHEIN.ID_ADR_EINKAUFER" &
                            " LEFT JOIN ADR ADR_LIEFERANT ON ADR_LIEFERANT.ID = LIEFERSCHEIN.ID_ADR_LIEFERANT" &
                            " LEFT JOIN ADR ADR_SUBLIEFERANT ON ADR_SUBLIEFERANT.ID = LIEFERSCHEIN.ID_ADR_SUBLIEFERANT" &
                            " LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR ON ADR_LOGISTIKKOORDINATOR.ID = LIEFERSCHEIN.ID_ADR_LOGISTIKKOORDINATOR" &
                            " LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER ON ADR_LOGISTIKANSPRECHPARTNER.ID = LIEFERSCHEIN.ID_ADR_LOGISTIKANSPRECHPARTNER" &
                            " LEFT JOIN ADR ADR_TRANSPORTER ON ADR_TRANSPORTER.ID = LIEFERSCHEIN.ID_ADR_TRANSPORTER" &
                            " LEFT JOIN ADR ADR_LIEFERUNG ON ADR_LIEFERUNG.ID = LIEFERSCHEIN.ID_ADR_LIEFERUNG" &
                            " LEFT JOIN ADR ADR_FAHRER ON ADR_FAHRER.ID = LIEFERSCHEIN.ID_ADR_FAHRER" &
                            " LEFT JOIN ADR ADR_FRACHTZAHLER ON ADR_FRACHTZAHLER.ID = LIEFERSCHEIN.ID_ADR_FRACHTZAHLER" &
                            " LEFT JOIN ADR ADR_ERSTELLER ON ADR_ERSTELLER.ID= LIEFERSCHEIN.ID_ADR_ERSTELLER" &
                            " LEFT JOIN ADR ADR_ABHOLADRESSE ON ADR_ABHOLADRESSE.ID= LIEFERSCHEIN.ID_ADR_ABHOLADRESSE" &
                            " LEFT JOIN T_ME T_ME_WAREN ON T_ME_WAREN.ID = LW.ID_T_ME" &
                            " LEFT JOIN T_ME T_ME_LI ON T_ME_LI.ID = LIEFERSCHEIN.ID_T_ME" &
                            " LEFT JOIN T_ME T_ME_RM ON T_ME_RM.ID = LIEFERSCHEIN.ID_T_ME_RM " &
                            " LEFT JOIN T_ME T_ME_VM ON T_ME_VM.ID = LIEFERSCHEIN.ID_T_ME_VM " &
                            " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = LIEFERSCHEIN.ID_ADR_LAGERPLATZ " &
                            " LEFT JOIN RECH_KOPF RK_LFS on RK_LFS.ID =0" & ID_RECH_KOPF

        ' Base filter: the line has no ID_RECH_WAREN yet, the delivery note has no DATUM_STORNO,
        ' and the catalog item is not flagged UNZULASSIG (NULL counts as 0). The ACL fragment from
        ' C_Selection.ACL is added only when strIdAclWhere is non-empty. Otherwise no ACL
        ' restriction is applied.
        Dim sql_Where As String = " LW.ID_RECH_WAREN IS NULL AND " &
        "WARENKATALOG.ID IS NOT NULL AND " &
    "LIEFERSCHEIN.DATUM_STORNO IS NULL  AND ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 " & If(strIdAclWhere = "", "", C_Selection.ACL("WARENKATALOG", strIdAclWhere))

        ' Only lines with VERRECHENBAR = 1 pass, and NULL counts as 0. A line's own address or
        ' address category must be empty or match the RK_LFS header. If no header row matched the
        ' join, the RK_LFS columns are NULL and the comparisons are not true, so only lines with
        ' NULL ID_ADR and NULL ID_T_KAT_ADRESS remain.
        sql_Where += " AND ISNULL(LW.VERRECHENBAR,0) = 1 " &
                      " AND (LW.ID_ADR IS NULL OR LW.ID_ADR = RK_LFS.ID_ADR_KU ) " &
                      " AND (LW.ID_T_KAT_ADRESS IS NULL OR LW.ID_T_KAT_ADRESS = RK_LFS.ID_T_KAT_ADRESS ) "

        ' With no invoice header (ID_RECH_KOPF = 0), catalog items are not filtered on
        ' IST_ABSCHLAGSZAHLUNG at all.
        If ID_RECH_KOPF <> 0 Then
            ' The row count of the lookup becomes the required flag value. If header 42 has
            ' IST_ABSCHLAGSZAHLUNG = 1, the count is 1 and only flagged items are shown. Otherwise
            ' the count is 0 and only items with IST_ABSCHLAGSZAHLUNG = 0 are shown. Items where
            ' the flag is NULL match neither case.
            sql_Where += " AND WARENKATALOG.IST_ABSCHLAGSZAHLUNG = " & C_Data.Table("SELECT ID FROM RECH_KOPF WHERE IST_ABSCHLAGSZAHLUNG = 1 AND ID = " & ID_RECH_KOPF).Rows.Count
        End If
        ' Collects the Tag of each checked goods-group entry into a comma-separated list for an IN
        ' clause.
        Dim sWhereWarenGr As String = ""
        For i = 0 To clbcWarenGr.Items.Count - 1
            If clbcWarenGr.Items(i).CheckState = CheckState.Checked Then
                ' The separator is added only before the second and later entries. Checked items
                ' tagged 3 and 7 give "3,7", which becomes "IN (3,7)".
                sWhereWarenGr += IIf(sWhereWarenGr = "", "", ",") & CType(clbcWarenGr.Items(i).Value, CalbeTra.MyList).Tag
            End If
        Next
        ' With nothing checked, the list stays empty and no group filter is added, so all goods
        ' groups are shown.
        If sWhereWarenGr <> "" Then
            sql_Where += " AND WARENKATALOG.ID_T_WAREN_GR IN (" & sWhereWarenGr & ")"
        End If
        ' WHERE and ORDER BY are added only after all filter parts are final. Each fragment above
        ' therefore starts with " AND " and depends on the base clause coming first.
        sql_RefreshGrid += " WHERE " & sql_Where & " ORDER BY WARENKATALOG.NUMMER"

        ' Setting the data source creates the grid columns from the result columns. The caption
        ' loop below must run after this line.
        gcWaren.DataSource = C_Data.Table(sql_RefreshGrid)

        With gvWaren
            ' Fields are matched by their SQL alias. Renaming an alias in the SELECT requires the
            ' matching Case here, or the column falls into Case Else and is hidden.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    ' ID stays in the view, hidden and fixed in place, because the reselection
                    ' below looks rows up through this column.
                    Case "ID"
                        .Columns(i).Caption = colString("262")
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.AllowMove = False
                    Case "NUMMER"
                        .Columns(i).Caption = colString("680")
                    Case "KURZ"
                        .Columns(i).Caption = colString("695")
                    Case "WAREN_GR_NUMER"
                        .Columns(i).Caption = colString("681") & " " & colString("721")
                    Case "T_WAREN_GR_LANG"
                        .Columns(i).Caption = colString("681")
                    Case "LANG"
                        .Columns(i).Caption = colString("682")
                    Case "BEZEICHNUNG"
                        .Columns(i).Caption = colString("683")
                    Case "T_ME_KURZ"
                        .Columns(i).Caption = colString("723")
                    Case "EINHPREIS"
                        .Columns(i).Caption = colString("685")
                    Case "BEMERKUNG"
                        .Columns(i).Caption = colString("684")
                    Case "LDNR"
                        .Columns(i).Caption = colString("265")
                    Case "UNZULASSIG"
                        .Columns(i).Caption = colString("165")
                    Case "FAKTURA"
                        .Columns(i).Caption = colString("693")
                    Case "ACL_KURZ"
                        .Columns(i).Caption = colString("413")
                    Case "FREITEXT1"
                        .Columns(i).Caption = colString("686")
                    Case "FREITEXT2"
                        .Columns(i).Caption = colString("687")
                    Case "FREITEXT3"
                        .Columns(i).Caption = colString("688")
                    Case "FREITEXT4"
                        .Columns(i).Caption = colString("689")
                    Case "FREITEXT5"
                        .Columns(i).Caption = colString("690")
                    Case "FREINUM1"
                        .Columns(i).Caption = colString("691")
                    Case "FREINUM2"
                        .Columns(i).Caption = colString("692")
                    Case "LI_NUMMER"
                        ' Logistics columns get the text from AddLogistikSufix, based on the field
                        ' name, placed before their colString caption.
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2215")
                    Case "LI_NUMMER_AN"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2216")
                    Case "LI_NUMMER_EXTERN"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2217")
                    Case "LI_NUMMER_DCN"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2219")
                    Case "LI_ACL_ORGKURZ"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("91")
                    Case "LI_DATUM_LIEFERSCHEIN"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2218")
                    Case "BER_NR"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2191")
                    Case "TA_NUMMER"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2192")
                    Case "VERTRAG_KOPF_NUMMER"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2194")
                    Case "ADR_KUNDE_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2198")
                    Case "ADR_EINKAUFER_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2200")
                    Case "ADR_LIEFERANT_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2201")
                    Case "ADR_SUBLIEFERANT_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2202")
                    Case "ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2203")
                    Case "ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2204")
                    Case "ADR_TRANSPORTER_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2199")
                    Case "ADR_LIEFERUNG_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2205")
                    Case "ADR_FAHRER_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2644")
                    Case "ADR_FRACHTZAHLER_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2643")
                    Case "ADR_ERSTELLER_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2642")
                    Case "ADR_ABHOLADRESSE_KURZBEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2703")
                    Case "ADR_LAGERPLATZ_LAGERNAME"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2142")
                    Case "LATITUDE"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("1874") ' Breitengrad
                    Case "LONGITUDE"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("1875") 'Längengrad
                    Case "LI_REVIER"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2220")
                    Case "LI_HERKUNFT"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2221")
                    Case "LI_BELADEPUNKTE"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2222")
                    Case "LI_IST_SNOWCHAINS"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2223")
                    Case "LI_MENGE"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2213")
                    Case "LI_RESTMENGE"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2224")
                    Case "LI_IST_VORFRACHT"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2212")
                    Case "LI_T_ME_LI_KURZ"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("511")
                    Case "LI_T_ME_RM_KURZ"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2225")
                    Case "LI_T_ME_VM_KURZ"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2226")
                    Case "LI_BEMERKUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2214")
                    Case "LW_ORDNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2545")
                    Case "LW_NUMMER"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2695")
                    Case "LW_BEZEICHNUNG"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2696")
                    Case "LW_MENGE"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("2547")
                    Case "LW_T_ME_WAREN_KURZ"
                        .Columns(i).Caption = AddLogistikSufix(.Columns(i).FieldName) & colString("511")
                    ' Every field without a Case is hidden but stays in the data source. This
                    ' covers the user and date fields, ID_ACL, ACL_LANG, the LI_ID and LI_WAREN_ID
                    ' keys and the ID_T_WAREN_GR key.
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        ' Grouping is cleared after each reload, so the rebuilt data always starts as a flat list.
        gvWaren.ClearGrouping()
        ' Forces the grid to finish initializing before row handles are looked up and selected
        ' below.
        gcWaren.ForceInitialize()
        gvWaren.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Reselection runs only when IDs were passed, and it first clears whatever selection the
        ' view still holds.
        If pSelId <> "" Then

            ' Runs from the last selected index down to 0, because each UnselectRow shortens the
            ' selection list. Going upward would skip rows as the remaining indexes move down.
            For i As Integer = gvWaren.SelectedRowsCount - 1 To 0 Step -1
                gvWaren.UnselectRow(gvWaren.GetSelectedRows(i))
            Next
            ' Each ID is searched as display text in the ID column from row 0, so the text must
            ' match what the grid shows for that ID. "12,57" is split into "12" and "57", and each
            ' is searched separately.
            Dim ArrId() As String = Split(pSelId, ",")
            For i As Integer = 0 To UBound(ArrId)
                Dim gvRowHandler As Integer = gvWaren.LocateByDisplayText(0, gvWaren.Columns("ID"), ArrId(i))
                ' LocateByDisplayText returns Integer.MinValue when no row matches. An ID that is
                ' no longer in the result is skipped without error.
                If gvRowHandler <> Integer.MinValue Then

                    ' Each found row is focused and then added to the selection. The last ID in
                    ' pSelId that is found ends up as the focused row.
                    gvWaren.FocusedRowHandle = gvRowHandler
                    gvWaren.SelectRow(gvRowHandler)

                End If

            Next
        End If

    End Sub
#End Region

End Class
