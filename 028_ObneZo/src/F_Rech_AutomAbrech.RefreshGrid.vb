' Rebuilds the lower grid (gcMain/gvMain) from the temp table #AUTOMAT_ABRECH, according to what
' is focused or selected in gvAbr. The method first captures the gvAbr selection and the IDs
' already ticked in AUSWAHL. It then picks one of three grouped queries over RECH_KOPF, using
' pAction and that selection. The result is loaded into a new DataTable, the earlier ticks are
' restored, and the table is bound. Columns are then made read-only except the tick column, given
' captions and formats, and EnableButtons runs last so button state reflects the new rows.
Imports DevExpress.XtraPivotGrid
Imports DorlaVex
Imports CalbeTra
Imports PelviRio
Imports JalviVia
Imports ObraBex
Imports DevExpress.XtraEditors
Imports Newtonsoft.Json.Linq
Imports WfpAI
Imports DevExpress.XtraRichEdit
Imports Markdig
Imports Newtonsoft.Json
Imports DevExpress.XtraBars
Imports MelriTo
Imports DevExpress.XtraSpellChecker.Native
Imports WfpCommGraphic
Imports WfpReporting

Partial Public Class F_Rech_AutomAbrech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reads gvAbr and the current gcMain table before replacing the table, so the order matters:
    ''' ticks are collected from the old DataSource before it is overwritten further down.
    ''' </summary>
    Private Sub RefreshGrid()


        Dim bSelected As Boolean = gvAbr.OptionsSelection.MultiSelectMode

        ' Comma-separated IDs of every selected gvAbr row, used as an SQL IN list in the second
        ' query; selected rows with IDs 4 and 9 give "4,9".
        Dim strItemID As String = ""

        ' Stays 0 unless exactly one gvAbr data row is focused, and a value of 0 is what routes to
        ' the IN-list query below.
        Dim intSelectedID As Integer = 0
        ' IDs of rows ticked in AUSWAHL before the reload, so the ticks survive the rebuild; only
        ' the single-focus branch fills it, so after a multi-select every tick is cleared.
        Dim lstSel As New ArrayList

        ' A negative FocusedRowHandle means no data row is focused; together with at most one
        ' selected row this is treated as a single-address view.
        If gvAbr.FocusedRowHandle >= 0 AndAlso gvAbr.SelectedRowsCount <= 1 Then

            ' The cell value is an Object and is converted implicitly to Integer.
            intSelectedID = gvAbr.GetFocusedRowCellValue("ID")
            If gcMain.DataSource IsNot Nothing Then
                With CType(gcMain.DataSource, DataTable)
                    For i As Integer = 0 To .Rows.Count - 1
                        ' AUSWAHL is the bit column cast in every query below, so it reads back as
                        ' a Boolean here.
                        If .Rows(i).Item("AUSWAHL") Then
                            lstSel.Add(.Rows(i).Item("ID"))
                        End If
                    Next
                End With
            End If
        Else
            ' With nothing focused and nothing selected this array is empty, UBound returns -1 and
            ' the loop does not run, so strItemID stays "" and the query later uses IN (NULL),
            ' which matches no rows.
            Dim RowHandles As Integer() = gvAbr.GetSelectedRows()
            For I As Integer = 0 To UBound(RowHandles)
                ' The separator is only added once strItemID already has content, so the list
                ' never starts with a comma.
                strItemID += IIf(strItemID = "", "", ",") & gvAbr.GetRowCellValue(RowHandles(I), "ID")
            Next
        End If


        ' True only when the single focused gvAbr ID is a T_KAT_ADRESS row with IST_WALDBESITZER =
        ' 1; with intSelectedID at 0 the lookup is for ID 0.
        Dim blVerkauft As Boolean = C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE IST_WALDBESITZER = 1 AND ID = " & intSelectedID).Rows.Count > 0

        ' When blVerkauft is true the btsiWB toggle is disabled, and the queries also ignore its
        ' Checked state in that case.
        btsiWB.Enabled = Not blVerkauft

        ' Aggregated with MAX because every query groups by the RECH_KOPF columns. It builds day
        ' offsets from DATUM_RECH with a T suffix and appends the discount terms in parentheses.
        ' For example, a net date 30 days out and a SKONTO1 date 10 days out whose SKONTO1 casts
        ' to 2 gives "30T (10T,2%)".
        Dim strFaellig As String = "MAX(CASE
            WHEN RECH_KOPF.DATUM_NETTO IS NOT NULL THEN CAST(DATEDIFF(day, RECH_KOPF.DATUM_RECH, RECH_KOPF.DATUM_NETTO) AS nvarchar) + 'T'
            ELSE ''
        END
      + CASE
        WHEN RECH_KOPF.DATUM_SKONTO1 IS NOT NULL OR RECH_KOPF.DATUM_SKONTO2 IS NOT NULL THEN
          ' (' +
          CASE WHEN RECH_KOPF.DATUM_SKONTO1 IS NOT NULL THEN CAST(DATEDIFF(day, RECH_KOPF.DATUM_RECH, RECH_KOPF.DATUM_SKONTO1) AS nvarchar) + 'T,' + CAST(RECH_KOPF.SKONTO1 AS nvarchar) + '%' ELSE '' END
          + CASE WHEN RECH_KOPF.DATUM_SKONTO2 IS NOT NULL THEN ' ' + CAST(DATEDIFF(day, RECH_KOPF.DATUM_RECH, RECH_KOPF.DATUM_SKONTO2) AS nvarchar) + 'T,' + CAST(RECH_KOPF.SKONTO2 AS nvarchar) + '%' ELSE '' END
          + ')'
        ELSE ''
        END
    ) "

        Dim strTable As String

        ' In the print action, #AUTOMAT_ABRECH is joined on RECH_KOPF.ID, and the HAB rows are
        ' LEFT joined. A header with no linked HAB rows therefore still appears, with NULL STK and
        ' KUBATUR.
        If pAction = "DRUCK" Then
            strTable = " SELECT RECH_KOPF.ID,CAST(0 AS bit) AS AUSWAHL, RECH_KOPF.NUMMER, RECH_KOPF.DATUM_RECH, ADR.KURZBEZEICHNUNG, ADR.BEMERKUNG, VERTRAG_KOPF.NUMMER AS VERTRAG," &
                IIf(blVerkauft, "T_LIEFERART.KURZ", "NULL") &
                " LIEFERART_EK ," &
                " T_ZAHLART.KURZ AS ZAHLART, T_GESCHAEFTSFALL.LANG AS GESCHAEFTSFALL," &
                strFaellig & " AS FALLIG," &
                " SUM(HAB.STK)  as STK, SUM(HAB.KUBATUR) AS KUBATUR," &
                " CAST(CASE WHEN RECH_KOPF.DATUM_GESPERRT IS NULL THEN 0 ELSE 1 END as bit) AS GESPERRT, CAST(CASE WHEN RECH_KOPF.DATUM_FREIGABE IS NULL THEN 0 ELSE 1 END AS bit) AS ABGESCHLOSSEN" &
                ",RECH_KOPF.BEMERKUNG_INTERN" &
                " FROM #AUTOMAT_ABRECH" &
                " INNER JOIN RECH_KOPF ON RECH_KOPF.ID = #AUTOMAT_ABRECH.ID" &
                " LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                " LEFT JOIN HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID" &
                " LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU" &
                " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF" &
                " LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = RECH_KOPF.ID_T_ZAHLART " &
                " LEFT JOIN T_GESCHAEFTSFALL ON T_GESCHAEFTSFALL.ID = RECH_KOPF.ID_T_GESCHAEFTSFALL" &
                IIf(blVerkauft, " LEFT JOIN HAB_LOS_KOPF ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID LEFT JOIN HAB_KOPF_DEF ON HAB.ID_HAB_KOPF = HAB_KOPF_DEF.ID_HAB_KOPF LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = ISNULL(HAB_LOS_KOPF.ID_T_LIEFERART_EK,HAB_KOPF_DEF.ID_T_LIEFERART_EK)", "") &
                IIf(Not blVerkauft AndAlso btsiWB.Checked, " LEFT JOIN (SELECT HAB_RECH_DATA.ID_HAB,MAX(HAB_RECH_DATA.ID_ADR) ID_ADR FROM #AUTOMAT_ABRECH INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = #AUTOMAT_ABRECH.ID INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = RECH_HOLZ_HAB.ID_HAB INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_WALDBESITZER = 1 GROUP BY HAB_RECH_DATA.ID_HAB) W ON W.ID_HAB = HAB.ID", "") &
                " GROUP BY RECH_KOPF.ID,RECH_KOPF.NUMMER,RECH_KOPF.DATUM_RECH,ADR.KURZBEZEICHNUNG,ADR.BEMERKUNG " &
                ",VERTRAG_KOPF.NUMMER," &
                IIf(blVerkauft, "T_LIEFERART.KURZ,", "") &
                IIf(Not blVerkauft AndAlso btsiWB.Checked, "W.ID_ADR,", "") &
                "T_ZAHLART.KURZ,T_GESCHAEFTSFALL.LANG,RECH_KOPF.DATUM_GESPERRT,RECH_KOPF.DATUM_FREIGABE,RECH_KOPF.BEMERKUNG_INTERN" &
                " ORDER BY RECH_KOPF.ID"
        ElseIf intSelectedID = 0 Then
            ' No single ID, so rows are limited to RECH_KOPF.ID_T_KAT_ADRESS in strItemID. Here
            ' #AUTOMAT_ABRECH is joined on HAB.ID rather than on RECH_KOPF.ID. LIEFERART_EK is
            ' decided per row by the address flag. The W subquery is always joined, but W.ID_ADR
            ' only enters GROUP BY when btsiWB is checked. That extra grouping key splits a header
            ' into one row per distinct W.ID_ADR.
            strTable = " SELECT RECH_KOPF.ID,CAST(0 AS bit) AS AUSWAHL, RECH_KOPF.NUMMER, RECH_KOPF.DATUM_RECH, ADR.KURZBEZEICHNUNG, ADR.BEMERKUNG, VERTRAG_KOPF.NUMMER AS VERTRAG," &
                "CASE WHEN T_KAT_ADRESS.IST_WALDBESITZER = 1 THEN T_LIEFERART.KURZ ELSE NULL END LIEFERART_EK, T_ZAHLART.KURZ AS ZAHLART, T_GESCHAEFTSFALL.LANG AS GESCHAEFTSFALL," &
                strFaellig & " AS FALLIG," &
                " SUM(HAB.STK)  as STK, SUM(HAB.KUBATUR) AS KUBATUR, CAST(CASE WHEN RECH_KOPF.DATUM_GESPERRT IS NULL THEN 0 ELSE 1 END as bit) AS GESPERRT, CAST(CASE WHEN RECH_KOPF.DATUM_FREIGABE IS NULL THEN 0 ELSE 1 END AS bit) AS ABGESCHLOSSEN,RECH_KOPF.BEMERKUNG_INTERN" &
                " FROM HAB" &
                " INNER JOIN #AUTOMAT_ABRECH ON #AUTOMAT_ABRECH.ID = HAB.ID" &
                " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID" &
                " INNER JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.ID_T_KAT_ADRESS IN (" & IIf(strItemID = "", "NULL", strItemID) & ")" &
                " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
                " LEFT JOIN HAB_KOPF_KAT_ADRESS_HABART ON HAB_KOPF_KAT_ADRESS_HABART.ID_HAB_KOPF = HAB.ID_HAB_KOPF AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS" &
                " LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU" &
                " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF" &
                " LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = RECH_KOPF.ID_T_ZAHLART " &
                " LEFT JOIN T_GESCHAEFTSFALL ON T_GESCHAEFTSFALL.ID = RECH_KOPF.ID_T_GESCHAEFTSFALL" &
                " LEFT JOIN HAB_LOS_KOPF ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID LEFT JOIN HAB_KOPF_DEF ON HAB.ID_HAB_KOPF = HAB_KOPF_DEF.ID_HAB_KOPF LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = ISNULL(HAB_LOS_KOPF.ID_T_LIEFERART_EK,HAB_KOPF_DEF.ID_T_LIEFERART_EK)" &
                " LEFT JOIN (SELECT HAB_RECH_DATA.ID_HAB,MAX(HAB_RECH_DATA.ID_ADR) ID_ADR FROM #AUTOMAT_ABRECH INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #AUTOMAT_ABRECH.ID INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_WALDBESITZER = 1 GROUP BY HAB_RECH_DATA.ID_HAB) W ON W.ID_HAB = HAB.ID" &
                " WHERE ((T_KAT_ADRESS.IST_LEER_HABART = 1 AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART IS NULL) OR HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART = HAB.ID_T_HABART)" &
                " GROUP BY RECH_KOPF.ID,RECH_KOPF.NUMMER,RECH_KOPF.DATUM_RECH,ADR.KURZBEZEICHNUNG,ADR.BEMERKUNG " &
                ",VERTRAG_KOPF.NUMMER," &
                "CASE WHEN T_KAT_ADRESS.IST_WALDBESITZER = 1 THEN T_LIEFERART.KURZ ELSE NULL END," &
                "T_ZAHLART.KURZ,T_GESCHAEFTSFALL.LANG,RECH_KOPF.DATUM_GESPERRT,RECH_KOPF.DATUM_FREIGABE,RECH_KOPF.BEMERKUNG_INTERN" &
                 IIf(btsiWB.Checked, ",CASE WHEN T_KAT_ADRESS.IST_WALDBESITZER = 1 THEN NULL ELSE W.ID_ADR END", "") &
                " ORDER BY RECH_KOPF.ID"
        Else

            ' Same shape as the IN-list query but bound to the one focused ID, which is
            ' concatenated into the RECH_KOPF, T_KAT_ADRESS and HAB_KOPF_KAT_ADRESS_HABART joins.
            ' The T_LIEFERART and W joins are added only when their select and GROUP BY parts are,
            ' so each IIf pair must change together.
            strTable = " SELECT RECH_KOPF.ID,CAST(0 AS bit) AS AUSWAHL, RECH_KOPF.NUMMER, RECH_KOPF.DATUM_RECH, ADR.KURZBEZEICHNUNG, ADR.BEMERKUNG, VERTRAG_KOPF.NUMMER AS VERTRAG," &
                IIf(blVerkauft, "T_LIEFERART.KURZ", "NULL") &
                " LIEFERART_EK," &
                " T_ZAHLART.KURZ AS ZAHLART, T_GESCHAEFTSFALL.LANG AS GESCHAEFTSFALL," &
                strFaellig & " AS FALLIG," &
                " SUM(HAB.STK)  as STK, SUM(HAB.KUBATUR) AS KUBATUR," &
                " CAST(CASE WHEN RECH_KOPF.DATUM_GESPERRT IS NULL THEN 0 ELSE 1 END as bit) AS GESPERRT, CAST(CASE WHEN RECH_KOPF.DATUM_FREIGABE IS NULL THEN 0 ELSE 1 END AS bit) AS ABGESCHLOSSEN" &
                ",RECH_KOPF.BEMERKUNG_INTERN" &
                " FROM HAB" &
                " INNER JOIN #AUTOMAT_ABRECH ON #AUTOMAT_ABRECH.ID = HAB.ID" &
                " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID" &
                " INNER JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.ID_T_KAT_ADRESS = " & intSelectedID &
                " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = " & intSelectedID &
                " LEFT JOIN HAB_KOPF_KAT_ADRESS_HABART ON HAB_KOPF_KAT_ADRESS_HABART.ID_HAB_KOPF = HAB.ID_HAB_KOPF AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_KAT_ADRESS = " & intSelectedID &
                " LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU" &
                " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF" &
                " LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = RECH_KOPF.ID_T_ZAHLART " &
                " LEFT JOIN T_GESCHAEFTSFALL ON T_GESCHAEFTSFALL.ID = RECH_KOPF.ID_T_GESCHAEFTSFALL" &
                IIf(blVerkauft, " LEFT JOIN HAB_LOS_KOPF ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID LEFT JOIN HAB_KOPF_DEF ON HAB.ID_HAB_KOPF = HAB_KOPF_DEF.ID_HAB_KOPF LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = ISNULL(HAB_LOS_KOPF.ID_T_LIEFERART_EK,HAB_KOPF_DEF.ID_T_LIEFERART_EK)", "") &
                IIf(Not blVerkauft AndAlso btsiWB.Checked, " LEFT JOIN (SELECT HAB_RECH_DATA.ID_HAB,MAX(HAB_RECH_DATA.ID_ADR) ID_ADR FROM #AUTOMAT_ABRECH INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #AUTOMAT_ABRECH.ID INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_WALDBESITZER = 1 GROUP BY HAB_RECH_DATA.ID_HAB) W ON W.ID_HAB = HAB.ID", "") &
                " WHERE ((T_KAT_ADRESS.IST_LEER_HABART = 1 AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART IS NULL) OR HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART = HAB.ID_T_HABART)" &
                " GROUP BY RECH_KOPF.ID,RECH_KOPF.NUMMER,RECH_KOPF.DATUM_RECH,ADR.KURZBEZEICHNUNG,ADR.BEMERKUNG " &
                ",VERTRAG_KOPF.NUMMER," &
                IIf(blVerkauft, "T_LIEFERART.KURZ,", "") &
                IIf(Not blVerkauft AndAlso btsiWB.Checked, "W.ID_ADR,", "") &
                "T_ZAHLART.KURZ,T_GESCHAEFTSFALL.LANG,RECH_KOPF.DATUM_GESPERRT,RECH_KOPF.DATUM_FREIGABE,RECH_KOPF.BEMERKUNG_INTERN" &
                " ORDER BY RECH_KOPF.ID"

        End If

        ' The WHERE clauses in the two non-print queries keep a HAB row when its HABART is mapped
        ' to the address, or when the address has IST_LEER_HABART = 1 and no mapping exists for
        ' that HAB header.
        Dim dt As DataTable = C_Data.Table(strTable)

        ' Restores the earlier ticks. IDs that are no longer in the result are dropped, and every
        ' other row is reset to False because every query returns AUSWAHL as 0.
        For I As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(I).Item("AUSWAHL") = lstSel.Contains(dt.Rows(I).Item("ID"))
        Next

        ' The column setup below reads this same DataTable through gcMain.DataSource, so it must
        ' be bound first.
        gcMain.DataSource = dt


        With gvMain

            For intCol As Integer = 0 To .Columns.Count - 1

                ' Only AUSWAHL is editable, focusable and a tab stop; every other column is
                ' read-only so that keyboard navigation moves between tick boxes.
                .Columns(intCol).OptionsColumn.ReadOnly = (.Columns(intCol).FieldName <> "AUSWAHL")
                .Columns(intCol).OptionsColumn.AllowEdit = (.Columns(intCol).FieldName = "AUSWAHL")
                .Columns(intCol).OptionsColumn.AllowFocus = (.Columns(intCol).FieldName = "AUSWAHL")
                .Columns(intCol).OptionsColumn.TabStop = (.Columns(intCol).FieldName = "AUSWAHL")


                Select Case .Columns(intCol).FieldName
                    Case "AUSWAHL"
                        .Columns(intCol).Caption = ColString.Item("327")
                        .Columns(intCol).OptionsColumn.AllowShowHide = False
                        ' The DataTable column is looked up by the grid column's index, which
                        ' assumes the gvMain column order matches the DataTable column order.
                        .Columns(intCol).ColumnEdit = C_GridDX.FormatColChc(gcMain.DataSource.columns(intCol).DataType)
                    Case "NUMMER"
                        .Columns(intCol).Caption = ColString.Item("2013")
                    Case "DATUM_RECH"
                        .Columns(intCol).ColumnEdit = C_GridDX.FormatColDate
                        .Columns(intCol).Caption = ColString.Item("2014")
                    Case "KURZBEZEICHNUNG"
                        .Columns(intCol).Caption = ColString.Item("2015")
                    Case "BEMERKUNG"
                        .Columns(intCol).Caption = ColString.Item("2016")
                    Case "VERTRAG"
                        .Columns(intCol).Caption = ColString.Item("729")
                    Case "LIEFERART_EK"
                        .Columns(intCol).Caption = ColString.Item("455")
                        ' LIEFERART_EK is hidden and cannot be moved unless blVerkauft is true. In
                        ' the IN-list query it is still filled per row, but it is displayed only
                        ' under that same condition.
                        .Columns(intCol).Visible = blVerkauft
                        .Columns(intCol).OptionsColumn.AllowMove = blVerkauft
                    Case "ZAHLART"
                        .Columns(intCol).Caption = ColString.Item("1472")
                    Case "GESCHAEFTSFALL"
                        .Columns(intCol).Caption = ColString.Item("1082")
                    Case "FALLIG"
                        .Columns(intCol).Caption = ColString.Item("2017")
                    Case "STK"
                        ' Piece counts are shown without decimals ("0"), while KUBATUR below is
                        ' shown with two ("0.00").
                        .Columns(intCol).ColumnEdit = C_GridDX.FormatColNum("0")
                        .Columns(intCol).Caption = ColString.Item("573")
                    Case "KUBATUR"
                        .Columns(intCol).ColumnEdit = C_GridDX.FormatColNum("0.00")
                        .Columns(intCol).Caption = ColString.Item("576")
                    Case "GESPERRT"
                        .Columns(intCol).Caption = ColString.Item("789")
                        ' GESPERRT and ABGESCHLOSSEN are bit flags derived from whether
                        ' DATUM_GESPERRT and DATUM_FREIGABE are set, so they use the same
                        ' check-box editor as AUSWAHL.
                        .Columns(intCol).ColumnEdit = C_GridDX.FormatColChc(gcMain.DataSource.columns(intCol).DataType)
                    Case "ABGESCHLOSSEN"
                        .Columns(intCol).Caption = ColString.Item("791")
                        .Columns(intCol).ColumnEdit = C_GridDX.FormatColChc(gcMain.DataSource.columns(intCol).DataType)
                    Case "BEMERKUNG_INTERN"
                        .Columns(intCol).Caption = ColString.Item("707")

                    ' Any other field, such as ID, is hidden and locked in place, so it stays in
                    ' the data without being shown.
                    Case Else

                        .Columns(intCol).Visible = False
                        .Columns(intCol).OptionsColumn.AllowMove = False

                End Select
            Next
        End With


        ' Runs after binding so the button state is computed from the rows and ticks just loaded.
        EnableButtons()

    End Sub

End Class
