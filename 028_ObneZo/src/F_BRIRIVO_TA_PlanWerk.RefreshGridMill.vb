' Holds two refresh routines for the planning form. RefreshGrid_Mill turns the rows of dsSource's
' "BM" table into an inline SQL list and loads capacity and load figures for the delivery window.
' It stores the result as the "MILL" table, binds it to gcMill and sets up calculated columns,
' captions, editability, grouping and group sums. RefreshGrid_Harmonogram reads the
' SW_HARMONIEGRAMM_KOPF header for uchHS and the ISO week of GetDatumLieferBis, and may copy its
' hours into the editors. It then hands the header ID and time values to the two harmonogram
' refreshes and to SetDefColumnOrder_Harm. Both routines read the selected week from
' GetDatumLieferBis, and the mill query also uses GetDatumLieferVon.
Imports CalbeTra
Imports JalviVia
Imports DorlaVex

Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rebuilds the mill grid from scratch on each call: the SQL is built, executed and bound, and
    ''' the grid is reconfigured, so it can be run repeatedly without duplicating columns or
    ''' summaries.
    ''' </summary>
    Private Sub RefreshGrid_Mill()
        Dim wert = "0" & uchHS.ValueID
        Dim WertHS As Integer = wert
        ' Interpolating {0} writes a literal 0 into each column, so the derived table always has
        ' at least one row and the UNION stays valid even when "BM" is missing or has no usable
        ' rows. Because iSelect is never empty after this, every later row is prefixed with "
        ' union all ".
        Dim iSelect As String = $"SELECT {0} ID_HS , {0} ID_VK , {0} ID_HAG "
        Dim dtBM As DataTable = dsSource.Tables("BM")
        If dtBM IsNot Nothing Then
            For i As Integer = 0 To dtBM.Rows.Count - 1
                ' A "BM" row contributes only when all three ID columns are non-null; a row with
                ' any DBNull among them is skipped.
                If Not dtBM.Rows(i)("ID_T_HOLZSORTE") Is DBNull.Value And (Not dtBM.Rows(i)("ID_VERTRAG_KOPF") Is DBNull.Value) _
                                        And (Not dtBM.Rows(i)("ID_TSM_HAG_FORD") Is DBNull.Value) = True Then
                    Dim ID_HS As Integer = dtBM.Rows(i)("ID_T_HOLZSORTE")
                    ' Prefixing "0" before the implicit Integer conversion maps an empty string to
                    ' 0; for example, 57 becomes "057" and then 57.
                    Dim vk = "0" & dtBM.Rows(i)("ID_VERTRAG_KOPF").ToString
                    Dim ID_VK_Row As Integer = vk
                    Dim hh = "0" & dtBM.Rows(i)("ID_TSM_HAG_FORD").ToString
                    Dim ID_HAG As Integer = hh
                    ' For ID_HS 5, contract 12 and HAG 3, this appends " union all SELECT 5 ID_HS
                    ' , 12 ID_VK , 3 ID_HAG ". UNION ALL keeps duplicate BM rows, and the GROUP BY
                    ' below collapses them.
                    iSelect &= If(iSelect = "", "", " union all ") &
                   $"SELECT {ID_HS} ID_HS , {ID_VK_Row} ID_VK , {ID_HAG} ID_HAG "


                End If

            Next
        End If
        ' The outer query keeps only contracts whose delivery interval overlaps the selected
        ' window: it starts on or before GetDatumLieferBis and ends on or after GetDatumLieferVon.
        ' For a window of the 3rd to the 9th, a contract from the 1st to the 4th is kept and one
        ' from the 10th to the 12th is not. The output HAG value comes from T_HOLZART through
        ' TSP_HS_HA, and grouping yields one row per ID_HS, nation and HAG.
        iSelect = $" SELECT A.ID_HS, VERTRAG_KOPF.ID_T_NATIONEN_ES , T_HOLZART.ID_TSM_HAG_FORD ID_TSM_HAG  
 FROM ( {iSelect} ) A 
 INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID= A.ID_VK 
 INNER JOIN T_HOLZSORTE ON T_HOLZSORTE.ID= A.ID_HS
INNER JOIN TSP_HS_HA TSP on TSP.ID_T_HOLZSORTE = T_HOLZSORTE.ID 
 INNER JOIN T_HOLZART on T_HOLZART.ID = TSP.ID_T_HOLZART 
 WHERE T_HOLZART.ID_TSM_HAG_FORD IS NOT NULL AND VERTRAG_KOPF.DATUM_LIEFER_VON <= {C_Format.TransDateTime_toSQL(GetDatumLieferBis)} AND VERTRAG_KOPF.DATUM_LIEFER_BIS >={C_Format.TransDateTime_toSQL(GetDatumLieferVon)} 
GROUP BY A.ID_HS, VERTRAG_KOPF.ID_T_NATIONEN_ES , T_HOLZART.ID_TSM_HAG_FORD
"

        ' SW_MILL_CAPACITY is LEFT JOINed on nation, ID_HS, HAG and the ISO week and year of
        ' GetDatumLieferBis, so combinations without a capacity row still appear with null ID,
        ' ZIEL_VORGABE, WAGGONS and MENGE. TO_PLAN_LKW, TO_PLAN_WAGGON and SIN_MENGE are returned
        ' as typed NULLs. Each OUTER APPLY takes one MENGE from a permitted transport means, with
        ' IST_LKW 1 for trucks and 0 for wagons. The COALESCE test lets a TSP row with a null
        ' ID_T_HOLZSORTE match any ID_HS. TOP 1 has no ORDER BY, so with several matches the row
        ' picked is not defined.
        Dim dtL = C_Data.Table($" SELECT MILL.ID 
 ,MAIN.ID_HS ID_T_HOLZSORTE, T_HOLZSORTE.KURZ T_HOLZSORTE_KURZ 
 ,MAIN.ID_T_NATIONEN_ES ID_T_NATIONEN, T_NATIONEN.KURZ_NATIO 
,MAIN.ID_TSM_HAG ID_TSM_HAG_FORD , TSM_HAG_FORD.KURZ TSM_HAG_FORD_KURZ 
 ,MILL.ZIEL_VORGABE ,MILL.WAGGONS ,MILL.MENGE 
 ,CAST( NULL AS NUMERIC(10,2)) TO_PLAN_LKW 
 ,CAST( NULL AS NUMERIC(10,2)) TO_PLAN_WAGGON 
 ,CAST( NULL AS NUMERIC(10,2)) SIN_MENGE   
 ,TRANSP_LKV.BELADUNG_LKV ,TRANSP_WAGON.BELADUNG_WAGON   
FROM ({iSelect}) MAIN 
LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = MAIN.ID_T_NATIONEN_ES
LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = MAIN.ID_HS
LEFT JOIN TSM_HAG_FORD ON TSM_HAG_FORD.ID = MAIN.ID_TSM_HAG  
 LEFT JOIN SW_MILL_CAPACITY MILL ON 
 MILL.ID_T_NATIONEN = MAIN.ID_T_NATIONEN_ES 
 AND MILL.ID_T_HOLZSORTE = MAIN.ID_HS 
 AND MILL.ID_TSM_HAG_FORD = MAIN.ID_TSM_HAG  
 AND MILL.KW = DATEPART(ISO_WEEK, {C_Format.TransDateTime_toSQL(GetDatumLieferBis)}) 
 AND MILL.JAHR ={GetDatumLieferBis.Year}
 outer apply(SELECT TOP 1  TSP.MENGE BELADUNG_LKV   
 From TSP_TRANSPORTMITTEL_HOLZART_MENGE TSP   
 INNER Join T_TRANSPORTMITTEL on T_TRANSPORTMITTEL.ID = TSP.ID_T_TRANSPORTMITTEL  
 INNER Join T_TRANSPORTMITTEL_GR On T_TRANSPORTMITTEL_GR.ID = T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR  
 INNER Join T_HOLZART on T_HOLZART.ID = TSP.ID_T_HOLZART  
 WHERE T_TRANSPORTMITTEL.UNZULASSIG = 0 And T_TRANSPORTMITTEL_GR.IST_LKW = 1 And 
        T_HOLZART.ID_TSM_HAG_FORD = MAIN.ID_TSM_HAG And COALESCE(TSP.ID_T_HOLZSORTE, MAIN.ID_HS, 0) = ISNULL(MAIN.ID_HS, 0) 
        ) as TRANSP_LKV   
outer apply(SELECT TOP 1  TSP.MENGE BELADUNG_WAGON 
      From TSP_TRANSPORTMITTEL_HOLZART_MENGE TSP   
        INNER Join T_TRANSPORTMITTEL on T_TRANSPORTMITTEL.ID = TSP.ID_T_TRANSPORTMITTEL  
       INNER Join T_TRANSPORTMITTEL_GR on T_TRANSPORTMITTEL_GR.ID = T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR  
       INNER Join T_HOLZART on T_HOLZART.ID = TSP.ID_T_HOLZART  
       WHERE T_TRANSPORTMITTEL.UNZULASSIG = 0 And T_TRANSPORTMITTEL_GR.IST_LKW = 0 And 
              T_HOLZART.ID_TSM_HAG_FORD = MAIN.ID_TSM_HAG And COALESCE(TSP.ID_T_HOLZSORTE, MAIN.ID_HS, 0) = ISNULL(MAIN.ID_HS, 0) 
              ) as TRANSP_WAGON  ")
        dtL.TableName = "MILL"
        ' The old "MILL" table must be removed first, because DataSet.Tables.Add throws when a
        ' table of the same name already exists.
        If dsSource.Tables.Contains("MILL") Then
            dsSource.Tables.Remove("MILL")
        End If
        dsSource.Tables.Add(dtL)
        ' Grouping and group summaries are cleared because the summaries are re-added at the end
        ' of every call and would otherwise pile up.
        gvMill.ClearGrouping()
        gvMill.GroupSummary.Clear()

        gcMill.DataSource = dtL
        ' gvMill keeps its columns across refreshes, so each unbound column is added only when its
        ' field name is not yet present. In CALC_ZIEL, a zero or null BELADUNG_LKV yields 0
        ' instead of a division by zero. Example: ZIEL_VORGABE 100, WAGGONS 2, BELADUNG_WAGON 30,
        ' MENGE 10 and BELADUNG_LKV 25 give (100 − (60 + 10)) / 25 = 1.2.
        If gvMill.Columns("CALC_ZIEL") Is Nothing Then
            gvMill.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "CALC_ZIEL",
                                                                         .UnboundDataType = GetType(System.Decimal),
                                                                         .UnboundExpression = "Iif(ISNULL([BELADUNG_LKV], 0)==0, 0, (ISNULL([ZIEL_VORGABE],0) - ((ISNULL([WAGGONS],0)*ISNULL([BELADUNG_WAGON],0)) + ISNULL([MENGE],0)))/ ISNULL([BELADUNG_LKV],0))",
                                                                         .ShowUnboundExpressionMenu = True, .Visible = True})
        End If

        ' There is no ISNULL here, so while TO_PLAN_LKW is null, as the query returns it, this
        ' column is null too; CALC_SUM_DISP counts that as 0.
        If gvMill.Columns("CALC_DISP_LKW") Is Nothing Then
            gvMill.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "CALC_DISP_LKW",
                                                                         .UnboundDataType = GetType(System.Decimal),
                                                                         .UnboundExpression = "[TO_PLAN_LKW]*[BELADUNG_LKV]",
                                                                         .ShowUnboundExpressionMenu = True, .Visible = True})
        End If

        If gvMill.Columns("CALC_DISP_WAGGON") Is Nothing Then
            gvMill.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "CALC_DISP_WAGGON",
                                                                         .UnboundDataType = GetType(System.Decimal),
                                                                         .UnboundExpression = "[TO_PLAN_WAGGON]*[BELADUNG_WAGON]",
                                                                         .ShowUnboundExpressionMenu = True, .Visible = True})
        End If


        If gvMill.Columns("CALC_ANKUNFT_WG") Is Nothing Then
            gvMill.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "CALC_ANKUNFT_WG",
                                                                         .UnboundDataType = GetType(System.Decimal),
                                                                         .UnboundExpression = "[WAGGONS]*[BELADUNG_WAGON]",
                                                                         .ShowUnboundExpressionMenu = True, .Visible = True})
        End If

        If gvMill.Columns("CALC_MENGE") Is Nothing Then
            gvMill.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "CALC_MENGE",
                                                                         .UnboundDataType = GetType(System.Decimal),
                                                                         .UnboundExpression = "[MENGE]",
                                                                         .ShowUnboundExpressionMenu = True, .Visible = True})
        End If

        ' This builds on the four unbound columns added above, so they must exist under these
        ' exact field names. Example: 50 + 0 + 60 + 10 = 120.
        If gvMill.Columns("CALC_SUM_DISP") Is Nothing Then
            gvMill.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "CALC_SUM_DISP",
                                                                         .UnboundDataType = GetType(System.Decimal),
                                                                         .UnboundExpression = "ISNULL([CALC_DISP_LKW],0) + ISNULL([CALC_DISP_WAGGON],0) + ISNULL([CALC_ANKUNFT_WG],0) + ISNULL([CALC_MENGE],0)",
                                                                         .ShowUnboundExpressionMenu = True, .Visible = True})
        End If

        ' SIN_MENGE comes back null from the query, so until it is filled this column is 0 minus
        ' CALC_SUM_DISP.
        If gvMill.Columns("CALC_DISP_NO") Is Nothing Then
            gvMill.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "CALC_DISP_NO",
                                                                         .UnboundDataType = GetType(System.Decimal),
                                                                         .UnboundExpression = "ISNULL([SIN_MENGE],0) - ISNULL([CALC_SUM_DISP],0)",
                                                                         .ShowUnboundExpressionMenu = True, .Visible = True})
        End If

        ' With ZIEL_VORGABE 100 and CALC_SUM_DISP 120, the result is −20.
        If gvMill.Columns("CALC_REST") Is Nothing Then
            gvMill.Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "CALC_REST",
                                                                         .UnboundDataType = GetType(System.Decimal),
                                                                         .UnboundExpression = "ISNULL([ZIEL_VORGABE],0) - ISNULL([CALC_SUM_DISP],0)",
                                                                         .ShowUnboundExpressionMenu = True, .Visible = True})
        End If

        ' The loop covers every column, both those generated from dtL and the unbound ones. Only
        ' ZIEL_VORGABE, WAGGONS and MENGE stay editable.
        For i As Integer = 0 To gvMill.Columns.Count - 1
            Dim c = gvMill.Columns.Item(i).FieldName
            If c <> "ZIEL_VORGABE" AndAlso c <> "WAGGONS" AndAlso c <> "MENGE" Then
                C_GridDX.ColumnReadOnly(gvMill.Columns.Item(c))
            End If

            With gvMill.Columns.Item(i)
                ' Every column is first made visible; the Case Else branch below then hides those
                ' not listed.
                .Visible = True
                .Name = c

                ' GroupIndex 0 and 1 group rows first by T_HOLZSORTE_KURZ and then by KURZ_NATIO.
                ' Unlisted columns that do not start with "CALC_", such as the IDs, the BELADUNG
                ' values and SIN_MENGE, are hidden and removed from the customization form.
                Select Case c
                    Case "T_HOLZSORTE_KURZ"
                        .Caption = ColString("2211")
                        .GroupIndex = 0
                        .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
                    Case "KURZ_NATIO"
                        .Caption = ColString("2158")
                        .GroupIndex = 1
                        .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
                    Case "TSM_HAG_FORD_KURZ"
                        .Caption = ColString("2562") 'HAG/FORD
                        .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
                    Case "ZIEL_VORGABE"
                        .Caption = ColString("3939") 'Ziel
                        .ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")

                        .SummaryItem.DisplayFormat = "{0:n2}"
                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "WAGGONS"
                        .Caption = ColString("3940") 'WG-Ankunft
                        .ColumnEdit = C_GridDX.FormatColNum("###0")
                        .SummaryItem.DisplayFormat = "{0:n0}"
                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "MENGE"
                        .Caption = ColString("3935") ' Disponiert
                        .ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                        .SummaryItem.DisplayFormat = "{0:n2}"
                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "CALC_ZIEL"
                        .Caption = ColString("3931") 'LKW-Anz. Ziel'
                    Case "TO_PLAN_LKW"
                        .Caption = ColString("3932") 'LKW-Anz. geplant
                    Case "CALC_DISP_LKW"
                        .Caption = ColString("3933") 'LKW-Anz. Disp.
                    Case "TO_PLAN_WAGGON"
                        .Caption = "WG-Disponiert"
                    Case "CALC_DISP_WAGGON"
                        .Caption = "Disponiert Menge WG (FMO)"
                    Case "CALC_ANKUNFT_WG"
                        .Caption = ColString("3934") 'WG-Ankunft'
                    Case "CALC_MENGE"
                        .Caption = ColString("3935") 'disponiert
                    Case "CALC_SUM_DISP"
                        .Caption = ColString("3936") 'disp'
                    Case "CALC_DISP_NO"
                        .Caption = ColString("3938")
                    Case "CALC_REST"
                        .Caption = "Abw. zu Zielvorgabe"
                    Case Else
                        If Not .FieldName.StartsWith("CALC_") Then
                            .OptionsColumn.ShowInCustomizationForm = False
                            .Visible = False
                        End If
                End Select
            End With

        Next
        ' These per-group sums of the three editable columns appear in the group footer under
        ' their own columns. They are rebuilt on each call after the clear above.
        Dim summary1 As DevExpress.XtraGrid.GridGroupSummaryItem = New DevExpress.XtraGrid.GridGroupSummaryItem()
        summary1.SummaryType = DevExpress.Data.SummaryItemType.Sum
        summary1.FieldName = "ZIEL_VORGABE"
        summary1.ShowInGroupColumnFooter = gvMill.Columns("ZIEL_VORGABE")
        Dim summary2 As DevExpress.XtraGrid.GridGroupSummaryItem = New DevExpress.XtraGrid.GridGroupSummaryItem()
        summary2.SummaryType = DevExpress.Data.SummaryItemType.Sum
        summary2.FieldName = "WAGGONS"
        summary2.ShowInGroupColumnFooter = gvMill.Columns("WAGGONS")
        Dim summary3 As DevExpress.XtraGrid.GridGroupSummaryItem = New DevExpress.XtraGrid.GridGroupSummaryItem()
        summary3.SummaryType = DevExpress.Data.SummaryItemType.Sum
        summary3.FieldName = "MENGE"
        summary3.ShowInGroupColumnFooter = gvMill.Columns("MENGE")
        gvMill.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {summary1, summary2, summary3})
    End Sub

    ''' <summary>
    ''' Loads the harmonogram header for the current uchHS and week, then refreshes the dependent
    ''' grids with the resulting ID and times.
    ''' </summary>
    Private Sub RefreshGrid_Harmonogram()
        ' While bbiSpeichern is enabled, the values already in the editors are kept and the stored
        ' header values are not copied into them.
        Dim ReRead = bbiSpeichern.Enabled
        Dim Wert = "0" & uchHS.ValueID
        Dim WertHS As Integer = Wert
        Dim ID As Integer = 0
        ' As with uchHS, the "0" prefix turns an empty editor value into 0 before the Integer
        ' conversion.
        Dim zeitfenster As Integer = "0" & ucnTimeslot.Value
        Dim betriebszeitVon As Integer = "0" & ucnBetriebTimeVon.Value
        Dim betriebszeitBis As Integer = "0" & ucnBetriebTimeBis.Value
        ' Only the first returned row is used; if there is none, ID stays 0 and the editor values
        ' are passed on unchanged.
        Dim dt = C_Data.Table(
                "SELECT HK.ID, HK.BETRIEBSZEIT_VON, HK.BETRIEBSZEIT_BIS, HK.ZEITFENSTER " &
                " FROM SW_HARMONIEGRAMM_KOPF HK" &
                " WHERE HK.ID_T_HOLZSORTE=" & WertHS &
                " AND HK.KW = DATEPART(ISO_WEEK, " & C_Format.TransDateTime_toSQL(GetDatumLieferBis) & ")  AND HK.JAHR =" & GetDatumLieferBis.Year)

        If dt.Rows.Count > 0 Then
            If IsDBNull(dt.Rows(0).Item("ID")) = False Then
                ID = dt.Rows(0).Item("ID")
            End If
            If ReRead = False Then

                If IsDBNull(dt.Rows(0).Item("BETRIEBSZEIT_VON")) = False Then
                    betriebszeitVon = dt.Rows(0).Item("BETRIEBSZEIT_VON")
                End If
                If IsDBNull(dt.Rows(0).Item("BETRIEBSZEIT_BIS")) = False Then
                    betriebszeitBis = dt.Rows(0).Item("BETRIEBSZEIT_BIS")
                End If
                If IsDBNull(dt.Rows(0).Item("ZEITFENSTER")) = False Then
                    zeitfenster = dt.Rows(0).Item("ZEITFENSTER")
                End If
                ' A value of 0 is shown as an empty editor rather than as 0.
                ucnBetriebTimeVon.Value = If(betriebszeitVon > 0, betriebszeitVon, "")
                ucnBetriebTimeBis.Value = If(betriebszeitBis > 0, betriebszeitBis, "")
                ucnTimeslot.Value = If(zeitfenster > 0, zeitfenster, "")

            End If
        End If
        dt = Nothing
        ' The header is read first so both refreshes receive the same ID and times. Column order
        ' is applied after both views are refreshed.
        RefreshGrid_HarmonogramFuhren(ID, zeitfenster, betriebszeitVon, betriebszeitBis)
        RefreshGrid_HarmonogramPercent(ID, zeitfenster, betriebszeitVon, betriebszeitBis)

        SetDefColumnOrder_Harm(gvHarm)
        SetDefColumnOrder_Harm(gvHarmPercent)
    End Sub
End Class
