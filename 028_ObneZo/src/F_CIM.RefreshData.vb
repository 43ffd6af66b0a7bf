' RefreshData reloads one CIM header, chosen by IdCIM_Kopf, into the form's fields and status
' checkboxes. It then refreshes the four section controls and the three grids, and derives tab
' captions, tab visibility and the selected tab from the resulting counts. The grid routines share
' one pattern: run a query filtered by the same header id, bind the result, caption the known
' columns through ColString or ColStringGrid, hide the rest, clear grouping and reinitialize. The
' order inside RefreshData matters: header fields first, then FillParameters, then the section
' controls, the grids, the captions read from DataRowCnt, and finally EnableButtons(True).
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit.Model
Imports ExtCtrl = ValvaLia.Controls
Imports MidetorAI
Imports LanviVo.C_MBox

Partial Public Class F_CIM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "RefreshData"

    ''' <summary>
    ''' Reloads every visible part of the form for the current IdCIM_Kopf. When no header row comes
    ''' back, the routine still runs to the end, so buttons are re-enabled and the grids show
    ''' whatever the queries return for that id.
    ''' </summary>
    Private Sub RefreshData()

        ' These local counts are used only to decide, further down, whether the HAB and LFS tabs
        ' are shown.
        Dim HDS_Anzahl = 0
        Dim LFS_Anzahl = 0

        ' The flags are cleared first so they read unchecked when the header query returns no row.
        bciFreigaben.Checked = False
        bcifreigabeFurAbgleich.Checked = False
        bciStorniert.Checked = False
        bciAbgeschlossen.Checked = False

        ' Stored procedure name; the header id is bound below as an Int32 parameter named
        ' pID_CIM_KOPF.
        Dim st = "midetor_CIM_KOPF_SEL"
        Dim dt = DorlaVex.C_Data.Table(st, DorlaVex.C_Data.ParBindInt32("pID_CIM_KOPF", IdCIM_Kopf))
        ' With no header row, the fields keep their earlier values, but the grids and tabs are
        ' still refreshed.
        If dt.Rows.Count > 0 Then
            ' The "0" prefix makes a DBNull or empty count read as 0; a stored 12 becomes "012",
            ' which is still 12.
            HDS_Anzahl = CInt("0" + dt.Rows(0)("HDS_ANZAHL").ToString)
            LFS_Anzahl = CInt("0" + dt.Rows(0)("LFS_ANZAHL").ToString)

            uctCIMNummer.Value = dt.Rows(0)("NUMMER").ToString
            ' ValueFill receives id, short text and long text. The Bereitsmeldung, Annahmeschein
            ' and contract lookups pass an empty long text because the header row supplies only a
            ' number for them.
            uchBereitsmeldungNr.ValueFill(dt.Rows(0)("ID_BEREITSMELDUNG").ToString(), dt.Rows(0)("BEREITSMELDUNG_NUMMER").ToString(), "")
            uchAnnahmescheinNr.ValueFill(dt.Rows(0)("ID_ANNAHMESCHEIN").ToString(), dt.Rows(0)("ANNAHMESCHEIN_NUMMER").ToString(), "")
            uchVertragKV.ValueFill(dt.Rows(0)("ID_VERTRAG_KOPF").ToString(), dt.Rows(0)("VERTRAG_KOPF_NUMMER").ToString(), "")

            uchTransportmittel.ValueFill(dt.Rows(0)("ID_T_TRANSPORTMITTEL").ToString(), dt.Rows(0)("T_TRANSPORTMITTEL_KURZ").ToString(), dt.Rows(0)("T_TRANSPORTMITTEL_GR_LANG").ToString())
            uchAclOrg.ValueFill(dt.Rows(0)("ID_ACL_ORG").ToString(), dt.Rows(0)("ACL_ORG_KURZ").ToString(), dt.Rows(0)("ACL_ORG_LANG").ToString())

            ' Date columns are assigned as raw objects, so a DBNull reaches the date control
            ' unchanged. The text columns go through ToString, which turns DBNull into an empty
            ' string.
            ucdAusstellungsdatum.Value = dt.Rows(0)("DATUM_AUSSTELLUNG")
            uctTransportmittelNr.Value = dt.Rows(0)("TRANSPORTMITTEL_NR").ToString
            uctGVID.Value = dt.Rows(0)("GV_ID").ToString
            uctNHM.Value = dt.Rows(0)("NHM_NR").ToString

            uctVersandNr.Value = dt.Rows(0)("VERSAND_NR").ToString
            ucrBemerkung.Value = dt.Rows(0)("BEMERKUNG").ToString

            ucdFreiDatum1.Value = dt.Rows(0)("FREIDATUM1")
            ucdFreiDatum2.Value = dt.Rows(0)("FREIDATUM2")
            ucdFreiDatum3.Value = dt.Rows(0)("FREIDATUM3")
            ucdFreiDatum4.Value = dt.Rows(0)("FREIDATUM4")
            ucdFreiDatum5.Value = dt.Rows(0)("FREIDATUM5")

            uctFreiText1.Value = dt.Rows(0)("FREITEXT1").ToString
            uctFreiText2.Value = dt.Rows(0)("FREITEXT2").ToString
            uctFreiText3.Value = dt.Rows(0)("FREITEXT3").ToString
            uctFreiText4.Value = dt.Rows(0)("FREITEXT4").ToString
            uctFreiText5.Value = dt.Rows(0)("FREITEXT5").ToString

            ' The numeric free fields are also passed as strings, so a null column arrives as ""
            ' rather than 0.
            ucnFreiNum1.Value = dt.Rows(0)("FREINUM1").ToString
            ucnFreiNum2.Value = dt.Rows(0)("FREINUM2").ToString
            ucnFreiNum3.Value = dt.Rows(0)("FREINUM3").ToString
            ucnFreiNum4.Value = dt.Rows(0)("FREINUM4").ToString
            ucnFreiNum5.Value = dt.Rows(0)("FREINUM5").ToString

            uchRelTable1.ValueFill(dt.Rows(0)("ID_T_RELTABLE1").ToString, dt.Rows(0)("T_RELTABLE1_KURZ").ToString, dt.Rows(0)("T_RELTABLE1_LANG").ToString)
            uchRelTable2.ValueFill(dt.Rows(0)("ID_T_RELTABLE2").ToString, dt.Rows(0)("T_RELTABLE2_KURZ").ToString, dt.Rows(0)("T_RELTABLE2_LANG").ToString)
            uchRelTable3.ValueFill(dt.Rows(0)("ID_T_RELTABLE3").ToString, dt.Rows(0)("T_RELTABLE3_KURZ").ToString, dt.Rows(0)("T_RELTABLE3_LANG").ToString)
            uchRelTable4.ValueFill(dt.Rows(0)("ID_T_RELTABLE4").ToString, dt.Rows(0)("T_RELTABLE4_KURZ").ToString, dt.Rows(0)("T_RELTABLE4_LANG").ToString)
            uchRelTable5.ValueFill(dt.Rows(0)("ID_T_RELTABLE5").ToString, dt.Rows(0)("T_RELTABLE5_KURZ").ToString, dt.Rows(0)("T_RELTABLE5_LANG").ToString)

            ' Each flag is set exactly when its date column is not null.
            bciFreigaben.Checked = Not IsDBNull(dt.Rows(0)("DATUM_FREIGABE"))
            bcifreigabeFurAbgleich.Checked = Not IsDBNull(dt.Rows(0)("DATUM_FREIGABE_ABGLEICH"))
            bciStorniert.Checked = Not IsDBNull(dt.Rows(0)("DATUM_STORNO"))
            bciAbgeschlossen.Checked = Not IsDBNull(dt.Rows(0)("DATUM_ABGESCHLOSSEN"))

            uchStatus.ValueFill(dt.Rows(0)("ID_T_CIM_STATUS").ToString(), dt.Rows(0)("T_CIM_STATUS_NUMMER").ToString(), dt.Rows(0)("T_CIM_STATUS_LANG").ToString())

            ' The window caption becomes the label for key 3604 followed by the CIM number. It is
            ' only updated when a header row was found; otherwise the caption stays as it was.
            Text = String.Format("{0} {1}", ColString("3604"), uctCIMNummer.Value)
        End If

        ' The header table is released before the section controls and grids run their own
        ' queries.
        dt = Nothing
        ' FillParameters runs after the header fields are filled and before any section control
        ' refreshes.
        FillParameters()

        ' Each section control reloads itself. Its DataRowCnt is read only after this call, when
        ' the tab captions are built below.
        ucCIM_Empty.RefreshData()
        ucCIM_Inland.RefreshData()
        ucCIM_Ausland.RefreshData()
        ucCIM_Binnen.RefreshData()

        ' The HAB grid is rebuilt before the LFS grid; the two are independent of each other and
        ' of the tab visibility set later.
        RefreshGrid_Hab()
        RefreshGrid_LFS()

        RefreshGrid_Vermarktung()
        RefreshGrid_Status()

        ' Captions read DataRowCnt, so they must come after the section controls have refreshed.
        xtpBahnEmpty.Text = String.Format("{0} : [{1}]", ColString("3650"), ucCIM_Empty.DataRowCnt)

        ' Each caption follows "label : [count]". For example, an Inland section with 3 rows shows
        ' "<label 3642> : [3]".
        xtpBahnInland.Text = String.Format("{0} : [{1}]", ColString("3642"), ucCIM_Inland.DataRowCnt)
        xtpBahnAusland.Text = String.Format("{0} : [{1}]", ColString("3643"), ucCIM_Ausland.DataRowCnt)
        xtpBahnBinnen.Text = String.Format("{0} : [{1}]", ColString("3644"), ucCIM_Binnen.DataRowCnt)

        ' Only the empty-wagon tab is hidden at zero rows. The other section tabs always stay
        ' visible with their counts.
        xtpBahnEmpty.PageVisible = ucCIM_Empty.DataRowCnt > 0


        ' These tabs follow the counts in the header row, not the grid row counts. If no header
        ' row was found, both counts stay 0 and both tabs are hidden.
        xtpHAB.PageVisible = HDS_Anzahl > 0
        xtpLFS.PageVisible = LFS_Anzahl > 0


        ' The head tab is selected whenever either tab is hidden, even if the current page is
        ' still visible.
        If xtpHAB.PageVisible = False Then
            ' Example: HDS_ANZAHL 5 and LFS_ANZAHL 0 leave HAB visible and hide LFS, and the LFS
            ' check below then switches the control to the head tab.
            xtcCIM.SelectedTabPage = xtpKopf
        ElseIf xtpLFS.PageVisible = False Then
            xtcCIM.SelectedTabPage = xtpKopf
        End If


        ' Buttons are re-enabled after every refresh, whether or not a header row was found.
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Loads the status history for the header through a stored procedure and binds it to the
    ''' status grid. The known columns get captions, and the DATUM column gets a date-time display
    ''' format through gvColumnFormat.
    ''' </summary>
    Private Sub RefreshGrid_Status()
        gcStatus.DataSource = DorlaVex.C_Data.Table("cust_midetor_CIM_STATUS_SEL", DorlaVex.C_Data.ParBindInt32("pID_CIM_KOPF", IdCIM_Kopf))
        With gvStatus
            For cnt = 0 To .Columns.Count - 1
                Select Case .Columns(cnt).FieldName
                    Case "DATUM"
                        .Columns(cnt).Caption = ColStringGrid("3167")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(cnt), "dd.MM.yyyy hh:mi:ss")
                    Case "T_CIM_STATUS_NUMMER"
                        .Columns(cnt).Caption = ColStringGrid("5122")
                    Case "T_CIM_STATUS_LANG"
                        .Columns(cnt).Caption = ColStringGrid("5123")
                    Case "T_CIM_STATUS_KURZ"
                        .Columns(cnt).Caption = ColStringGrid("5124")
                    ' Only these columns are hidden here. Any other column the procedure returns
                    ' shows up under its field name.
                    Case "ID", "ID_CIM_KOPF", "ID_FB_FRACHTBRIEFE", "FILE_PDF", "FILE_NAME_PDF"
                        .Columns(cnt).Visible = False
                        .Columns(cnt).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' Grouping left over from an earlier load is dropped before the grid is rebuilt with the
        ' new data.
        gvStatus.ClearGrouping()
        ' ForceInitialize makes the grid build its view from the new DataSource right away instead
        ' of on the next paint.
        gcStatus.ForceInitialize()

        ' Focused-cell highlighting is turned off, so focus shows only through the row appearance.
        gvStatus.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Lists the delivery note detail lines attached to this CIM header. Lookup texts are resolved
    ''' with LEFT JOINs, so a detail line whose lookup id is missing still appears, just with an
    ''' empty text.
    ''' </summary>
    Private Sub RefreshGrid_LFS()

        ' MENGE falls back from the detail quantity to the delivery note quantity, then to 0. For
        ' example, a detail with a NULL quantity on a note with 10 shows 10; if both are NULL it
        ' shows 0. Rows are sorted by delivery note, then ORDNUNG, then ID. The header id is
        ' placed into the SQL text directly rather than bound as a parameter.
        Dim st = "SELECT LIEFERSCHEIN_DETAIL.ID," _
            + "	LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN " _
            + ", LIEFERSCHEIN.NUMMER LI_NUMMER " _
            + " , LIEFERSCHEIN_DETAIL.ORDNUNG " _
            + " , LIEFERSCHEIN_DETAIL.PROJEKT_NUMMER " _
            + " , T_TRANSPORTMITTEL.KURZ AS T_TRANSPORTMITTEL_KURZ " _
            + " , LIEFERSCHEIN_DETAIL.TRANSPORTMITTEL_NR  " _
            + " , AUFTRAG_KOPF.NUMMER  AUFTRAG_NUMMER" _
            + ", AUFTRAG_KOPF.NAME AS AUFTRAG_NAME " _
            + " ,T_HOLZSORTE.KURZ AS T_HOLZSORTE_KURZ " _
            + ",T_HOLZART.KURZ AS T_HOLZART_KURZ " _
            + "  ,ISNULL(ISNULL(LIEFERSCHEIN_DETAIL.MENGE,LIEFERSCHEIN.MENGE),0)  MENGE " _
            + " ,T_ME.KURZ AS T_ME_KURZ " _
            + " ,LIEFERSCHEIN_DETAIL.STUCK " _
            + ",LIEFERSCHEIN_DETAIL.LAGER " _
            + ",LIEFERSCHEIN_DETAIL.LAGER_NR   " _
            + " FROM LIEFERSCHEIN_DETAIL " _
            + " LEFT JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID= LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN " _
            + " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = LIEFERSCHEIN_DETAIL.ID_AUFTRAG_KOPF " _
            + " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = LIEFERSCHEIN_DETAIL.ID_T_TRANSPORTMITTEL" _
            + " LEFT JOIN T_ME ON T_ME.ID = LIEFERSCHEIN_DETAIL.ID_T_ME " _
            + " LEFT JOIN T_HOLZART ON T_HOLZART.ID = LIEFERSCHEIN_DETAIL.ID_T_HOLZART " _
            + " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LIEFERSCHEIN_DETAIL.ID_T_HOLZSORTE " _
            + " WHERE LIEFERSCHEIN_DETAIL.ID_CIM_KOPF = " + IdCIM_Kopf.ToString _
            + " ORDER BY LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN, LIEFERSCHEIN_DETAIL.ORDNUNG, LIEFERSCHEIN_DETAIL.ID  "


        ' Unlike the status grid, this query runs as plain SQL text with no bound parameters.
        gcLFS.DataSource = DorlaVex.C_Data.Table(st)
        With gvLFS
            For cnt = 0 To .Columns.Count - 1
                Select Case .Columns(cnt).FieldName
                    Case "LI_NUMMER"
                        .Columns(cnt).Caption = ColStringGrid("2215")
                    Case "ORDNUNG"
                        .Columns(cnt).Caption = ColStringGrid("2545")
                    Case "PROJEKT_NUMMER"
                        .Columns(cnt).Caption = ColStringGrid("2546")

                    Case "T_TRANSPORTMITTEL_KURZ"
                        .Columns(cnt).Caption = ColStringGrid("2209")
                    Case "TRANSPORTMITTEL_NR"
                        .Columns(cnt).Caption = ColStringGrid("2210")

                    Case "AUFTRAG_NAME"
                        .Columns(cnt).Caption = ColStringGrid("1557")
                    Case "AUFTRAG_NUMMER"
                        .Columns(cnt).Caption = ColStringGrid("1556")

                    Case "T_HOLZSORTE_KURZ"
                        .Columns(cnt).Caption = ColStringGrid("2211")
                    Case "T_HOLZART_KURZ"
                        .Columns(cnt).Caption = ColStringGrid("487")
                    Case "MENGE"
                        .Columns(cnt).Caption = ColStringGrid("2547")
                    Case "T_ME_KURZ"
                        .Columns(cnt).Caption = ColStringGrid("511")
                    Case "STUCK"
                        .Columns(cnt).Caption = ColStringGrid("2142")
                    Case "LAGER"
                        .Columns(cnt).Caption = ColStringGrid("2544")
                    Case "LAGER_NR"
                        .Columns(cnt).Caption = ColStringGrid("2543")

                    ' Every column without a caption, including the ids, is hidden and kept out of
                    ' the customization form. A new select column stays invisible until it gets a
                    ' case here.
                    Case Else
                        .Columns(cnt).Visible = False
                        .Columns(cnt).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        gvLFS.ClearGrouping()
        gcLFS.ForceInitialize()

        gvLFS.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Aggregates the HAB rows attached to this CIM header into one row per HAB_KOPF and grouping
    ''' key. Each row shows total KUBATUR, the row count and a unit text.
    ''' </summary>
    Private Sub RefreshGrid_Hab()

        ' The grouping option is read on every refresh, so changing it takes effect the next time
        ' the form reloads.
        Dim Group = LanviVo.C_Optionen.GetText("CIM_ABGLEICH_GROUP")
        Dim st_Join = ""
        Dim st_Select = ""
        Dim id = ""
        Dim data_name = ""

        ' The CIM_ABGLEICH_GROUP option picks the grouping key. Any value other than POLTER or LOS
        ' groups by the HAB_KOPF header itself.
        Select Case Group
            Case "POLTER"
                id = "HAB.ID_POLTER"
                st_Join = " INNER JOIN POLTER ON POLTER.ID = H.ID "
                st_Select = "POLTER.NUMMER  "
                data_name = ColString("3667")
            Case "LOS"
                id = "HAB.ID_LOS_KOPF"
                st_Join = " INNER JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = H.ID "
                st_Select = "HAB_LOS_KOPF.LOSNR  "
                data_name = ColString("3666")
            Case Else
                id = "HAB.ID_HAB_KOPF"
                st_Select = "HAB_KOPF.NAME "
                data_name = ColString("3665")
        End Select

        'SUM_KUBATUR , COUNT ANZAHL
        Dim st_Group = " SELECT  HAB.ID_HAB_KOPF," + id + " ID , SUM(HAB.KUBATUR) SUM_KUBATUR   ,COUNT(HAB.ID) CNT	  FROM HAB " _
            + " INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " _
            + " WHERE HAB.ID_CIM_KOPF = 0" + IdCIM_Kopf.ToString _
            + " AND " + id + " IS NOT NULL " _
            + " GROUP BY HAB.ID_HAB_KOPF, " _
            + " " + id
        ' st_Join joins on H.ID, which holds the grouping key. With the default grouping there is
        ' no extra join, because HAB_KOPF already supplies DATA_NAME.
        Dim st = " SELECT H.ID, H.ID_HAB_KOPF , " + st_Select + " DATA_NAME ,HAB_KOPF.NAME KOPF_NAME  , " _
            + "HAB_KOPF.DATUM_HAB  ,H.SUM_KUBATUR  ,T_ME.KURZ T_ME_KURZ  ,H.CNT ANZAHL " _
            + "    FROM ( " + st_Group + " ) H " _
            + " INNER JOIN HAB_KOPF ON H.ID_HAB_KOPF = HAB_KOPF.ID " _
            + " INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID" _
            + " " + st_Join _
            + " LEFT JOIN HAB HDS ON HDS.ID_HAB_KOPF = HAB_KOPF.ID AND HDS.ID = ( SELECT MIN(ID) FROM HAB WHERE ID_T_ME IS NOT NULL AND   ID_HAB_KOPF = HAB_KOPF.ID  ) " _
            + " LEFT JOIN T_ME ON T_ME.ID = HDS.ID_T_ME " _
            + " ORDER BY  3,4  "
        ' The DATA_NAME caption depends on the grouping chosen above. These captions come from
        ' ColString rather than ColStringGrid, and the Else branch hides the ID and ID_HAB_KOPF
        ' columns.
        gcHAB.DataSource = DorlaVex.C_Data.Table(st)
        With gvHAB
            For cnt = 0 To .Columns.Count - 1
                Select Case .Columns(cnt).FieldName
                    Case "DATA_NAME"
                        .Columns(cnt).Caption = data_name
                    Case "KOPF_NAME"
                        .Columns(cnt).Caption = ColString("432")
                    Case "DATUM_HAB"
                        .Columns(cnt).Caption = ColString("434")
                    Case "SUM_KUBATUR"
                        .Columns(cnt).Caption = ColString("576")
                    Case "T_ME_KURZ"
                        .Columns(cnt).Caption = ColString("723")
                    Case "ANZAHL"
                        .Columns(cnt).Caption = ColString("3669")
                    Case Else
                        .Columns(cnt).Visible = False
                        .Columns(cnt).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' As in the other grids, grouping left over from a previous load is cleared before the
        ' view is rebuilt from the new data.
        gvHAB.ClearGrouping()
        gcHAB.ForceInitialize()

        gvHAB.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

#End Region

End Class
