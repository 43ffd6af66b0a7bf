' Lists open HAB headers for a lookup, fills matched header data into the form's KOPF and DETAIL
' tables, and sets up the read-only detail grid of gcLFS. Fill_Hab_KOPF loads the candidate
' headers into dataSourceHab, limited by the current ACL. PrefillData first rewrites each detail
' group's ANTEIL_PRECENT values through RoundNumberList. It then asks DataZuorden for a header for
' each editable KOPF row and passes a single match to FillHabdata. FillHabdata copies the header
' fields and derives ANTEIL_MENGE for that row's DETAIL rows, so the shares it uses are already
' rounded. The KOPF and DETAIL tables in dsSource are linked through KEY_FIELD.
Imports DevExpress.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.Html.Internal
Imports DevExpress.Utils.StructuredStorage.Internal
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout.Customization
Imports System.Text.RegularExpressions
Imports LanviVo
Imports JalviVia
Imports CalbeTra.Language.Translation
Imports DorlaVex

Partial Public Class F_BRIRIVO_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns the headers that can still be matched. The result is also kept in dataSourceHab,
    ''' with a placeholder row at the top.
    ''' </summary>
    Private Function Fill_Hab_KOPF() As DataTable

        Dim strSuchWhere As String = ""

        Dim pSQl As String

        Dim dTable As DataTable
        Dim drNew As DataRow

        ' Reads the hierarchy columns of the current ACL. The first column that is not null
        ' decides how wide the filter is.
        pSQl = "SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & C_SharedData.ID_ACL

        dTable = C_Data.Table(pSQl)
        ' If ID_ACL_0 is set, only headers of exactly this ACL are shown. Otherwise the match is
        ' on the first non-null ID_ACL_1..4 of the joined ACL. If the ACL row is missing or all
        ' five columns are null, strSuchWhere stays empty and no WHERE is added.
        If dTable.Rows.Count <> 0 Then
            If IsDBNull(dTable.Rows(0)("ID_ACL_0")) = False Then
                strSuchWhere = "HAB_KOPF.ID_ACL = " & C_SharedData.ID_ACL
            ElseIf IsDBNull(dTable.Rows(0)("ID_ACL_1")) = False Then
                strSuchWhere = "ACL.ID_ACL_1 = " & dTable.Rows(0)("ID_ACL_1")
            ElseIf IsDBNull(dTable.Rows(0)("ID_ACL_2")) = False Then
                strSuchWhere = "ACL.ID_ACL_2 = " & dTable.Rows(0)("ID_ACL_2")
            ElseIf IsDBNull(dTable.Rows(0)("ID_ACL_3")) = False Then
                strSuchWhere = "ACL.ID_ACL_3 = " & dTable.Rows(0)("ID_ACL_3")
            ElseIf IsDBNull(dTable.Rows(0)("ID_ACL_4")) = False Then
                strSuchWhere = "ACL.ID_ACL_4 = " & dTable.Rows(0)("ID_ACL_4")
            End If
        End If

        dTable = Nothing

        ' Sums the quantities per header over HAB rows with KUBATUR above zero. HAVING keeps only
        ' headers where none of those rows is linked to RECH_HOLZ_HAB or has an
        ' ID_LIEFERSCHEIN_DETAIL, and where exactly one distinct ID_T_ERFASSUNGSART occurs.
        Dim strSQl_HAB As String = "SELECT  HAB.ID_HAB_KOPF, SUM(HAB.KUBATUR) SUM_KUBATUR, " & _
                    "    SUM(HAB.MENGE_ATTO) SUM_MENGE_ATTO,SUM(HAB.MENGE_LUTRO) SUM_MENGE_LUTRO, " & _
                      "  SUM(HAB.MENGE_RM) SUM_MENGE_RM, SUM(HAB.MENGE_SRM) SUM_MENGE_SRM " & _
                       "FROM HAB_KOPF " & _
                      "INNER JOIN HAB  ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " & _
                       "LEFT JOIN RECH_HOLZ_HAB  ON HAB.ID = RECH_HOLZ_HAB.ID_HAB " & _
                      "WHERE ISNULL(HAB.KUBATUR,0) > 0 " & _
                      "GROUP BY HAB.ID_HAB_KOPF " & _
                      "HAVING SUM(CASE WHEN RECH_HOLZ_HAB.ID IS NULL AND HAB.ID_LIEFERSCHEIN_DETAIL IS NULL THEN 0 ELSE 1 END)=0 " & _
                      "AND COUNT( DISTINCT HAB.ID_T_ERFASSUNGSART) =1"

        ' Only headers whose HAB_KOPF_DEF has no DATUM_ABGESCHLOSSEN and that passed the aggregate
        ' filter are returned. The unit T_ME_KURZ comes from the HAB row with the smallest ID that
        ' has an ID_T_ME. The sort puts headers without FREITEXT1 last, then orders by FREITEXT1
        ' and NAME.
        pSQl = " SELECT HAB_KOPF.ID, HAB_KOPF.NAME , HAB_KOPF.DATUM_HAB, " & _
             " HAB_KOPF_DEF.FREITEXT1,HAB_KOPF_DEF.FREITEXT2, HAB_KOPF_DEF.FREITEXT3, HAB_KOPF_DEF.FREITEXT4, " & _
             "HAB_KOPF_DEF.FREITEXT5, " & _
             " HK_RELTABLE1.KURZ HK_RELTABLE1_KURZ , HK_RELTABLE2.KURZ HK_RELTABLE2_KURZ ," & _
               " HK_RELTABLE3.KURZ HK_RELTABLE3_KURZ , HK_RELTABLE4.KURZ HK_RELTABLE4_KURZ , HK_RELTABLE5.KURZ HK_RELTABLE5_KURZ " & _
               ", H.SUM_KUBATUR, H.SUM_MENGE_ATTO, H.SUM_MENGE_LUTRO, H.SUM_MENGE_RM, H.SUM_MENGE_SRM, T_ME.KURZ T_ME_KURZ " & _
               " FROM HAB_KOPF  INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " & _
               "AND HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN IS NULL INNER JOIN ( " & strSQl_HAB & " )  " & _
               " H ON H.ID_HAB_KOPF = HAB_KOPF.ID " & _
               " LEFT JOIN HAB HDS ON HDS.ID_HAB_KOPF = HAB_KOPF.ID AND HDS.ID = ( SELECT MIN(ID) FROM HAB WHERE ID_T_ME IS NOT NULL AND " & _
               "  ID_HAB_KOPF = HAB_KOPF.ID  ) " & _
               " LEFT JOIN T_ME ON T_ME.ID = HDS.ID_T_ME " & _
               " LEFT JOIN ACL ON ACL.ID = HAB_KOPF.ID_ACL " & _
               " LEFT JOIN T_RELTABLE HK_RELTABLE1 ON HK_RELTABLE1.ID = HAB_KOPF_DEF.ID_T_RELTABLE1 " & _
               " LEFT JOIN T_RELTABLE HK_RELTABLE2 ON HK_RELTABLE2.ID = HAB_KOPF_DEF.ID_T_RELTABLE2 " & _
               " LEFT JOIN T_RELTABLE HK_RELTABLE3 ON HK_RELTABLE3.ID = HAB_KOPF_DEF.ID_T_RELTABLE3 " & _
               " LEFT JOIN T_RELTABLE HK_RELTABLE4 ON HK_RELTABLE4.ID = HAB_KOPF_DEF.ID_T_RELTABLE4 " & _
               " LEFT JOIN T_RELTABLE HK_RELTABLE5 ON HK_RELTABLE5.ID = HAB_KOPF_DEF.ID_T_RELTABLE5 " & _
               If(strSuchWhere <> "", "WHERE " & strSuchWhere, "") & " ORDER BY " & _
               "case when HAB_KOPF_DEF.FREITEXT1 is null then 1 else 0 end, " & _
               " HAB_KOPF_DEF.FREITEXT1, HAB_KOPF.NAME  "

        dataSourceHab = C_Data.Table(pSQl)


        ' Inserts a row at position 0 with ID "0" and NAME "<Leer>". Columns 0 and 1 are ID and
        ' NAME by the SELECT order, so the lookup offers an empty choice.
        drNew = dataSourceHab.NewRow
        drNew(0) = "0"
        drNew(1) = "<Leer>"
        dataSourceHab.Rows.InsertAt(drNew, 0)

        Return dataSourceHab
    End Function

    ''' <summary>
    ''' Runs when gcLFS creates a view; only detail (child) views get the column setup.
    ''' </summary>
    Private Sub gcLFS_ViewRegistered(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.ViewOperationEventArgs) Handles gcLFS.ViewRegistered
        Dim gv As GridView = CType(e.View, GridView)
        If gv.IsDetailView Then
            SetDetailColumns(gv)
        End If
    End Sub

    ''' <summary>
    ''' Makes every column non-editable and non-focusable and gives known fields translated captions
    ''' from ColString. Columns that are not listed are hidden unless their name starts with
    ''' "CUST_COL_", so customer columns stay visible.
    ''' </summary>
    Private Sub SetDetailColumns(ByVal pGvView As GridView)
        Dim gvDetail As GridView = pGvView

        For i As Integer = 0 To gvDetail.Columns.Count - 1
            gvDetail.Columns(i).OptionsColumn.AllowEdit = False
            gvDetail.Columns(i).OptionsColumn.AllowFocus = False
            gvDetail.Columns(i).OptionsColumn.ReadOnly = True
            gvDetail.Columns(i).OptionsColumn.TabStop = False

            Select Case gvDetail.Columns(i).FieldName
                Case "LI_NUMMER"
                    gvDetail.Columns(i).Caption = ColString.Item("2215")
                Case "ORDNUNG"
                    gvDetail.Columns(i).Caption = ColString.Item("2545")
                Case "PROJEKT_NUMMER"
                    gvDetail.Columns(i).Caption = ColString.Item("2546")
                Case "T_TRANSPORTMITTEL_KURZ"
                    gvDetail.Columns(i).Caption = ColString.Item("2209")
                Case "TRANSPORTMITTEL_NR"
                    gvDetail.Columns(i).Caption = ColString.Item("2210")
                Case "AUFTRAG_NAME"
                    gvDetail.Columns(i).Caption = ColString.Item("1557")
                Case "AUFTRAG_NUMMER"
                    gvDetail.Columns(i).Caption = ColString.Item("1556")
                Case "T_HOLZSORTE_KURZ"
                    gvDetail.Columns(i).Caption = ColString.Item("2211")
                Case "T_HOLZART_KURZ"
                    gvDetail.Columns(i).Caption = ColString.Item("487")
                Case "MENGE"
                    gvDetail.Columns(i).Caption = ColString.Item("2547")
                    C_GridDX.gvColumnFormat(gvDetail.Columns(i), "0.00")
                Case "ANTEIL_PRECENT"
                    gvDetail.Columns(i).Caption = ColString.Item("2604")
                    ' The "0%" format multiplies by 100, so ANTEIL_PRECENT is stored as a
                    ' fraction; for example 0.25 is shown as 25%.
                    C_GridDX.gvColumnFormat(gvDetail.Columns(i), "0%")
                Case "ANTEIL_MENGE"
                    gvDetail.Columns(i).Caption = ColString.Item("2605")
                    C_GridDX.gvColumnFormat(gvDetail.Columns(i), "0.00")
                Case "T_ME_KURZ"
                    gvDetail.Columns(i).Caption = ColString.Item("511")
                Case "STUCK"
                    gvDetail.Columns(i).Caption = ColString.Item("2142")
                Case "LAGER"
                    gvDetail.Columns(i).Caption = ColString.Item("2544")
                Case "LAGER_NR"
                    gvDetail.Columns(i).Caption = ColString.Item("2543")
                Case Else
                    If Not gvDetail.Columns(i).FieldName.StartsWith("CUST_COL_") Then gvDetail.Columns(i).Visible = False
            End Select
        Next
        gvDetail = Nothing
        ' Runs after captions and visibility are set, so widths fit the final headers.
        pGvView.BestFitColumns()
    End Sub

    ''' <summary>
    ''' The pAction value 1 fills only KOPF rows that have no ID_HAB_KOPF yet. Any other value
    ''' refills every row marked EDIT.
    ''' </summary>
    Private Sub PrefillData(ByVal pAction As Integer)
        ' Berechnet die Anteile und Mengen neu
        Dim dtKopf As DataTable = dsSource.Tables("KOPF")
        Dim dtDetail As DataTable = dsSource.Tables("DETAIL")

        Dim dtEnu As IEnumerable(Of DataRow) = dtDetail.AsEnumerable

        For i As Integer = 0 To dtKopf.Rows.Count - 1
            Dim strKeyField As String = dtKopf.Rows(i).Item("KEY_FIELD").ToString

            ' 1. Ermittle Anteil in Prozent 
            Dim lstAnteilPrecent As List(Of Decimal) = (From r As DataRow In dtEnu.Select(Function(l) l).Where(Function(x) x.Field(Of String)("KEY_FIELD") = strKeyField) Select If(IsDBNull(r("ANTEIL_PRECENT")) = True, Decimal.Zero, r.Field(Of Decimal)("ANTEIL_PRECENT"))).ToList

            ' lstRund is written back by index, so it must keep the length and order of
            ' lstAnteilPrecent. Null shares were counted as zero.
            Dim lstRund As List(Of Decimal) = RoundNumberList(lstAnteilPrecent)

            ' The same filter runs again over the same enumeration, so lstupdate(j) is the row
            ' that supplied lstAnteilPrecent(j).
            Dim lstupdate As List(Of DataRow) = (From r As DataRow In dtEnu.Select(Function(l) l).Where(Function(x) x.Field(Of String)("KEY_FIELD") = strKeyField)).ToList

            For j As Integer = 0 To lstupdate.Count - 1
                lstupdate(j).Item("ANTEIL_PRECENT") = lstRund(j)
            Next

        Next


        If pAction = 1 Then
            Dim dtEnuKopf As EnumerableRowCollection(Of DataRow) = dtKopf.AsEnumerable

            Dim drLst As IEnumerable(Of DataRow) = (From r As DataRow In dtEnuKopf.Where(Function(r) IsDBNull(r("ID_HAB_KOPF")) = True AndAlso CBool(r.Field(Of Boolean)("EDIT")) = True).ToList)

            ' Prefixing "0" turns an empty ID into 0 and "15" into "015", which CInt reads as 15.
            For i As Integer = 0 To drLst.Count - 1
                ' NUR wenn in Kopftabelle
                Dim dtHab As DataTable = DataZuorden(CInt("0" & drLst.ElementAtOrDefault(i)("ID").ToString))

                ' Only a unique match is taken; no match or several matches leave the row
                ' unchanged.
                If dtHab.Rows.Count = 1 Then
                    FillHabdata(drLst.ElementAtOrDefault(i), dtHab.Rows(0))
                End If
                dtHab = Nothing
            Next
        Else
            ' Same lookup as above, but rows that already have a header are filled again.
            For i As Integer = 0 To dtKopf.Rows.Count - 1
                ' NUR wenn in Kopftabelle
                If CBool(dtKopf.Rows(i)("EDIT")) = True Then
                    Dim dtHab As DataTable = DataZuorden(CInt("0" & dtKopf.Rows(i)("ID").ToString))
                    If dtHab.Rows.Count = 1 Then
                        FillHabdata(dtKopf.Rows(i), dtHab.Rows(0))
                    End If
                    dtHab = Nothing
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Copies the chosen HAB header into the KOPF row and recomputes ANTEIL_MENGE of the DETAIL
    ''' rows with the same KEY_FIELD.
    ''' </summary>
    Private Sub FillHabdata(ByVal pDrTarget As DataRow, ByVal pDrSource As DataRow)

        With pDrTarget
            .Item("ID_HAB_KOPF") = pDrSource("ID")
            .Item("DATUM_HAB") = pDrSource("DATUM_HAB")
            .Item("SUM_KUBATUR") = pDrSource("SUM_KUBATUR")
            .Item("FREITEXT1") = pDrSource("FREITEXT1")
            .Item("FREITEXT2") = pDrSource("FREITEXT2")
            .Item("FREITEXT3") = pDrSource("FREITEXT3")
            .Item("FREITEXT4") = pDrSource("FREITEXT4")
            .Item("FREITEXT5") = pDrSource("FREITEXT5")
            ' A null unit converts to an empty string, so an existing T_ME_KURZ is kept instead of
            ' being cleared.
            If pDrSource("T_ME_KURZ").ToString <> "" Then
                .Item("T_ME_KURZ") = pDrSource("T_ME_KURZ")
            End If
        End With

        Dim dtDetail As DataTable = dsSource.Tables("DETAIL")

        ' fill detail data Anteil Menge

        gvLFS.BeginDataUpdate()
        ' The grid update is suspended while the detail rows of this KEY_FIELD are changed one
        ' after another.
        Dim lst As List(Of DataRow) = (From l As DataRow In dtDetail.AsEnumerable().Select(Function(x) x).Where(Function(s) s.Field(Of String)("KEY_FIELD") = pDrTarget.Item("KEY_FIELD").ToString)).ToList

        For i As Integer = 0 To lst.Count - 1

            ' ANTEIL_MENGE is SUM_KUBATUR times the fractional share, rounded to four decimals
            ' with midpoints away from zero, and a null on either side counts as 0. For example,
            ' 12.5 × 0.3 gives 3.75, and a row without a share gets 0.
            lst(i).Item("ANTEIL_MENGE") = Math.Round((If(IsDBNull(pDrSource("SUM_KUBATUR")) = True, 0, CDbl(pDrSource("SUM_KUBATUR"))) * If(IsDBNull(lst(i).Item("ANTEIL_PRECENT")) = True, 0, CDbl(lst(i).Item("ANTEIL_PRECENT")))), 4, MidpointRounding.AwayFromZero)

        Next

        ' Closes the update bracket opened above and redraws gvLFS with the new quantities.
        gvLFS.EndDataUpdate()
        gvLFS.RefreshData()
    End Sub

End Class
