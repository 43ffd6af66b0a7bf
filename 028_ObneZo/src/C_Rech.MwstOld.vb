' Derives an invoice's VAT breakdown and header totals from its wood positions, goods positions
' and surcharge/discount entries, then stores them. Three queries feed one shared in-memory list
' of tax rates, each holding a full taxable base and a cash-discount-eligible base. After all
' sources are added, per-rate rows in RECH_MWST are rewritten, with existing rows reused in ID
' order and surplus rows deleted. The resulting net, gross and discount-base totals then go into
' RECH_KOPF in one update, so the tax rows must be finished before the header is written.
Partial Public Class C_Rech
#Region "Abschlag"
    ''' <summary>
    ''' Running totals are kept as strings, where "" means no contribution yet; such a total is
    ''' later written as SQL NULL instead of 0.
    ''' </summary>
    Private Sub MakeMwst_Old(pIDRechKopf As Integer)
        'Die Berechnung wird aus RECH_WAREN, RECH_HOLZ und Abschlägen hergeleitet und gespeichert
        Dim cMWSTSaldo As New ArrayList

        Dim SQL As String = "Select ID,PROZENT FROM T_MWST ORDER BY LDNR"

        Dim dtMWSt As DataTable = DorlaVex.C_Data.Table(SQL)
        For iCounter As Integer = 0 To dtMWSt.Rows.Count - 1
            ' Each entry is {tax ID, full base, percent, cash-discount base}, with both bases
            ' starting as DBNull so that rates with no contribution can be skipped when saving.
            cMWSTSaldo.Add(New Object() {dtMWSt.Rows(iCounter)("ID"), DBNull.Value, dtMWSt.Rows(iCounter)("PROZENT"), DBNull.Value})
        Next
        dtMWSt = Nothing

        'bei den Totalabschluss von Holzpositionen kein MwstID verwenden
        SQL = "Select ID_T_MWST,SUM(PREIS) As PREIS FROM RECH_HOLZ WHERE SUBTOTAL = 0 And ID_RECH_KOPF = " & pIDRechKopf & " GROUP BY ID_T_MWST"
        ' Sums wood positions that are neither subtotals nor surcharge rows themselves. To each
        ' position's price it adds the prices of RECH_HOLZ rows tied to it through RECH_HOLZ_HAB
        ' and RECH_HOLZ_ABSCHLAG, and groups the result per tax rate.
        SQL = "Select RECH_HOLZ.ID_T_MWST,SUM(ISNULL(RECH_HOLZ.PREIS,0)+ISNULL(A.PREIS,0)) As PREIS FROM RECH_HOLZ " &
                        "LEFT JOIN (Select MAIN.ID_RECH_HOLZ,SUM(RECH_HOLZ.PREIS) As PREIS " &
                        "FROM (Select RECH_HOLZ_HAB.ID_RECH_HOLZ, RECH_HOLZ_ABSCHLAG.ID	" &
                        "FROM RECH_HOLZ_HAB	" &
                        "INNER JOIN RECH_HOLZ_ABSCHLAG On RECH_HOLZ_ABSCHLAG.ID_RECH_HOLZ_ABSCHLAG_KOPF = RECH_HOLZ_HAB.ID_RECH_HOLZ_ABSCHLAG_KOPF	" &
                        "WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = " & pIDRechKopf &
                        "	GROUP BY RECH_HOLZ_HAB.ID_RECH_HOLZ, RECH_HOLZ_ABSCHLAG.ID) MAIN " &
                        "INNER JOIN RECH_HOLZ On RECH_HOLZ.ID_RECH_HOLZ_ABSCHLAG = MAIN.ID " &
                        "GROUP BY MAIN.ID_RECH_HOLZ) A On A.ID_RECH_HOLZ = RECH_HOLZ.ID " &
                        "WHERE ID_RECH_HOLZ_ABSCHLAG Is NULL And SUBTOTAL = 0 And ID_RECH_KOPF = " & pIDRechKopf &
                        " GROUP BY RECH_HOLZ.ID_T_MWST"
        Dim dtRECHHOLZ_MWST As DataTable
        ' Holds the wood tax ID only when all wood positions share one rate; 0 otherwise.
        Dim MWST0_RechHolz As Integer = 0
        Dim BruttoPreisRechAbschlag As String = ""
        Dim NettoPreisRechPos As String = ""
        Dim NettoPreisRechHolz As String = ""
        Dim NettoPreisRechWaren As String = ""
        Dim NettoPreisRechAbschlag As String = ""
        dtRECHHOLZ_MWST = DorlaVex.C_Data.Table(SQL)
        If dtRECHHOLZ_MWST.Rows.Count = 1 Then
            ' The "0" prefix lets a DBNull ID, whose ToString is "", convert to 0 instead of
            ' failing.
            MWST0_RechHolz = "0" & dtRECHHOLZ_MWST.Rows(0)("ID_T_MWST").ToString
        End If
        For iCounter As Integer = 0 To dtRECHHOLZ_MWST.Rows.Count - 1
            ' Rows without a tax ID still count toward the net totals below; they just add nothing
            ' to any rate's base.
            If Not IsDBNull(dtRECHHOLZ_MWST.Rows(iCounter)("ID_T_MWST")) And Not IsDBNull(dtRECHHOLZ_MWST.Rows(iCounter)("PREIS")) Then
                For X As Integer = 0 To cMWSTSaldo.Count - 1
                    If cMWSTSaldo(X)(0) = dtRECHHOLZ_MWST.Rows(iCounter)("ID_T_MWST") Then
                        cMWSTSaldo(X)(1) = IIf(IsDBNull(cMWSTSaldo(X)(1)), 0, cMWSTSaldo(X)(1)) + dtRECHHOLZ_MWST.Rows(iCounter)("PREIS")
                        ' Wood prices are always cash-discount eligible, so they go into both the
                        ' full base and the discount base.
                        cMWSTSaldo(X)(3) = IIf(IsDBNull(cMWSTSaldo(X)(3)), 0, cMWSTSaldo(X)(3)) + dtRECHHOLZ_MWST.Rows(iCounter)("PREIS")
                    End If
                Next
            End If
            If Not IsDBNull(dtRECHHOLZ_MWST.Rows(iCounter)("PREIS")) Then
                NettoPreisRechHolz = CDbl(IIf(NettoPreisRechHolz = "", 0, NettoPreisRechHolz)) + dtRECHHOLZ_MWST.Rows(iCounter)("PREIS")
                NettoPreisRechPos = CDbl(IIf(NettoPreisRechPos = "", 0, NettoPreisRechPos)) + dtRECHHOLZ_MWST.Rows(iCounter)("PREIS")
            End If
        Next
        dtRECHHOLZ_MWST = Nothing

        ' The column and FROM text come from WfpNGgen.C_Gen, so the summed goods price per tax
        ' rate is defined there rather than here.
        SQL = "Select RECH_WAREN.ID_T_MWST," & WfpNGgen.C_Gen.GetColumn("RECH", 114, True, False) & " As PREIS FROM " & WfpNGgen.C_Gen.GetFrom("RECH", 114, "") &
        " WHERE RECH_KOPF.ID = " & pIDRechKopf & " GROUP BY RECH_WAREN.ID_T_MWST"
        Dim dtRECHWAREN_MWST As DataTable = DorlaVex.C_Data.Table(SQL)
        For iCounter As Integer = 0 To dtRECHWAREN_MWST.Rows.Count - 1
            If Not IsDBNull(dtRECHWAREN_MWST.Rows(iCounter)("ID_T_MWST")) And Not IsDBNull(dtRECHWAREN_MWST.Rows(iCounter)("PREIS")) Then
                For X As Integer = 0 To cMWSTSaldo.Count - 1
                    If cMWSTSaldo(X)(0) = dtRECHWAREN_MWST.Rows(iCounter)("ID_T_MWST") Then
                        cMWSTSaldo(X)(1) = IIf(IsDBNull(cMWSTSaldo(X)(1)), 0, cMWSTSaldo(X)(1)) + dtRECHWAREN_MWST.Rows(iCounter)("PREIS")
                        ' As with wood, goods prices count fully toward the cash-discount base.
                        cMWSTSaldo(X)(3) = IIf(IsDBNull(cMWSTSaldo(X)(3)), 0, cMWSTSaldo(X)(3)) + dtRECHWAREN_MWST.Rows(iCounter)("PREIS")
                    End If
                Next
            End If
            If Not IsDBNull(dtRECHWAREN_MWST.Rows(iCounter)("PREIS")) Then
                NettoPreisRechWaren = CDbl(IIf(NettoPreisRechWaren = "", 0, NettoPreisRechWaren)) + dtRECHWAREN_MWST.Rows(iCounter)("PREIS")
                NettoPreisRechPos = CDbl(IIf(NettoPreisRechPos = "", 0, NettoPreisRechPos)) + dtRECHWAREN_MWST.Rows(iCounter)("PREIS")
            End If
        Next
        dtRECHWAREN_MWST = Nothing

        ' Surcharges are added to these copies of the position total, so the net position total
        ' stays unchanged.
        NettoPreisRechAbschlag = NettoPreisRechPos
        BruttoPreisRechAbschlag = NettoPreisRechPos
        ' Starts the cash-discount base from the net position total. Discount-flagged surcharges
        ' and the tax on the discount base are added to it later.
        Dim NettoPreiSkontoRechAbschlag As String = BruttoPreisRechAbschlag
        'SKONTO
        SQL = "Select " & IIf(MWST0_RechHolz = 0, "RECH_ABSCHLAG.ID_T_MWST", "(Case When RECH_ABSCHLAG.MWST_WIE_HOLZ=1 Then " & MWST0_RechHolz & " Else RECH_ABSCHLAG.ID_T_MWST End) As ID_T_MWST") &
        ",SUM(RECH_ABSCHLAG.PREIS) As PREIS" &
        ",SUM(Case When RECH_ABSCHLAG.SKONTO = 1 Then RECH_ABSCHLAG.PREIS Else NULL End) As PREIS_SKONTO" &
        " FROM RECH_ABSCHLAG" &
        " INNER JOIN T_ABSCHLAG_TYP On T_ABSCHLAG_TYP.ID = RECH_ABSCHLAG.ID_T_ABSCHLAG_TYP And T_ABSCHLAG_TYP.IST_BRUTTO_CALC = 1" &
        " WHERE RECH_ABSCHLAG.ID_RECH_KOPF = " & pIDRechKopf &
        " GROUP BY " & IIf(MWST0_RechHolz = 0, "RECH_ABSCHLAG.ID_T_MWST", "(Case When RECH_ABSCHLAG.MWST_WIE_HOLZ=1 Then " & MWST0_RechHolz & " Else RECH_ABSCHLAG.ID_T_MWST End)")
        ' Only surcharge types marked IST_BRUTTO_CALC are read. When wood has a single rate,
        ' entries with MWST_WIE_HOLZ take that rate instead of their own.
        Dim dtRECHABSCHLAG_MWST As DataTable = DorlaVex.C_Data.Table(SQL)
        For iCounter As Integer = 0 To dtRECHABSCHLAG_MWST.Rows.Count - 1
            If Not IsDBNull(dtRECHABSCHLAG_MWST.Rows(iCounter)("ID_T_MWST")) And Not IsDBNull(dtRECHABSCHLAG_MWST.Rows(iCounter)("PREIS")) Then
                For X As Integer = 0 To cMWSTSaldo.Count - 1
                    If cMWSTSaldo(X)(0) = dtRECHABSCHLAG_MWST.Rows(iCounter)("ID_T_MWST") Then
                        cMWSTSaldo(X)(1) = IIf(IsDBNull(cMWSTSaldo(X)(1)), 0, cMWSTSaldo(X)(1)) + dtRECHABSCHLAG_MWST.Rows(iCounter)("PREIS")
                        ' Only the part of a surcharge flagged SKONTO enters the discount base;
                        ' the full amount always enters the full base.
                        If Not IsDBNull(dtRECHABSCHLAG_MWST.Rows(iCounter)("PREIS_SKONTO")) Then
                            cMWSTSaldo(X)(3) = IIf(IsDBNull(cMWSTSaldo(X)(3)), 0, cMWSTSaldo(X)(3)) + dtRECHABSCHLAG_MWST.Rows(iCounter)("PREIS_SKONTO")
                        End If
                    End If
                Next
            End If
            ' Every surcharge amount raises both the gross and the net surcharge-inclusive totals,
            ' even when it has no tax ID.
            If Not IsDBNull(dtRECHABSCHLAG_MWST.Rows(iCounter)("PREIS")) Then
                BruttoPreisRechAbschlag = CDbl(IIf(BruttoPreisRechAbschlag = "", 0, BruttoPreisRechAbschlag)) + dtRECHABSCHLAG_MWST.Rows(iCounter)("PREIS")
                NettoPreisRechAbschlag = CDbl(IIf(NettoPreisRechAbschlag = "", 0, NettoPreisRechAbschlag)) + dtRECHABSCHLAG_MWST.Rows(iCounter)("PREIS")
            End If
            If Not IsDBNull(dtRECHABSCHLAG_MWST.Rows(iCounter)("PREIS_SKONTO")) Then
                NettoPreiSkontoRechAbschlag = CDbl(IIf(NettoPreiSkontoRechAbschlag = "", 0, NettoPreiSkontoRechAbschlag)) + dtRECHABSCHLAG_MWST.Rows(iCounter)("PREIS_SKONTO")
            End If
        Next

        dtRECHABSCHLAG_MWST = Nothing

        ' Existing tax rows for this invoice are fetched in ID order so they can be overwritten
        ' before any new rows are inserted.
        Dim dtRECHMWST As DataTable = DorlaVex.C_Data.Table("Select ID FROM RECH_MWST WHERE ID_RECH_KOPF = " & pIDRechKopf & " ORDER BY ID")

        ' Rates with no contribution at all are skipped, so they neither consume an existing row
        ' nor create a new one.
        For iCounter As Integer = 0 To cMWSTSaldo.Count - 1
            If Not IsDBNull(cMWSTSaldo(iCounter)(1)) Then
                If dtRECHMWST.Rows.Count = 0 Then 'INSERT
                    SQL = "INSERT INTO RECH_MWST (ID_RECH_KOPF,ID_T_MWST,PREIS,PREIS_GRUND,PREIS_SKONTO,PREIS_GRUND_SKONTO) VALUES ({0},{1},{2},{3},{4},{5})"
                Else
                    SQL = "UPDATE RECH_MWST Set ID_RECH_KOPF = {0},ID_T_MWST = {1},PREIS = {2},PREIS_GRUND = {3},PREIS_SKONTO = {4},PREIS_GRUND_SKONTO = {5} WHERE ID = " & dtRECHMWST.Rows(0)("ID")
                    ' Removing the consumed row means the next rate updates the next existing row.
                    ' Whatever rows remain are deleted after the loop.
                    dtRECHMWST.Rows.Remove(dtRECHMWST.Rows(0))
                End If
                Dim Grund As String = "NULL"
                Dim GrundSkonto As String = "NULL"
                ' Without a discount base, both discount columns are written as NULL.
                If Not IsDBNull(cMWSTSaldo(iCounter)(3)) Then
                    Grund = CalbeTra.c_format.to_string(cMWSTSaldo(iCounter)(3), "0.00")
                    ' Tax on the discount base, taken from the base already formatted to two
                    ' decimals; a DBNull percent gives 0.
                    GrundSkonto = CalbeTra.c_format.to_string(CDbl(Grund) * IIf(IsDBNull(cMWSTSaldo(iCounter)(2)), 0, cMWSTSaldo(iCounter)(2)) / 100, "0.00")
                End If

                ' The base is formatted to two decimals before the percent is applied, and the
                ' result is formatted again. Example: base 200.00 at 19 gives 38.00.
                Dim dblMWSTPreis As Double = CalbeTra.c_format.to_string(CDbl(CalbeTra.c_format.to_string(cMWSTSaldo(iCounter)(1), "0.00")) * IIf(IsDBNull(cMWSTSaldo(iCounter)(2)), 0, cMWSTSaldo(iCounter)(2)) / 100, "0.00")
                ' The placeholders map to PREIS as the tax, PREIS_GRUND as the full base,
                ' PREIS_SKONTO as the tax on the discount base, and PREIS_GRUND_SKONTO as the
                ' discount base. Commas are replaced by dots for SQL number literals.
                SQL = String.Format(SQL, pIDRechKopf, cMWSTSaldo(iCounter)(0), CalbeTra.c_format.to_string(dblMWSTPreis, "0.00").Replace(",", "."), CalbeTra.c_format.to_string(cMWSTSaldo(iCounter)(1), "0.00").Replace(",", "."), GrundSkonto.Replace(",", "."), Grund.Replace(",", "."))
                DorlaVex.C_Data.ExecuteSQL(SQL)

                ' Gross total = position net + surcharges + VAT of every saved rate.
                BruttoPreisRechAbschlag = CDbl(IIf(BruttoPreisRechAbschlag = "", 0, BruttoPreisRechAbschlag)) + dblMWSTPreis
                ' The discount base grows by its own tax, so SKONTO_GRUND ends up as a gross
                ' amount.
                NettoPreiSkontoRechAbschlag = CDbl(IIf(NettoPreiSkontoRechAbschlag = "", 0, NettoPreiSkontoRechAbschlag)) + CDbl(IIf(GrundSkonto = "NULL", 0, GrundSkonto))
            End If
        Next
        ' Deletes old tax rows that no rate needed this time.
        For iCounter As Integer = 0 To dtRECHMWST.Rows.Count - 1
            SQL = "DELETE FROM RECH_MWST WHERE ID = " & dtRECHMWST.Rows(iCounter)("ID")
            DorlaVex.C_Data.ExecuteSQL(SQL)
        Next

        ' Each total that received a value is formatted to two decimals before being written;
        ' totals still at "" stay empty.
        If BruttoPreisRechAbschlag <> "" Then
            BruttoPreisRechAbschlag = CalbeTra.c_format.to_string(CDbl(BruttoPreisRechAbschlag), "0.00")
        End If
        If NettoPreiSkontoRechAbschlag <> "" Then
            NettoPreiSkontoRechAbschlag = CalbeTra.c_format.to_string(CDbl(NettoPreiSkontoRechAbschlag), "0.00")
        End If
        If NettoPreisRechHolz <> "" Then
            NettoPreisRechHolz = CalbeTra.c_format.to_string(CDbl(NettoPreisRechHolz), "0.00")
        End If
        If NettoPreisRechWaren <> "" Then
            NettoPreisRechWaren = CalbeTra.c_format.to_string(CDbl(NettoPreisRechWaren), "0.00")
        End If
        If NettoPreisRechPos <> "" Then
            NettoPreisRechPos = CalbeTra.c_format.to_string(CDbl(NettoPreisRechPos), "0.00")
        End If
        If NettoPreisRechAbschlag <> "" Then
            NettoPreisRechAbschlag = CalbeTra.c_format.to_string(CDbl(NettoPreisRechAbschlag), "0.00")
        End If
        ' S is a one-row derived table carrying the discount base, joined on 1=1 so both
        ' cash-discount levels can use it. Example: S.PREIS 119.00 and SKONTO1 2 give
        ' SKONTO1_PREIS -2.38 and BRUTTOPREIS_SKONTO1 = gross - 2.38.
        SQL = "UPDATE RECH_KOPF Set NETTOPREIS = " & IIf(NettoPreisRechPos = "", "NULL", NettoPreisRechPos.Replace(",", ".")) &
        ",NETTOPREIS_HOLZ = " & IIf(NettoPreisRechHolz = "", "NULL", NettoPreisRechHolz.Replace(",", ".")) &
        ",NETTOPREIS_WAREN = " & IIf(NettoPreisRechWaren = "", "NULL", NettoPreisRechWaren.Replace(",", ".")) &
        ",NETTOPREIS_ABSCHLAG = " & IIf(NettoPreisRechAbschlag = "", "NULL", NettoPreisRechAbschlag.Replace(",", ".")) &
        ",RECH_KOPF.SKONTO1_PREIS = -1*ROUND(RECH_KOPF.SKONTO1*S.PREIS/100,2)" &
        ",RECH_KOPF.SKONTO2_PREIS = -1*ROUND(RECH_KOPF.SKONTO2*S.PREIS/100,2)" &
        ",BRUTTOPREIS = " & IIf(BruttoPreisRechAbschlag = "", "NULL", BruttoPreisRechAbschlag.Replace(",", ".")) &
        ",BRUTTOPREIS_SKONTO1 = " & IIf(BruttoPreisRechAbschlag = "", "NULL", BruttoPreisRechAbschlag.Replace(",", ".")) & "-ROUND(RECH_KOPF.SKONTO1*S.PREIS/100,2)" &
        ",BRUTTOPREIS_SKONTO2 = " & IIf(BruttoPreisRechAbschlag = "", "NULL", BruttoPreisRechAbschlag.Replace(",", ".")) & "-ROUND(RECH_KOPF.SKONTO2*S.PREIS/100,2)" &
        ",SKONTO_GRUND = S.PREIS" &
        " FROM RECH_KOPF" &
        " LEFT JOIN (Select " & IIf(NettoPreiSkontoRechAbschlag = "", "NULL", NettoPreiSkontoRechAbschlag.Replace(",", ".")) & " As PREIS) S On 1=1" &
        " WHERE RECH_KOPF.ID = " & pIDRechKopf
        ' When the discount base is NULL, the SKONTO columns computed from S also come out NULL,
        ' while the net and gross columns are still written.
        DorlaVex.C_Data.ExecuteSQL(SQL)

    End Sub
#End Region
End Class
