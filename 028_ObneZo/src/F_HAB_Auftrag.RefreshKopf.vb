' Loads three DevExpress grids for the HAB header identified by IdHabKopf: a totals row for the
' header, its lots, and its Polter rows. Each grid is filled through C_Data.Table from SQL built
' by string concatenation. All three routines run in the same order: call RefreshData, drop focus,
' rebind the grid, caption the wanted columns from colStringGrid and hide the rest, clear
' grouping, then initialize. The lot and Polter routines can then refocus a row by its ID and call
' the matching FocusedRowChanged handler directly, so the handler's dependent work runs for the
' restored row.
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraRichEdit.Layout
Imports Microsoft.Data.SqlClient
Imports System.Data.Common
Imports DorlaVex

Partial Public Class F_HAB_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "GRID HAB Datenliste"

    ''' <summary>
    ''' Shows one summary row for header IdHabKopf with its NAME and the summed STK and KUBATUR of
    ''' its HAB rows; because of the INNER JOIN, a header with no HAB rows gives an empty grid.
    ''' </summary>
    Private Sub RefreshKopf()

        Dim strSql As String

        Dim strFieldName As String = ""
        RefreshData(strFieldName)

        strSql = "SELECT HAB_KOPF.NAME, SUM(HAB.STK) AS STK, SUM(HAB.KUBATUR) AS KUBATUR " &
                 "FROM HAB_KOPF INNER JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                 "WHERE HAB_KOPF.ID = " & IdHabKopf &
                 " GROUP BY HAB_KOPF.NAME"


        ' Focus is moved off all rows before the data source is swapped, so no row of the old
        ' table stays focused while the new one is bound.
        gvKopf.FocusInvalidRow()
        gcKopf.DataSource = C_Data.Table(strSql)

        ' Columns are generated from the query's fields. Only the named fields get captions; any
        ' other field is hidden and also removed from the customization form, so the user cannot
        ' bring it back.
        With gvKopf

            For i = 0 To .Columns.Count - 1
                strFieldName = .Columns(i).FieldName
                Select Case strFieldName
                    Case "NAME"
                        .Columns(i).Caption = colStringGrid.Item("432")
                    Case "STK"
                        .Columns(i).Caption = colStringGrid.Item("573")
                    Case "KUBATUR"
                        .Columns(i).Caption = colStringGrid.Item("576")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next
        End With
        ' Removing any grouping keeps the view a flat list of data rows.
        gvKopf.ClearGrouping()

        gcKopf.ForceInitialize()
        gvKopf.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' pSelID is the lot ID to refocus after reloading; 0 leaves the focus unset.
    ''' </summary>
    Private Sub RefreshHabLosKopf(pSelID As Integer)

        Dim gvIdRow As Integer
        Dim strSql As String
        Dim strFieldName As String = ""
        RefreshData(strFieldName)

        ' The LEFT JOIN on HAB repeats a lot once per HAB row, and DISTINCT collapses those
        ' repeats. The filter HAB.ID_LOS_KOPF IS NOT NULL drops lots that have no HAB row. Totals
        ' come from subquery GR, grouped per lot over this header's HAB rows only, so the join
        ' does not multiply them. Example: a lot with three HAB rows of 2 STK each joins to three
        ' identical rows, shows as one row, and GR gives SUM_HAB_STK 6.
        strSql = "SELECT DISTINCT " &
            "HAB_LOS_KOPF.ID, HAB_LOS_KOPF.LOSNR, ADR.KURZBEZEICHNUNG AS ADR_KURZ, GR.SUM_HAB_KUBATUR, " &
            "GR.SUM_HAB_STK, T_ZUGANGSART.LANG AS T_ZUGANGSART_LANG, " &
            "T_LIEFERART_VK.LANG AS T_LIEFERART_VK_LANG, T_LIEFERART_EK.LANG AS T_LIEFERART_EK_LANG, " &
            "T_EINSCHLAGSART.LANG AS  T_EINSCHLAGSART_LANG, T_RUECKEART.LANG AS T_RUECKEART_KURZ, " &
            "T_ABFUHR.LANG AS T_ABFUHR_LANG " &
        "FROM HAB_LOS_KOPF " &
        "LEFT JOIN HAB ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID " &
        "LEFT JOIN ADR ON  ADR.ID = HAB_LOS_KOPF.ID_ADR_WB " &
        " LEFT JOIN T_ZUGANGSART ON  T_ZUGANGSART.ID = HAB_LOS_KOPF.ID_T_ZUGANGSART " &
        " LEFT JOIN T_RUECKEART ON T_RUECKEART.ID = HAB_LOS_KOPF.ID_T_RUECKEART " &
        " LEFT JOIN T_ABFUHR ON T_ABFUHR.ID = HAB_LOS_KOPF.ID_T_ABFUHR " &
        " LEFT JOIN T_LIEFERART T_LIEFERART_VK ON T_LIEFERART_VK.ID = HAB_LOS_KOPF.ID_T_LIEFERART_VK " &
        " LEFT JOIN T_LIEFERART T_LIEFERART_EK ON T_LIEFERART_EK.ID = HAB_LOS_KOPF.ID_T_LIEFERART_EK" &
        " LEFT JOIN T_EINSCHLAGSART ON T_EINSCHLAGSART.ID = HAB_LOS_KOPF.ID_T_EINSCHLAGSART " &
        " LEFT JOIN ( " &
        "SELECT HAB.ID_LOS_KOPF,  SUM(HAB.KUBATUR) AS SUM_HAB_KUBATUR , SUM(HAB.STK) AS SUM_HAB_STK  " &
        " FROM HAB LEFT JOIN HAB_LOS_KOPF ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID  " &
        " WHERE HAB.ID_HAB_KOPF =0" & IdHabKopf & " " &
        " GROUP BY HAB.ID_LOS_KOPF ) GR ON GR.ID_LOS_KOPF= HAB_LOS_KOPF.ID " &
        " WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & IdHabKopf &
        " AND HAB.ID_LOS_KOPF IS NOT NULL " &
        " ORDER BY HAB_LOS_KOPF.LOSNR"

        gvLosdaten.FocusInvalidRow()
        gcLosdaten.DataSource = C_Data.Table(strSql)

        With gvLosdaten

            ' Caption keys are shared across the grids: "576" captions every cubature column and
            ' "573" every piece-count column. ID stays hidden but is still used below to find the
            ' row.
            For i = 0 To .Columns.Count - 1
                strFieldName = .Columns(i).FieldName
                Select Case strFieldName
                    Case "LOSNR"
                        .Columns(i).Caption = colStringGrid.Item("542")
                    Case "ADR_KURZ"
                        .Columns(i).Caption = colStringGrid.Item("519")
                    Case "SUM_HAB_KUBATUR"
                        .Columns(i).Caption = colStringGrid.Item("576")
                    Case "SUM_HAB_STK"
                        .Columns(i).Caption = colStringGrid.Item("573")
                    Case "T_ZUGANGSART_LANG"
                        .Columns(i).Caption = colStringGrid.Item("447")
                    Case "T_LIEFERART_VK_LANG"
                        .Columns(i).Caption = colStringGrid.Item("451")
                    Case "T_LIEFERART_EK_LANG"
                        .Columns(i).Caption = colStringGrid.Item("455")
                    Case "T_EINSCHLAGSART_LANG"
                        .Columns(i).Caption = colStringGrid.Item("459")
                    Case "T_RUECKEART_KURZ"
                        .Columns(i).Caption = colStringGrid.Item("463")
                    Case "T_ABFUHR_LANG"
                        .Columns(i).Caption = colStringGrid.Item("467")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next
        End With

        gvLosdaten.ClearGrouping()

        gcLosdaten.ForceInitialize()
        gvLosdaten.OptionsSelection.EnableAppearanceFocusedCell = False

        ' LocateByDisplayText searches from row handle gvIdRow, which is still 0 here. It returns
        ' Integer.MinValue when no row shows that ID, and in that case the focus stays unset.
        If pSelID <> 0 Then
            gvIdRow = gvLosdaten.LocateByDisplayText(gvIdRow, gvLosdaten.Columns("ID"), pSelID)
            If gvIdRow <> Integer.MinValue Then
                gvLosdaten.FocusedRowHandle = gvIdRow
                ' The handler is called with Nothing for both sender and event arguments, so it
                ' must not read either of them.
                gvLosdaten_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Follows the same pattern as RefreshHabLosKopf, but for the Polter rows of header IdHabKopf.
    ''' DISTINCT removes the repeats from the HAB join, Polter without HAB rows are dropped, and GR
    ''' supplies per-Polter totals from this header's HAB rows.
    ''' </summary>
    Private Sub RefreshPolter(pSelID As Integer)

        Dim gvIdRow As Integer
        Dim strSql As String
        Dim strFieldName As String = ""
        RefreshData(strFieldName)

        strSql = "SELECT DISTINCT  POLTER.ID, POLTER.NUMMER, GR.SUM_HAB_KUBATUR, GR.SUM_HAB_STK, " &
        "T_ABFUHRSTATUS.LANG AS T_ABFUHRSTATUS_LANG, T_WEGEZUSTAND.LANG AS T_WEGEZUSTAND_LANG " &
        "FROM POLTER LEFT JOIN HAB ON HAB.ID_POLTER = POLTER.ID " &
        "LEFT JOIN T_ABFUHRSTATUS ON T_ABFUHRSTATUS.ID = POLTER.ID_T_ABFUHRSTATUS " &
        " LEFT JOIN T_WEGEZUSTAND ON T_WEGEZUSTAND.ID = POLTER.ID_T_WEGEZUSTAND" &
        " LEFT JOIN ( " &
        "SELECT HAB.ID_POLTER,  SUM(HAB.KUBATUR) AS SUM_HAB_KUBATUR , SUM(HAB.STK) AS SUM_HAB_STK  " &
        " FROM HAB  LEFT JOIN POLTER ON HAB.ID_POLTER = POLTER.ID  " &
        " WHERE HAB.ID_HAB_KOPF =0" & IdHabKopf & " " &
        " GROUP BY HAB.ID_POLTER ) GR ON GR.ID_POLTER= POLTER.ID " &
        " WHERE POLTER.ID_HAB_KOPF = " & IdHabKopf &
        " AND HAB.ID_POLTER IS NOT NULL " &
        " ORDER BY POLTER.NUMMER"

        gvPolterdaten.FocusInvalidRow()
        gcPolterdaten.DataSource = C_Data.Table(strSql)


        ' T_WEGEZUSTAND_LANG is selected but has no case here, so it ends up hidden like ID.
        With gvPolterdaten

            For i = 0 To .Columns.Count - 1
                strFieldName = .Columns(i).FieldName
                Select Case strFieldName
                    Case "NUMMER"
                        .Columns(i).Caption = colStringGrid.Item("563")

                    Case "T_ABFUHRSTATUS_LANG"
                        .Columns(i).Caption = colStringGrid.Item("479")
                    Case "SUM_HAB_KUBATUR"
                        .Columns(i).Caption = colStringGrid.Item("576")
                    Case "SUM_HAB_STK"
                        .Columns(i).Caption = colStringGrid.Item("573")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next
        End With

        gvPolterdaten.ClearGrouping()

        gcPolterdaten.ForceInitialize()
        gvPolterdaten.OptionsSelection.EnableAppearanceFocusedCell = False


        ' Refocusing works as for lots: start at handle 0, skip if Integer.MinValue comes back,
        ' then run gvPolterdaten_FocusedRowChanged directly.
        If pSelID <> 0 Then
            gvIdRow = gvPolterdaten.LocateByDisplayText(gvIdRow, gvPolterdaten.Columns("ID"), pSelID)
            If gvIdRow <> Integer.MinValue Then
                gvPolterdaten.FocusedRowHandle = gvIdRow
                gvPolterdaten_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub


#End Region

End Class
