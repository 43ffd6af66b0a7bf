' Recomputes the per-rate tax breakdown and the totals of one RECH_KOPF invoice from its wood,
' goods and surcharge lines, and writes them back. MakeMwst reads the header flags and seeds an
' in-memory list with one entry per T_MWST rate. It then adds per-rate amounts from three queries
' in a fixed order: wood, goods, then surcharges, after first realigning the tax ids of
' MWST_WIE_HOLZ surcharges. Running totals are kept as strings, where an empty string means
' nothing was added and is later written as NULL. Per-rate results go to RECH_MWST, reusing
' existing rows, and the header totals are set in one final UPDATE.
Option Explicit On
Option Infer Off
Imports WfpNGgen.C_Gen
Imports CalbeTra
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting.Drawing

Partial Public Class C_Rech

    Private Shared Sub MakeMwst(ByVal pIdRechKopf As Integer)
        Dim objRg As New rg(Nothing)
        objRg.daq = New ArrayList
        Dim strSQL As String
        Dim dtMwst As DataTable
        Dim intI1 As Integer
        Dim intI2 As Integer
        Dim blnBrutto As Boolean = True
        Dim blnSkontoHolz As Boolean
        Dim blnSkontoWaren As Boolean
        ' The header row must exist, because Rows(0) throws on an empty result. blnBrutto takes
        ' its value from IST_NETTO and chooses how every tax amount below is derived.
        strSQL = "Select IST_NETTO,SKONTO_HOLZ,SKONTO_WAREN FROM RECH_KOPF WHERE ID= 0" & pIdRechKopf
        With DorlaVex.C_Data.Table(strSQL)
            blnBrutto = CBool(.Rows(0)("IST_NETTO"))
            blnSkontoHolz = CBool(.Rows(0)("SKONTO_HOLZ"))
            blnSkontoWaren = CBool(.Rows(0)("SKONTO_WAREN"))
        End With
        ' Each entry in objRg.daq is a four-element array: [0] T_MWST ID, [1] summed amount, [2]
        ' PROZENT, [3] amount subject to SKONTO. DBNull in [1] or [3] means no line added to it,
        ' and entries still DBNull in [1] are never written. Rates keep LDNR order.
        strSQL = "Select ID,PROZENT FROM T_MWST ORDER BY LDNR"
        With DorlaVex.C_Data.Table(strSQL)
            For intI1 = 0 To .Rows.Count - 1
                objRg.daq.Add(New Object() {.Rows(intI1)("ID"), System.DBNull.Value, .Rows(intI1)("PROZENT"), System.DBNull.Value})
            Next
        End With
        ' dJK is called with a tax id as a string, and its Decimal result is used below as the
        ' percent rate for that id.
        Dim dJK As New cf(Of String, Decimal)(AddressOf objRg.dar)

        ' Sums per tax id the PREIS of top-level wood rows (no ID_RECH_HOLZ_ABSCHLAG, SUBTOTAL =
        ' 0). To each row it adds the summed PREIS of the RECH_HOLZ rows linked to it through
        ' RECH_HOLZ_HAB and RECH_HOLZ_ABSCHLAG for this invoice. The vbTab characters only act as
        ' whitespace in the SQL text.
        strSQL = "Select RECH_HOLZ.ID_T_MWST,SUM(ISNULL(RECH_HOLZ.PREIS,0)+ISNULL(A.PREIS,0)) As PREIS" &
            " FROM RECH_HOLZ" &
            " LEFT JOIN (Select MAIN.ID_RECH_HOLZ,SUM(RECH_HOLZ.PREIS) As PREIS" &
            " FROM (Select RECH_HOLZ_HAB.ID_RECH_HOLZ, RECH_HOLZ_ABSCHLAG.ID" & vbTab & "FROM RECH_HOLZ_HAB" & vbTab & "INNER JOIN RECH_HOLZ_ABSCHLAG On RECH_HOLZ_ABSCHLAG.ID_RECH_HOLZ_ABSCHLAG_KOPF = RECH_HOLZ_HAB.ID_RECH_HOLZ_ABSCHLAG_KOPF" & vbTab & "WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = " & pIdRechKopf &
            vbTab & "GROUP BY RECH_HOLZ_HAB.ID_RECH_HOLZ, RECH_HOLZ_ABSCHLAG.ID) MAIN" &
            " INNER JOIN RECH_HOLZ On RECH_HOLZ.ID_RECH_HOLZ_ABSCHLAG = MAIN.ID" &
            " GROUP BY MAIN.ID_RECH_HOLZ) A On A.ID_RECH_HOLZ = RECH_HOLZ.ID" &
            " WHERE ID_RECH_HOLZ_ABSCHLAG Is NULL And SUBTOTAL = 0 And ID_RECH_KOPF = " & pIdRechKopf &
            " GROUP BY RECH_HOLZ.ID_T_MWST"

        ' strI2 collects distinct wood tax ids as a comma list. strN, strNH, strNW and strNA are
        ' net sums; strBH is the gross total and strBW the amount subject to SKONTO.
        Dim strI2 As String = ""
        Dim strN As String = ""
        Dim strNH As String = ""
        Dim strNW As String = ""
        Dim strNA As String = ""
        Dim strBH As String = ""
        Dim strBW As String = ""
        With DorlaVex.C_Data.Table(strSQL)
            For intI1 = 0 To .Rows.Count - 1
                ' DBNull.ToString gives an empty string, so rows without a tax id are kept out of
                ' the list.
                If CStr(.Rows(intI1)("ID_T_MWST").ToString) <> "" Then
                    ' Commas wrap both sides so that id 1 is not found inside an existing 12.
                    If InStr("," & strI2 & ",", "," & .Rows(intI1)("ID_T_MWST").ToString & ",") = 0 Then
                        strI2 = strI2 & IIf(strI2 = "", "", ",") & .Rows(intI1)("ID_T_MWST").ToString
                    End If
                End If
                If Not IsDBNull(.Rows(intI1)("ID_T_MWST")) And Not IsDBNull(.Rows(intI1)("PREIS")) Then
                    For intI2 = 0 To objRg.daq.Count - 1
                        ' Only the entry whose rate id matches gets the amount. Rows with no
                        ' matching T_MWST entry add nothing per rate, but they still count in the
                        ' totals below.
                        If objRg.daq(intI2)(0) = .Rows(intI1)("ID_T_MWST") Then
                            objRg.daq(intI2)(1) = IIf(IsDBNull(objRg.daq(intI2)(1)), 0, objRg.daq(intI2)(1)) + .Rows(intI1)("PREIS")
                            If blnSkontoHolz Then
                                objRg.daq(intI2)(3) = IIf(IsDBNull(objRg.daq(intI2)(3)), 0, objRg.daq(intI2)(3)) + .Rows(intI1)("PREIS")
                            End If
                        End If
                    Next
                End If
                If Not IsDBNull(.Rows(intI1)("PREIS")) Then
                    ' With blnBrutto set, PREIS is added to the net sums unchanged, and strBH is
                    ' later built from strN plus the tax.
                    If blnBrutto Then
                        strNH = CStr(CDbl(If(strNH = "", 0, strNH)) + .Rows(intI1)("PREIS"))
                        strN = CStr(CDbl(If(strN = "", 0, strN)) + .Rows(intI1)("PREIS"))
                    Else
                        Dim curHolz As Decimal = c_format.to_decimal(CStr(.Rows(intI1)("PREIS")))
                        Dim curWert1 As Decimal = dJK(.Rows(intI1)("ID_T_MWST").ToString)
                        ' Otherwise the tax is taken out of PREIS as PREIS/(100+rate)*rate,
                        ' rounded to two places. For example, 59.50 at 19 gives 9.50 tax and 50.00
                        ' net, while the full 59.50 goes to strBH.
                        Dim curWert2 As Decimal = c_format.to_string((curHolz / (100 + curWert1)) * curWert1, "0.00")
                        Dim curWert3 As Decimal = curHolz - curWert2
                        strNH = CStr(CDbl(If(strNH = "", 0, strNH)) + curWert3)
                        strN = CStr(CDbl(If(strN = "", 0, strN)) + curWert3)
                        strBH = CStr(CDbl(IIf(strBH = "", 0, strBH)) + .Rows(intI1)("PREIS"))
                    End If
                    ' The whole wood amount counts toward the SKONTO base only when the header's
                    ' SKONTO_HOLZ flag is set.
                    If blnSkontoHolz Then
                        strBW = CStr(CDbl(IIf(strBW = "", 0, strBW)) + .Rows(intI1)("PREIS"))
                    End If
                End If
            Next
        End With

        ' Goods amounts per RECH_WAREN tax id are handled the same way as the wood rows, but with
        ' SKONTO_WAREN and strNW.
        strSQL = "Select RECH_WAREN.ID_T_MWST," & GetColumn("RECH", 114, True, False) & " As PREIS" &
            " FROM " & GetFrom("RECH", 114, "") &
            " WHERE RECH_KOPF.ID = " & pIdRechKopf &
            " GROUP BY RECH_WAREN.ID_T_MWST"

        With DorlaVex.C_Data.Table(strSQL)
            For intI1 = 0 To .Rows.Count - 1
                If Not IsDBNull(.Rows(intI1)("ID_T_MWST")) And Not IsDBNull(.Rows(intI1)("PREIS")) Then
                    For intI2 = 0 To objRg.daq.Count - 1
                        If objRg.daq(intI2)(0) = .Rows(intI1)("ID_T_MWST") Then
                            objRg.daq(intI2)(1) = IIf(IsDBNull(objRg.daq(intI2)(1)), 0, objRg.daq(intI2)(1)) + .Rows(intI1)("PREIS")
                            If blnSkontoWaren Then
                                objRg.daq(intI2)(3) = IIf(IsDBNull(objRg.daq(intI2)(3)), 0, objRg.daq(intI2)(3)) + .Rows(intI1)("PREIS")
                            End If
                        End If
                    Next
                End If
                If Not IsDBNull(.Rows(intI1)("PREIS")) Then
                    If blnBrutto Then
                        strNW = CStr(CDbl(If(strNW = "", 0, strNW)) + .Rows(intI1)("PREIS"))
                        strN = CStr(CDbl(If(strN = "", 0, strN)) + .Rows(intI1)("PREIS"))
                    Else
                        Dim curHolz As Decimal = c_format.to_decimal(CStr(.Rows(intI1)("PREIS")))
                        Dim curWert1 As Decimal = dJK(.Rows(intI1)("ID_T_MWST").ToString)
                        Dim curWert2 As Decimal = c_format.to_string((curHolz / (100 + curWert1)) * curWert1, "0.00")
                        Dim curWert3 As Decimal = curHolz - curWert2
                        strNW = CStr(CDbl(If(strNW = "", 0, strNW)) + curWert3)
                        strN = CStr(CDbl(If(strN = "", 0, strN)) + curWert3)
                        strBH = CStr(CDbl(If(strBH = "", 0, strBH)) + .Rows(intI1)("PREIS"))
                    End If
                    If blnSkontoWaren Then
                        strBW = CStr(CDbl(IIf(strBW = "", 0, strBW)) + .Rows(intI1)("PREIS"))
                    End If
                End If
            Next
        End With

        ' In this mode the gross total starts as the combined net of wood and goods. The tax per
        ' rate is added later, once RECH_MWST is written.
        If blnBrutto Then
            strBH = strN
        End If

        ' A surcharge flagged MWST_WIE_HOLZ keeps its tax id when that id is among those returned
        ' for strI2. Otherwise it takes the first wood id, e.g. the list "3,5" gives 3. Nothing
        ' changes when no wood row had a tax id.
        If strI2 <> "" Then
            If InStr(strI2, ",") = 0 Then
                intI1 = CInt(strI2)
            Else
                intI1 = CInt(Mid(strI2, 1, InStr(strI2, ",") - 1))
            End If
            strSQL = "UPDATE RECH_ABSCHLAG SET ID_T_MWST = ISNULL(MWST.ID," & intI1 & ")" &
                " FROM RECH_ABSCHLAG" &
                " INNER JOIN T_ABSCHLAG_TYP On T_ABSCHLAG_TYP.ID = RECH_ABSCHLAG.ID_T_ABSCHLAG_TYP And T_ABSCHLAG_TYP.IST_BRUTTO_CALC = 1" &
                " LEFT JOIN (SELECT A.ID FROM dbo.Split('" & strI2 & "') A) MWST ON MWST.ID = RECH_ABSCHLAG.ID_T_MWST" &
                " WHERE RECH_ABSCHLAG.MWST_WIE_HOLZ=1" &
                " AND RECH_ABSCHLAG.ID_RECH_KOPF = " & pIdRechKopf
            DorlaVex.C_Data.ExecuteSQL(strSQL)
        End If

        ' Only surcharge types with IST_BRUTTO_CALC = 1 take part. PREIS_SKONTO sums just the rows
        ' with SKONTO = 1 and is NULL when there are none.
        strSQL = "Select RECH_ABSCHLAG.ID_T_MWST,SUM(RECH_ABSCHLAG.PREIS) As PREIS,SUM(Case When RECH_ABSCHLAG.SKONTO = 1 Then RECH_ABSCHLAG.PREIS Else NULL End) As PREIS_SKONTO" &
            " FROM RECH_ABSCHLAG" &
            " INNER JOIN T_ABSCHLAG_TYP On T_ABSCHLAG_TYP.ID = RECH_ABSCHLAG.ID_T_ABSCHLAG_TYP And T_ABSCHLAG_TYP.IST_BRUTTO_CALC = 1" &
            " WHERE RECH_ABSCHLAG.ID_RECH_KOPF = " & pIdRechKopf &
            " GROUP BY RECH_ABSCHLAG.ID_T_MWST"
        With DorlaVex.C_Data.Table(strSQL)
            For intI1 = 0 To .Rows.Count - 1
                If Not IsDBNull(.Rows(intI1)("ID_T_MWST")) And Not IsDBNull(.Rows(intI1)("PREIS")) Then
                    For intI2 = 0 To objRg.daq.Count - 1
                        If objRg.daq(intI2)(0) = .Rows(intI1)("ID_T_MWST") Then
                            Dim curPreis As Decimal = .Rows(intI1)("PREIS")
                            ' When blnBrutto is false, the surcharge is raised by its rate before
                            ' being added, so 100.00 at 19 becomes 119 and matches the amounts
                            ' already in the entry.
                            If Not blnBrutto Then
                                curPreis *= (1 + (objRg.daq(intI2)(2) / 100))
                            End If
                            objRg.daq(intI2)(1) = IIf(IsDBNull(objRg.daq(intI2)(1)), 0, objRg.daq(intI2)(1)) + curPreis
                            If Not IsDBNull(.Rows(intI1)("PREIS_SKONTO")) Then
                                Dim curPreisSkonto As Decimal = .Rows(intI1)("PREIS_SKONTO")
                                If Not blnBrutto Then
                                    curPreisSkonto *= (1 + (objRg.daq(intI2)(2) / 100))
                                End If
                                objRg.daq(intI2)(3) = IIf(IsDBNull(objRg.daq(intI2)(3)), 0, objRg.daq(intI2)(3)) + curPreisSkonto
                            End If
                        End If
                    Next
                End If
                If Not IsDBNull(.Rows(intI1)("PREIS")) Then
                    ' strBH gets the surcharge on the same basis as the entries (raised by the
                    ' rate when blnBrutto is false), while strNA always gets the raw PREIS.
                    Dim curPreisGrund As Decimal = .Rows(intI1)("PREIS")
                    If Not blnBrutto Then
                        Dim curFaktor As Decimal = dJK(.Rows(intI1)("ID_T_MWST").ToString)
                        curPreisGrund *= (1 + (curFaktor / 100))
                    End If
                    strBH = CStr(CDbl(If(strBH = "", 0, strBH)) + CDbl(curPreisGrund))
                    strNA = CStr(CDbl(If(strNA = "", 0, strNA)) + .Rows(intI1)("PREIS"))
                End If
                If Not IsDBNull(.Rows(intI1)("PREIS_SKONTO")) Then
                    Dim curPreisSkonto As Decimal = .Rows(intI1)("PREIS_SKONTO")
                    If Not blnBrutto Then
                        Dim curFaktor As Decimal = dJK(.Rows(intI1)("ID_T_MWST").ToString)
                        curPreisSkonto *= (1 + (curFaktor / 100))
                    End If
                    strBW = CStr(CDbl(If(strBW = "", 0, strBW)) + CDbl(curPreisSkonto))
                End If
            Next
        End With
        ' Existing RECH_MWST rows are reused in ID order. Each rate with an amount updates the
        ' next one (and removes it from dtMwst), or inserts once none are left. Rows still left
        ' are deleted afterwards.
        dtMwst = DorlaVex.C_Data.Table("Select ID" &
                " FROM RECH_MWST" &
                " WHERE ID_RECH_KOPF = " & pIdRechKopf &
                " ORDER BY ID")
        For intI1 = 0 To objRg.daq.Count - 1
            If Not IsDBNull(objRg.daq(intI1)(1)) Then
                If dtMwst.Rows.Count = 0 Then
                    strSQL = "INSERT INTO RECH_MWST (ID_RECH_KOPF,ID_T_MWST,PREIS,PREIS_GRUND,PREIS_SKONTO,PREIS_GRUND_SKONTO)" &
                        " VALUES ({0},{1},{2},{3},{4},{5})"
                Else
                    strSQL = "UPDATE RECH_MWST Set ID_RECH_KOPF = {0},ID_T_MWST = {1},PREIS = {2},PREIS_GRUND = {3},PREIS_SKONTO = {4},PREIS_GRUND_SKONTO = {5} WHERE ID = " & dtMwst.Rows(0)("ID")
                    dtMwst.Rows.Remove(dtMwst.Rows(0))
                End If
                ' These stay "NULL" when no SKONTO amount reached this rate.
                Dim strPreisSkonto As String = "NULL"
                Dim strPreisGrundSkonto As String = "NULL"
                If Not IsDBNull(objRg.daq(intI1)(3)) Then
                    strPreisSkonto = c_format.to_string(objRg.daq(intI1)(3), "0.00")
                    ' The tax on the SKONTO amount is amount*rate/100 when blnBrutto is set, and
                    ' amount/(100+rate)*rate otherwise. A DBNull rate counts as 0.
                    If blnBrutto Then
                        strPreisGrundSkonto = c_format.to_string(CDbl(strPreisSkonto) * IIf(IsDBNull(objRg.daq(intI1)(2)), 0, objRg.daq(intI1)(2)) / 100, "0.00")
                    Else
                        strPreisGrundSkonto = c_format.to_string((CDbl(strPreisSkonto) / (100 + IIf(IsDBNull(objRg.daq(intI1)(2)), 0, objRg.daq(intI1)(2)))) * IIf(IsDBNull(objRg.daq(intI1)(2)), 0, objRg.daq(intI1)(2)), "0.00")
                    End If
                End If
                ' The same two formulas applied to the summed amount after it is rounded to two
                ' places: 100.00 at 19 gives 19.00 with blnBrutto, and 119.00 at 19 gives 19.00
                ' without it.
                Dim dblPreisGrund As Double = 0
                If blnBrutto Then
                    dblPreisGrund = c_format.to_string((CDbl(c_format.to_string(objRg.daq(intI1)(1), "0.00")) * IIf(IsDBNull(objRg.daq(intI1)(2)), 0, objRg.daq(intI1)(2))) / 100, "0.00")
                Else
                    dblPreisGrund = c_format.to_string((CDbl(c_format.to_string(objRg.daq(intI1)(1), "0.00")) / (100 + IIf(IsDBNull(objRg.daq(intI1)(2)), 0, objRg.daq(intI1)(2)))) * IIf(IsDBNull(objRg.daq(intI1)(2)), 0, objRg.daq(intI1)(2)), "0.00")
                End If
                Dim strPreisNetto As String = "NULL"
                Dim strPreisSkontoNetto As String = "NULL"
                If blnBrutto Then
                    strPreisNetto = c_format.to_string(objRg.daq(intI1)(1), "0.00").Replace(",", ".")
                    If strPreisSkonto <> "NULL" Then
                        strPreisSkontoNetto = strPreisSkonto.Replace(",", ".")
                    End If
                Else
                    strPreisNetto = c_format.to_string(CDbl(objRg.daq(intI1)(1)) - dblPreisGrund, "0.00")
                    If strPreisSkonto <> "NULL" Or strPreisGrundSkonto <> "NULL" Then
                        strPreisSkontoNetto = c_format.to_string(c_format.to_decimal(CStr(IIf(strPreisSkonto = "NULL", 0, strPreisSkonto))) - c_format.to_decimal(CStr(IIf(strPreisGrundSkonto = "NULL", 0, strPreisGrundSkonto))), "0.00")
                    End If
                End If
                ' Placeholders map as follows: PREIS gets the tax, PREIS_GRUND the net amount,
                ' PREIS_SKONTO the tax on the SKONTO amount and PREIS_GRUND_SKONTO its net.
                ' Replace turns a decimal comma into the dot the SQL literal needs.
                strSQL = String.Format(strSQL, pIdRechKopf, objRg.daq(intI1)(0), c_format.to_string(dblPreisGrund, "0.00").Replace(",", "."), strPreisNetto.Replace(",", "."), strPreisGrundSkonto.Replace(",", "."), strPreisSkontoNetto.Replace(",", "."))
                DorlaVex.C_Data.ExecuteSQL(strSQL)
                ' With blnBrutto set, each rate's tax completes the gross total that started from
                ' strN, and its SKONTO tax is added to the SKONTO base.
                If blnBrutto Then
                    strBH = CStr(CDbl(If(strBH = "", 0, strBH)) + dblPreisGrund)
                    strBW = CStr(CDbl(If(strBW = "", 0, strBW)) + CDbl(If(strPreisGrundSkonto = "NULL", 0, strPreisGrundSkonto)))
                End If
            End If
        Next
        For intI1 = 0 To dtMwst.Rows.Count - 1
            strSQL = "DELETE FROM RECH_MWST WHERE ID = " & dtMwst.Rows(intI1)("ID")
            DorlaVex.C_Data.ExecuteSQL(strSQL)
        Next
        ' The totals are rounded to two places only now, after all the additions.
        If strBH <> "" Then
            strBH = c_format.to_string(CDbl(strBH), "0.00")
        End If
        If strBW <> "" Then
            strBW = c_format.to_string(CDbl(strBW), "0.00")
        End If
        ' NETTOPREIS_ABSCHLAG is the surcharge sum plus the combined net. It is never empty after
        ' this line, so it is never written as NULL.
        strNA = CStr(CDbl(If(strNA = "", 0, strNA)) + CDbl(If(strN = "", 0, strN)))
        If strNH <> "" Then
            strNH = c_format.to_string(CDbl(strNH), "0.00")
        End If
        If strNW <> "" Then
            strNW = c_format.to_string(CDbl(strNW), "0.00")
        End If
        If strN <> "" Then
            strN = c_format.to_string(CDbl(strN), "0.00")
        End If
        If strNA <> "" Then
            strNA = c_format.to_string(CDbl(strNA), "0.00")
        End If

        ' The derived table S has a single row that holds strBW, and the ON 1=1 join joins it to
        ' the header. With SKONTO1 at 2 and S.PREIS at 119.00, SKONTO1_PREIS becomes -2.38 and
        ' BRUTTOPREIS_SKONTO1 is strBH minus 2.38. An empty strBW makes S.PREIS NULL, so the
        ' SKONTO columns turn NULL.
        strSQL = "UPDATE RECH_KOPF Set" &
            " NETTOPREIS = " & IIf(strN = "", "NULL", strN.Replace(",", ".")) &
            ",NETTOPREIS_HOLZ = " & IIf(strNH = "", "NULL", strNH.Replace(",", ".")) &
            ",NETTOPREIS_WAREN = " & IIf(strNW = "", "NULL", strNW.Replace(",", ".")) &
            ",NETTOPREIS_ABSCHLAG = " & IIf(strNA = "", "NULL", strNA.Replace(",", ".")) &
            ",RECH_KOPF.SKONTO1_PREIS = -1*ROUND(RECH_KOPF.SKONTO1*S.PREIS/100,2)" &
            ",RECH_KOPF.SKONTO2_PREIS = -1*ROUND(RECH_KOPF.SKONTO2*S.PREIS/100,2)" &
            ",BRUTTOPREIS = " & IIf(strBH = "", "NULL", strBH.Replace(",", ".")) &
            ",BRUTTOPREIS_SKONTO1 = " & IIf(strBH = "", "NULL", strBH.Replace(",", ".")) & "-ROUND(RECH_KOPF.SKONTO1*S.PREIS/100,2)" &
            ",BRUTTOPREIS_SKONTO2 = " & IIf(strBH = "", "NULL", strBH.Replace(",", ".")) & "-ROUND(RECH_KOPF.SKONTO2*S.PREIS/100,2)" &
            ",SKONTO_GRUND = S.PREIS" &
            " FROM RECH_KOPF" &
            " LEFT JOIN (Select " & IIf(strBW = "", "NULL", strBW.Replace(",", ".")) & " As PREIS) S On 1=1" &
            " WHERE RECH_KOPF.ID = " & pIdRechKopf
        DorlaVex.C_Data.ExecuteSQL(strSQL)
    End Sub

End Class
