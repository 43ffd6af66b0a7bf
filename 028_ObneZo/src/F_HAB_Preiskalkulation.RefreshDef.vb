' Rebuilds the price calculation grid for the current head record and wires two grid events to it.
' RefreshDef reads the head's calculation flags and picks a row filter from the active tab. It
' then builds SQL from the category rows in dtKa: a SELECT INTO fills the temp table #HTMP with
' per-category quantity, unit, price and rate, and a grouped query over it yields one row per
' assortment combination. Price and margin columns of that result are filled in code and bound to
' gcEdit, and the per-category columns are then shown or captioned. The double-click handler
' starts editing, and the popup handler trims the column header menu.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Localization
Imports DorlaVex
Imports LanreTo
Imports CalbeTra
Imports ObraBex

Partial Public Class F_HAB_Preiskalkulation
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Must run after dtKa, dtKH and the session temp tables #PREIS_RECH and #HRD exist, since the
    ''' generated SQL and the row loop read all of them.
    ''' </summary>
    Private Sub RefreshDef()
        Dim strFilter As String = ""

        ' Rows(0) assumes a HAB_KOPF row with IdHabKopf exists; the flag values are assigned as
        ' strings and rely on VB converting them to Boolean.
        With C_Data.Table("SELECT HAB_KOPF.PREISKALK_SCHLAG,HAB_KOPF.PREISKALK_RUCK,HAB_KOPF.PREISKALK_FIXBETRAG FROM HAB_KOPF WHERE HAB_KOPF.ID = " & IdHabKopf).Rows(0)
            bciSchlag.Checked = .Item("PREISKALK_SCHLAG").ToString
            bciRuck.Checked = .Item("PREISKALK_RUCK").ToString
            beiFixBetrag.EditValue = .Item("PREISKALK_FIXBETRAG")
        End With

        Select Case xtcMain.SelectedTabPage.Name
            Case xtpStamm.Name
                If gvHabdaten.FocusedRowHandle >= 0 Then
                    ' The literal 0 is prefixed to the ID text, so ID 57 gives "HAB.ID = 057"
                    ' (read as 57) and an empty cell gives "HAB.ID = 0".
                    strFilter = "HAB.ID = 0" & gvHabdaten.GetFocusedRowCellValue("ID")
                Else
                    Exit Sub
                End If
            Case xtpLos.Name
                If gvLosdaten.FocusedRowHandle >= 0 Then
                    ' A lot row without an ID selects the head's records that have no lot, e.g.
                    ' "HAB.ID_LOS_KOPF IS NULL"; otherwise "= 12".
                    strFilter = "HAB.ID_HAB_KOPF = " & IdHabKopf & " AND HAB.ID_LOS_KOPF" & IIf(gvLosdaten.GetFocusedRowCellValue("ID").ToString = "", " IS NULL", " = " & gvLosdaten.GetFocusedRowCellValue("ID").ToString)
                Else
                    Exit Sub
                End If
            Case xtpListe.Name
                ' The list tab needs no focused row and takes every record of the head.
                strFilter = "HAB.ID_HAB_KOPF = " & IdHabKopf
        End Select

        CType(Me.gcEdit.MainView, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns("LAENGE").Visible = btsiLange.Checked

        Dim strSelect, strFrom, strInto, strGroupBy, strFilterKu, strSq As String
        strInto = "SELECT HAB.ID"
        strFrom = " FROM HAB_KOPF LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID LEFT JOIN T_ME ON T_ME.ID = HAB.ID_T_ME"
        ' With length off, NULL AS LAENGE keeps the column in the result so the grid column still
        ' binds.
        strSelect = "SELECT HAB.ID_T_HABART, ISNULL(T_HABART.LANG,'<leer>') AS HABART,T_HOLZART.KURZ AS HA, T_HOLZSORTE.KURZ AS HS, T_GKL.KURZ AS GKL, T_STKL.KURZ AS STKL," & IIf(btsiLange.Checked, "HAB.LAENGE", "NULL AS LAENGE") & " , SUM(HAB.KUBATUR) AS KUBATUR"
        strGroupBy = " GROUP BY T_HABART.LANG,HAB.ID_T_HABART,T_HABART.LDNR,T_HOLZART.KURZ,T_HOLZSORTE.KURZ,T_GKL.KURZ,T_STKL.KURZ," & IIf(btsiLange.Checked, "HAB.LAENGE,", "") & "HAB.ID_T_ME,HAB.ID_T_HOLZART,HAB.ID_T_HOLZSORTE,HAB.ID_T_GKL,HAB.ID_T_STKL"
        ' The quantity field is chosen by the first set unit flag; {0} becomes a category ID to
        ' use that category's unit alias, or is removed to use HAB's own unit from the T_ME join
        ' in strFrom.
        strFilterKu = "(CASE WHEN T_ME{0}.FM = 1 THEN HAB.KUBATUR WHEN T_ME{0}.RM=1 THEN HAB.MENGE_RM WHEN T_ME{0}.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME{0}.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME{0}.MWH=1 THEN HAB.MENGE_MWH  WHEN T_ME{0}.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME{0}.LUTRO=1 THEN HAB.MENGE_LUTRO ELSE HAB.MENGE END)"
        ' Correlates rows of #HTMP (H2) with the current group for the IDS list; ISNULL with 0 or
        ' 9999 makes NULL match NULL.
        strSq = " FROM #HTMP H2 INNER JOIN HAB A ON A.ID = H2.ID" &
            " AND ISNULL(A.ID_T_HABART,0)  = ISNULL(HAB.ID_T_HABART,0)" &
            " AND ISNULL(A.ID_T_HOLZART,0)  = ISNULL(HAB.ID_T_HOLZART,0)" &
            " AND ISNULL(A.ID_T_HOLZSORTE,0)  = ISNULL(HAB.ID_T_HOLZSORTE,0)" &
            " AND ISNULL(A.ID_T_GKL,0)  = ISNULL(HAB.ID_T_GKL,0)" &
            " AND ISNULL(A.ID_T_ME,0)  = ISNULL(HAB.ID_T_ME,0)" &
            " AND ISNULL(A.ID_T_STKL,0)  = ISNULL(HAB.ID_T_STKL,0)" & IIf(btsiLange.Checked, " AND ISNULL(A.LAENGE,0)  = ISNULL(HAB.LAENGE,0)", "")
        For i As Integer = 0 To dtKa.Rows.Count - 1
            ' Cleared here and set later only when a row carries a foreign currency for this
            ' category.
            dtKa.Rows(i)("VISCOL") = False
            With dtKa.Rows(i)
                Dim bo As Boolean = True
                ' Output invoice categories are blanked to NULL in SQL when the user may not see
                ' them, so their amounts never reach the margin totals.
                If (.Item("IST_AUSGANGSRECHNUNG") And Not Me.AllowSeeAusgangRechData) Then
                    bo = False
                End If
                ' Values come from the price record R first, then from H with its unit, else from
                ' HAB itself; currency and rate are always taken from R.
                strInto = strInto & String.Format("," & If(bo, " (CASE WHEN R{0}.ID_HAB IS NOT NULL THEN 1 ELSE 0 END)", " NULL ") & " AS BELEG{0}," &
                                                  If(bo, " (CASE WHEN R{0}.ID_HAB IS NOT NULL THEN R{0}.MENGE WHEN H{0}.ID IS NOT NULL THEN " & strFilterKu & " ELSE " & strFilterKu.Replace("{0}", "") & "     END) ", "NULL") & " AS MENGE{0}," &
                                                  If(bo, " (CASE WHEN R{0}.ID_HAB IS NOT NULL THEN R{0}.ID_T_ME WHEN H{0}.ID IS NOT NULL THEN H{0}.ID_T_ME ELSE HAB.ID_T_ME END) ", " NULL ") & "AS ID_T_ME{0}," &
                                                  If(bo, " (CASE WHEN R{0}.ID_HAB IS NOT NULL THEN R{0}.PREIS_EINH WHEN H{0}.ID IS NOT NULL THEN H{0}.PREIS_EINH ELSE NULL END) ", "NULL") & " AS PREIS_EINH{0}," &
                                                  If(bo, " ISNULL(H{0}.ABSCH_PRE_EIN,0)", "NULL") & " AS ABSCH_PRE_EIN{0},R{0}.ID_T_WAEHRUNG ID_T_WAEHRUNG{0},R{0}.KURS KURS{0}", .Item("ID").ToString)
                ' Each category gets its own aliases suffixed with its ID, so category 7 joins R7,
                ' H7 and T_ME7 without collisions.
                strFrom = strFrom & String.Format(" LEFT JOIN #PREIS_RECH R{0} ON R{0}.ID_HAB = HAB.ID AND R{0}.ID_T_KAT_ADRESS = {0}" &
                                                  " LEFT JOIN #HRD        H{0} ON H{0}.ID_HAB = HAB.ID AND H{0}.ID_T_KAT_ADRESS = {0}" &
                                                  " LEFT JOIN T_ME     T_ME{0} ON T_ME{0}.ID = H{0}.ID_T_ME", .Item("ID").ToString)
                ' The NULL numeric(10,2) columns are placeholders that the loop below fills per
                ' row.
                strSelect = strSelect & String.Format(",H.BELEG{0}, SUM(H.MENGE{0}) AS MENGE{0}, H.ID_T_ME{0}, H.PREIS_EINH{0},CAST(NULL as numeric(10,2)) AS ALLPREI2{0},CAST(NULL as numeric(10,2)) AS ALLPREIS{0}, H.ABSCH_PRE_EIN{0},CAST(NULL as numeric(10,2)) AS ABSCH_PREIS{0},H.ID_T_WAEHRUNG{0},H.KURS{0}", .Item("ID").ToString)
                strGroupBy = strGroupBy & String.Format(", H.BELEG{0}, H.ID_T_ME{0}, H.PREIS_EINH{0}, H.ABSCH_PRE_EIN{0},H.ID_T_WAEHRUNG{0},H.KURS{0}", .Item("ID").ToString)
                ' Adds the category's values to the IDS match so a record is listed only under the
                ' group it was summed into.
                strSq = strSq & String.Format(" AND  ISNULL(H2.BELEG{0},9999) = ISNULL(H.BELEG{0},9999)" &
                                              " AND ISNULL(H2.ID_T_ME{0},0) = ISNULL(H.ID_T_ME{0},0)" &
                                              " AND ISNULL(H2.PREIS_EINH{0},0) = ISNULL(H.PREIS_EINH{0},0)" &
                                              " AND ISNULL(H2.ABSCH_PRE_EIN{0},0) = ISNULL(H.ABSCH_PRE_EIN{0},0) " &
                                              " AND ISNULL(H2.ID_T_WAEHRUNG{0},0) = ISNULL(H.ID_T_WAEHRUNG{0},0)" &
                                              " AND ISNULL(H2.KURS{0},0) = ISNULL(H.KURS{0},0) ", .Item("ID").ToString)
            End With
        Next
        ' IDS concatenates matching record IDs via FOR XML PATH(''), giving text like ",12,15"
        ' with a leading comma.
        strSelect = strSelect & ",CAST(NULL as numeric(10,2)) AS DB0,CAST(NULL as numeric(10,2)) AS DBFM0,CAST(NULL as numeric(10,2)) AS DB1,CAST(NULL as numeric(10,2)) AS DBFM1," &
            "(SELECT ','+CAST(A.ID as nvarchar)" & strSq & " Group By A.ID Order By A.ID For Xml PATH('') ) AS IDS"
        ' SELECT INTO fails if #HTMP already exists on the connection, which is why the Finally
        ' block drops it.
        C_Data.ExecuteSQL(strInto & " INTO #HTMP" & strFrom & " WHERE " & strFilter)
        Dim dt As DataTable
        Try
            dt = C_Data.Table(strSelect & " FROM #HTMP H LEFT JOIN HAB ON HAB.ID = H.ID LEFT JOIN T_HABART ON T_HABART.ID = HAB.ID_T_HABART LEFT JOIN T_HOLZART ON T_HOLZART.ID = HAB.ID_T_HOLZART LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE LEFT JOIN T_GKL ON T_GKL.ID = HAB.ID_T_GKL LEFT JOIN T_STKL ON T_STKL.ID = HAB.ID_T_STKL LEFT JOIN T_ME ON T_ME.ID = HAB.ID_T_ME" &
                                           strGroupBy & " ORDER BY T_HABART.LDNR,T_HOLZART.KURZ,T_HOLZSORTE.KURZ,T_GKL.KURZ,T_STKL.KURZ" & IIf(btsiLange.Checked, ",HAB.LAENGE", ""))
        Finally
            ' Runs even if the grouped query throws, so the next refresh can create #HTMP again.
            C_Data.ExecuteSQL("DROP TABLE #HTMP")
        End Try
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim s, s2 As String
            s = ""
            s2 = ""
            For j As Integer = 0 To dtKa.Rows.Count - 1
                Dim n As Integer = CInt(dtKa.Rows(j)("ID").ToString)
                Dim bo As Boolean = True
                If (dtKa.Rows(j).Item("IST_AUSGANGSRECHNUNG") And Not Me.AllowSeeAusgangRechData) Then
                    bo = False
                End If
                ' VISCOL stays True once any row shows a currency other than IdT_Waehrung,
                ' switching on the original-currency column below.
                If dt.Rows(i).Item("ID_T_WAEHRUNG" & n).ToString <> "" AndAlso dt.Rows(i).Item("ID_T_WAEHRUNG" & n) <> Me.IdT_Waehrung Then

                    dtKa.Rows(j)("VISCOL") = True

                End If
                Dim st, st2, stab As String
                st = dt.Rows(i).Item("MENGE" & n).ToString
                st2 = dt.Rows(i).Item("PREIS_EINH" & n).ToString
                stab = dt.Rows(i).Item("ABSCH_PRE_EIN" & n).ToString
                ' A missing rate counts as 0 so the write-down product still computes.
                If stab = "" Then
                    stab = 0
                End If
                If i = 0 Then
                    ' dt.Select scans all rows, so checking on the first row alone settles
                    ' visibility for the whole category.
                    CType(Me.abgvEdit, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns("ABSCH_PREIS" & n).Visible = dt.Select("BELEG" & n & " = 1").Length <> 0
                End If

                ' A category is left out when flagged as excluded, or when dtKH lists allowed
                ' types for it and none matches this row's type (NULL matched with IS NULL).
                If ((dtKa.Rows(j)("IST_KALK_AUSSCHLIESSEN")) OrElse (dtKH.Select("ID_T_KAT_ADRESS = " & n).Length <> 0 AndAlso dtKH.Select("ID_T_KAT_ADRESS = " & n & " AND ID_T_HABART" & IIf(dt.Rows(i).Item("ID_T_HABART").ToString = "", " IS NULL", " = " & dt.Rows(i).Item("ID_T_HABART").ToString)).Length = 0)) Then
                    dt.Rows(i).Item("ALLPREI2" & n) = DBNull.Value
                    dt.Rows(i).Item("ALLPREIS" & n) = DBNull.Value
                    dt.Rows(i).Item("ABSCH_PREIS" & n) = DBNull.Value

                Else


                    If st = "" OrElse st2 = "" Then
                        dt.Rows(i).Item("ALLPREI2" & n) = DBNull.Value
                        dt.Rows(i).Item("ALLPREIS" & n) = DBNull.Value
                        dt.Rows(i).Item("ABSCH_PREIS" & n) = DBNull.Value

                    Else
                        Dim p, pBetrAbschreib, k As Decimal
                        ' Products are rounded to two decimals through text, e.g. quantity 10
                        ' times price 25.5 gives p = 255.00.
                        p = CDec(CalbeTra.c_format.to_string(CDbl(st) * CDbl(st2), "0.00"))
                        pBetrAbschreib = CDec(CalbeTra.c_format.to_string(CDbl(st) * CDbl(stab), "0.00"))
                        k = 1.0
                        ' Rate 0 or empty keeps k = 1 to avoid division by zero; with KURS 1.2,
                        ' 255.00 becomes ALLPREIS 212.50.
                        If dt.Rows(i).Item("KURS" & n).ToString <> "" AndAlso dt.Rows(i).Item("KURS" & n) <> 0 Then
                            k = CDec(dt.Rows(i).Item("KURS" & n))
                        End If
                        If bo Then
                            dt.Rows(i).Item("ALLPREI2" & n) = p
                            dt.Rows(i).Item("ALLPREIS" & n) = p / k
                            dt.Rows(i).Item("ABSCH_PREIS" & n) = pBetrAbschreib / k
                        End If
                        ' Output invoices add and all other categories subtract, e.g. +212.50 and
                        ' -100.00 give s = 112.50; s2 does the same with write-down amounts.
                        s = CalbeTra.c_format.to_string(CDec(IIf(s = "", 0, s)) + (IIf(dtKa(j).Item("IST_AUSGANGSRECHNUNG"), 1, -1) * p / k), "0.00")
                        s2 = CalbeTra.c_format.to_string(CDec(IIf(s2 = "", 0, s2)) + (IIf(dtKa(j).Item("IST_AUSGANGSRECHNUNG"), 1, -1) * pBetrAbschreib / k), "0.00")
                    End If
                End If
            Next
            dt.Rows(i).Item("DB0") = IIf(s = "", DBNull.Value, s)
            ' Per-unit margin divides by KUBATUR only when it is present and non-zero, e.g. 112.50
            ' / 5 = 22.50.
            If s <> "" AndAlso dt.Rows(i).Item("KUBATUR").ToString <> "" AndAlso dt.Rows(i).Item("KUBATUR") <> 0 Then
                dt.Rows(i).Item("DBFM0") = s / dt.Rows(i).Item("KUBATUR")
            Else
                dt.Rows(i).Item("DBFM0") = DBNull.Value
            End If
            dt.Rows(i).Item("DB1") = IIf(s2 = "", DBNull.Value, s2)
            If s2 <> "" AndAlso dt.Rows(i).Item("KUBATUR").ToString <> "" AndAlso dt.Rows(i).Item("KUBATUR") <> 0 Then
                dt.Rows(i).Item("DBFM1") = s2 / dt.Rows(i).Item("KUBATUR")
            Else
                dt.Rows(i).Item("DBFM1") = DBNull.Value
            End If
        Next
        Me.gcEdit.DataSource = dt
        For i As Integer = 0 To dtKa.Rows.Count - 1
            ' The original-currency column appears only for categories flagged VISCOL, whose
            ' converted column caption then gets strWahrung appended.
            CType(Me.abgvEdit, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns("ALLPREI2" & dtKa.Rows(i)("ID").ToString).Visible = dtKa.Rows(i)("VISCOL")
            CType(Me.abgvEdit, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns("ALLPREIS" & dtKa.Rows(i)("ID").ToString).Caption = colString2("725") & IIf(dtKa.Rows(i)("VISCOL"), " " & strWahrung, "")
        Next
        With Me.gcEdit
            ' BeginUpdate and EndUpdate batch the per-column BestFit into one redraw.
            .BeginUpdate()
            For Each dtCo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn In CType(Me.abgvEdit, DevExpress.XtraGrid.Views.BandedGrid.BandedGridView).Columns
                dtCo.BestFit()
            Next
            .EndUpdate()
        End With

    End Sub

    Private Sub abgvEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles abgvEdit.DoubleClick
        ' EventArgs carries no position, so the current mouse position is hit-tested; editing
        ' starts only on a row while the edit button is enabled, visible and the form is not
        ' read-only.
        If Not Me.bolReadOnly AndAlso Me.bbiBearbeiten.Enabled AndAlso Me.bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always AndAlso CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).CalcHitInfo(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl.PointToClient(System.Windows.Forms.Control.MousePosition)).InRow Then
            Me.bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub abgvEdit_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles abgvEdit.PopupMenuShowing
        ' Only the column header menu is changed; best-fit, clear sorting, clear filter and group
        ' box items are hidden, other menus stay unchanged.
        If (e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Column) Then
            Dim dxColumnMenu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
            For i As Integer = 0 To dxColumnMenu.Items.Count - 1
                Select Case dxColumnMenu.Items(i).Tag
                    Case GridStringId.MenuColumnBestFitAllColumns, GridStringId.MenuColumnBestFitColumn
                        dxColumnMenu.Items(i).Visible = False
                    Case GridStringId.MenuColumnClearSorting, GridStringId.MenuColumnClearFilter
                        dxColumnMenu.Items(i).Visible = False
                    Case GridStringId.MenuColumnGroupBox
                        dxColumnMenu.Items(i).Visible = False
                End Select
            Next
        End If
    End Sub

End Class
