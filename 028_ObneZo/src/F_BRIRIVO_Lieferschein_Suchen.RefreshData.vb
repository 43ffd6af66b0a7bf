' Rebuilds the search grid's data as a master-detail DataSet: a KOPF table with one row per
' selected delivery note and a DETAIL table with one row per selected detail line. GetMainWhereSQL
' supplies the ID filter for each table. Both tables carry a KEY_FIELD that is shared by notes
' with the same GUID_GROUPING, so detail shares and the grid relation work per group. Within each
' group, only the note with the lowest NUMMER keeps EDIT true. The header table is then bound to
' gcLFS, captions are set, and every column not listed is hidden.
Imports DevExpress.XtraGrid.Views.Grid
Imports ValvaLia
Imports DorlaVex
Imports JalviVia.C_GridDX

Partial Public Class F_BRIRIVO_Lieferschein_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Each call rebuilds dsSource from scratch and rebinds the grid, so it can run repeatedly
    ''' after the search filter changes.
    ''' </summary>
    Private Sub RefreshData()

        ' The wait form opens before the Try, so the Finally block closes it even when a query,
        ' the grouping or the binding throws.
        WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))
        Try

        ' A fresh DataSet lets the tables and the relation named Detail be added again without
        ' clashing with names left from an earlier call.
        dsSource = New DataSet

        'GROUPING==============================================================================
        '1.GRID
        Dim sql As String = "SELECT  LIEFERSCHEIN.ID,LIEFERSCHEIN.NUMMER,LIEFERSCHEIN.NUMMER_EXTERN, CONVERT(NVARCHAR(100), LIEFERSCHEIN.GUID_GROUPING) GUID_GROUPING, " &
                            "CASE WHEN  LIEFERSCHEIN.GUID_GROUPING IS NULL THEN CONVERT(NVARCHAR(100), LIEFERSCHEIN.ID) " &
                            "ELSE CONVERT(NVARCHAR(100), LIEFERSCHEIN.GUID_GROUPING)  " &
                            "END  KEY_FIELD , " &
                            " LIEFERSCHEIN_GROUP= STUFF((SELECT ', ' + LTRIM(RTRIM(LI_GROUP.NUMMER)) FROM LIEFERSCHEIN M  " &
                            " INNER JOIN LIEFERSCHEIN LI_GROUP ON LI_GROUP.GUID_GROUPING  =M.GUID_GROUPING WHERE M.ID = LIEFERSCHEIN.ID FOR XML PATH('')), 1, 2, '') , " &
                            " CONVERT( bit , 1) AS EDIT, " &
                            " LIEFERSCHEIN.DATUM_LIEFERSCHEIN, " &
                            " ADR_KUNDE.NUMMER AS ADR_KUNDE_NUMMER, ADR_KUNDE.KURZBEZEICHNUNG AS ADR_KUNDE_KURZBEZEICHNUNG, " &
                            " ADR_TRANSPORTER.NUMMER AS ADR_TRANSPORTER_NUMMER, ADR_TRANSPORTER.KURZBEZEICHNUNG AS ADR_TRANSPORTER_KURZBEZEICHNUNG,  " &
                            " ADR_LIEFERANT.NUMMER AS ADR_LIEFERANT_NUMMER, ADR_LIEFERANT.KURZBEZEICHNUNG AS ADR_LIEFERANT_KURZBEZEICHNUNG,  " &
                            " ADR_LIEFERUNG.NUMMER AS ADR_LIEFERUNG_NUMMER, ADR_LIEFERUNG.KURZBEZEICHNUNG AS ADR_LIEFERUNG_KURZBEZEICHNUNG, " &
                            " LIEFERSCHEIN.REVIER,LIEFERSCHEIN.HERKUNFT, " &
                            " ADR_LAGERPLATZ.LAGERNAME AS ADR_LAGERPLATZ_LAGERNAME,  " &
                            " T_ME.KURZ T_ME_KURZ " &
                            " FROM LIEFERSCHEIN " &
                            " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = LIEFERSCHEIN.ID_ADR_KUNDE " &
                            " LEFT JOIN ADR ADR_LIEFERANT ON ADR_LIEFERANT.ID = LIEFERSCHEIN.ID_ADR_LIEFERANT " &
                            " LEFT JOIN ADR ADR_TRANSPORTER ON ADR_TRANSPORTER.ID = LIEFERSCHEIN.ID_ADR_TRANSPORTER " &
                            " LEFT JOIN ADR ADR_LIEFERUNG ON ADR_LIEFERUNG.ID = LIEFERSCHEIN.ID_ADR_LIEFERUNG " &
                            " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = LIEFERSCHEIN.ID_ADR_LAGERPLATZ " &
                            " LEFT JOIN LIEFERSCHEIN_DETAIL LD ON LD.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID AND LD.ID = ( SELECT MIN(ID) FROM LIEFERSCHEIN_DETAIL WHERE ID_T_ME IS NOT NULL AND  " &
                            " LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID  ) LEFT JOIN T_ME ON T_ME.ID = ISNULL(LD.ID_T_ME,LIEFERSCHEIN.ID_T_ME)  " &
                            " WHERE LIEFERSCHEIN.ID IN ( " & GetMainWhereSQL(True) & ") " &
                            " ORDER BY LIEFERSCHE" &
                            "IN.NUMMER, LIEFERSCHEIN.ID "

        ' KEY_FIELD is the grouping GUID as text, or the note's own ID as text when no GUID is
        ' set, so an ungrouped note with ID 17 gets key "17". LIEFERSCHEIN_GROUP joins the numbers
        ' of all notes sharing the GUID, separated by commas, and STUFF removes the leading ", ".
        ' For a null GUID the self-join matches nothing, so the value is null. EDIT starts as 1 on
        ' every row. The unit comes from the lowest-ID detail line that has one, falling back to
        ' the header's unit.
        dsSource.Tables.Add(C_Data.Table(sql))
        dsSource.Tables(0).TableName = "KOPF"

        '2.GRID
        sql = "SELECT LIEFERSCHEIN_DETAIL.ID,	LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN, CONVERT(NVARCHAR(100), LIEFERSCHEIN.GUID_GROUPING) GUID_GROUPING, " &
                "CASE WHEN  LIEFERSCHEIN.GUID_GROUPING IS NULL THEN CONVERT(NVARCHAR(100), LIEFERSCHEIN.ID) " &
                "ELSE CONVERT(NVARCHAR(100), LIEFERSCHEIN.GUID_GROUPING)  " &
                "END   KEY_FIELD, " &
                " LIEFERSCHEIN.NUMMER LI_NUMMER, LIEFERSCHEIN_DETAIL.ORDNUNG,LIEFERSCHEIN_DETAIL.PROJEKT_NUMMER, " &
                " T_TRANSPORTMITTEL.KURZ AS T_TRANSPORTMITTEL_KURZ,	LIEFERSCHEIN_DETAIL.TRANSPORTMITTEL_NR,  " &
                " AUFTRAG_KOPF.NUMMER  AUFTRAG_NUMMER, AUFTRAG_KOPF.NAME AS AUFTRAG_NAME, " &
                " T_HOLZSORTE.KURZ AS T_HOLZSORTE_KURZ,	T_HOLZART.KURZ AS T_HOLZART_KURZ,  " &
                " LIEFERSCHEIN_DETAIL.MENGE,  " &
                " 	CONVERT( NUMERIC(5,2),NULL) ANTEIL_PRECENT, " &
                " 	CONVERT( NUMERIC(9,3),NULL) AS ANTEIL_MENGE, " &
                " T_ME.KURZ AS T_ME_KURZ, " &
                " LIEFERSCHEIN_DETAIL.STUCK,LIEFERSCHEIN_DETAIL.LAGER,	LIEFERSCHEIN_DETAIL.LAGER_NR  " &
                " FROM LIEFERSCHEIN_DETAIL " &
                " LEFT JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID= LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN " &
                " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = LIEFERSCHEIN_DETAIL.ID_AUFTRAG_KOPF " &
                " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = LIEFERSCHEIN_DETAIL.ID_T_TRANSPORTMITTEL" &
                " LEFT JOIN T_ME ON T_ME.ID = LIEFERSCHEIN_DETAIL.ID_T_ME " &
                " LEFT JOIN T_HOLZART ON T_HOLZART.ID = LIEFERSCHEIN_DETAIL.ID_T_HOLZART " &
                " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LIEFERSCHEIN_DETAIL.ID_T_HOLZSORTE " &
                " WHERE LIEFERSCHEIN_DETAIL.ID IN ( " & GetMainWhereSQL(False) & ") " &
                " ORDER BY LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN, LIEFERSCHEIN_DETAIL.ORDNUNG, LIEFERSCHEIN_DETAIL.ID  "

        ' The detail query builds KEY_FIELD with the same CASE expression as the header query, so
        ' its rows match their group's header key. ANTEIL_PRECENT and ANTEIL_MENGE arrive as typed
        ' nulls, so the columns exist for the loop below to write into.
        Dim dtDetail = C_Data.Table(sql)
        RefreshDataDetailCustomFields(dtDetail)
        'GROUPING==============================================================================
        Dim ColWithAnteilPercent = From x In dtDetail
            Group If(IsDBNull(x.Field(Of Decimal?)("MENGE")), 0, x.Field(Of Decimal?)("MENGE")) By key = x.Field(Of String)("KEY_FIELD") Into sumMenge = Sum()

        ' The query above sums MENGE per KEY_FIELD and counts null quantities as 0. Materialising
        ' it once keeps the per-row lookup below from rerunning the grouping each time.
        Dim ColWithAnteilPercentList = ColWithAnteilPercent.ToList
        For i As Integer = 0 To dtDetail.Rows.Count - 1
            Dim strKEY_FIELD As String = dtDetail.Rows(i).Item("KEY_FIELD").ToString
            ' The result is this row's group total, or 0 through FirstOrDefault when no group
            ' matches.
            Dim CurrentSumMenge As Decimal = (From d In ColWithAnteilPercentList Select d Where d.key = strKEY_FIELD Select If(d.sumMenge Is Nothing, 0, d.sumMenge)).FirstOrDefault
            ' The share is stored as a fraction of the group total, not multiplied by 100. For
            ' example, lines of 30 and 50 in one group give a total of 80 and shares of 0.375 and
            ' 0.625. A total of zero or less writes 0 instead of dividing.
            If CurrentSumMenge > 0 Then dtDetail.Rows(i).Item("ANTEIL_PRECENT") = CDec(If(IsDBNull(dtDetail.Rows(i).Item("MENGE")), 0, dtDetail.Rows(i).Item("MENGE"))) / CurrentSumMenge Else dtDetail.Rows(i).Item("ANTEIL_PRECENT") = 0

        Next
        ' The names KOPF and DETAIL are the names the grouping query and the relation below look
        ' the tables up by.
        dsSource.Tables.Add(dtDetail)
        dsSource.Tables(1).TableName = "DETAIL"

        'GROUPING==============================================================================
        Dim DbRowGroup = From r In dsSource.Tables("KOPF")
                         Where Not IsDBNull(r.Field(Of String)("GUID_GROUPING"))
                         Group By vGroup = r.Field(Of String)("GUID_GROUPING") Into rowList = Group, Count()
                         Select LiGroup = vGroup, RowsGroup = rowList

        ' Only header rows with a non-null GUID_GROUPING are grouped here, so ungrouped notes keep
        ' EDIT true.
        Dim DbRowGroupList = DbRowGroup.ToList
        For i As Integer = 0 To DbRowGroupList.Count - 1
            If DbRowGroupList(i).LiGroup IsNot Nothing AndAlso DbRowGroupList(i).LiGroup.ToString <> "" Then
                ' A group with several notes is sorted by NUMMER as a string, ascending. The first
                ' note stays editable and all others get EDIT False; for example, in a group
                ' holding "L2" and "L1", only "L1" stays editable.
                If DbRowGroupList(i).RowsGroup.Count > 1 Then
                    Dim DbRowGroupOrdered = (From o In DbRowGroupList(i).RowsGroup Order By o.Field(Of String)("NUMMER") Ascending)
                    For k = 0 To DbRowGroupOrdered.Count - 1
                        If k = 0 Then
                        Else
                            DbRowGroupOrdered(k)("EDIT") = False
                        End If
                    Next k
                End If
            End If
        Next i
        'GROUPING==============================================================================

        'definierte relation zwichen grid1 und grid2
        Dim dataColumn1 As DataColumn = dsSource.Tables("KOPF").Columns("KEY_FIELD")
        Dim datacolumn2 As DataColumn = dsSource.Tables("DETAIL").Columns("KEY_FIELD")
        ' Constraints are off because KEY_FIELD repeats in KOPF for grouped notes, and a unique
        ' parent key would be required otherwise. Each header of a group therefore relates to the
        ' detail lines of every note in that group.
        dsSource.Relations.Add("Detail", dataColumn1, datacolumn2, False)


        gcLFS.DataSource = dsSource.Tables("KOPF")
        ' ForceInitialize creates the grid columns from the bound table now, so the loop below has
        ' columns to caption and hide.
        gcLFS.ForceInitialize()

        With gvLFS
            For i As Integer = 0 To .Columns.Count - 1
                ' Any field not named in a case is hidden, including ID, GUID_GROUPING, KEY_FIELD,
                ' EDIT and T_ME_KURZ. A new query column stays invisible until it gets a case
                ' here.
                Select Case .Columns(i).FieldName
                    'KOPF
                    'GUID_GROUPING/KEY_FIELD versteckt
                    Case "NUMMER" : .Columns(i).Caption = ColString("2215")
                    Case "NUMMER_EXTERN" : .Columns(i).Caption = ColString("2217")
                    Case "LIEFERSCHEIN_GROUP" : .Columns(i).Caption = ColString("2954")
                    Case "DATUM_LIEFERSCHEIN" : .Columns(i).Caption = ColString("2218")
                        gvColumnFormat(.Columns(i), "dd.MM.YYYY")
                    Case "ADR_KUNDE_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2198")
                    ' Each number column reuses its party's caption with text 721 appended, so
                    ' name and number columns read as a pair.
                    Case "ADR_KUNDE_NUMMER" : .Columns(i).Caption = ColString("2198") & " " & ColString("721")
                    Case "ADR_TRANSPORTER_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2199")
                    Case "ADR_TRANSPORTER_NUMMER" : .Columns(i).Caption = ColString("2199") & " " & ColString("721")
                    Case "ADR_LIEFERANT_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2201")
                    Case "ADR_LIEFERANT_NUMMER" : .Columns(i).Caption = ColString("2201") & " " & ColString("721")
                    Case "ADR_LIEFERUNG_KURZBEZEICHNUNG" : .Columns(i).Caption = ColString("2205")
                    Case "ADR_LIEFERUNG_NUMMER" : .Columns(i).Caption = ColString("2205") & " " & ColString("721")
                    Case "REVIER" : .Columns(i).Caption = ColString("2220")
                    Case "HERKUNFT" : .Columns(i).Caption = ColString("2221")
                    Case "ADR_LAGERPLATZ_LAGERNAME" : .Columns(i).Caption = ColString("2142")
                    Case Else : .Columns(i).Visible = False
                End Select
            Next
        End With
        Finally
            ' Runs on both success and failure, matching the ShowForm call made before the Try.
            WaitFormDialog.CloseForm()
        End Try
    End Sub


End Class
