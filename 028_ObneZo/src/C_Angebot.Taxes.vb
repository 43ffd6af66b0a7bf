' Computes a price for every ANGEBOT_ABSCHLAG row of one ANGEBOT_KOPF and writes PREIS and
' PREIS_GRUND back to each row, then calls MakeMwst. It first totals the quantities and counts of
' every HAB row linked to the header and reads the header's net wood and goods prices. The rows
' are then processed in LINE order. Each row may narrow those totals to a subset, picks a base
' value according to MENGE_AUS and may add results of earlier rows named in WERT_LINE. A BASISWERT
' range can zero the result. Results are kept in l_Preise by running position and added into
' Summe, so later rows depend on earlier ones.
Imports System.Linq.Expressions
Imports Newtonsoft.Json
Imports CalbeTra
Imports ValvaLia
Imports WfpData.Compare
Imports WfpData.Hab
Imports WfpData.Tarif
Imports WfpDataTypes.NativeMethods
Imports WfpDataTypes.AngebotTypes
Imports CalneRio
Imports CalneRio.frmSubScheduler
Imports WfpNGgen
Imports WfpNGgen.C_Sel
Imports WfpNGvw
Imports Ghostscript.NET

Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Utils
Imports DevExpress.XtraRichEdit.Model
Imports System.Text.RegularExpressions
Imports WfpAI

Partial Public Class C_Angebot

    ''' <summary>
    ''' Each aggregate query here has no GROUP BY, so it returns exactly one row even when nothing
    ''' matches; that is why Rows(0) is read without a count check.
    ''' </summary>
    Public Shared Sub MakeTaxes(ID_ANGEBOT_KOPF As Integer)

        Dim KubaturHAB As Double = 0
        Dim STKHAB As Integer = 0
        Dim CNTHab As Integer = 0

        Dim MENGE_RM As Double = 0
        Dim MENGE_SRM As Double = 0
        Dim MENGE_LUTRO As Double = 0
        Dim MENGE_ATTO As Double = 0
        Dim MENGE_MWH As Double = 0
        Dim MENGE_TRANSP As Double = 0

        ' The LEFT JOINs keep the header row even when no HAB is linked; the SUMs are then NULL
        ' and COUNT is 0, so the defaults of 0 above stay in place.
        Dim SQLGesamt As String = "SELECT SUM(HAB.KUBATUR) AS KUBATUR,SUM(HAB.STK) AS STK,COUNT(HAB.ID) as CNT,SUM(HAB.MENGE_RM) AS MENGE_RM,SUM(HAB.MENGE_SRM) AS MENGE_SRM,SUM(HAB.MENGE_LUTRO) AS MENGE_LUTRO,SUM(HAB.MENGE_ATTO) AS MENGE_ATTO,SUM(HAB.MENGE_MWH) AS MENGE_MWH,SUM(HAB.MENGE_TRANSP) AS MENGE_TRANSP,(CASE WHEN MIN(ANGEBOT_HOLZ.ID_T_MWST) = MAX(ANGEBOT_HOLZ.ID_T_MWST) THEN MAX(ANGEBOT_HOLZ.ID_T_MWST) ELSE NULL END) AS ID_T_MWST FROM ANGEBOT_KOPF LEFT JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID LEFT JOIN ANGEBOT_HOLZ ON ANGEBOT_HOLZ.ID = ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ LEFT JOIN HAB ON HAB.ID = ANGEBOT_HOLZ_HAB.ID_HAB WHERE ANGEBOT_KOPF.ID = " & ID_ANGEBOT_KOPF
        Dim dt_gesamt As DataTable = DorlaVex.C_Data.Table(SQLGesamt)
        If Not IsDBNull(dt_gesamt.Rows(0).Item("KUBATUR")) Then
            KubaturHAB = dt_gesamt.Rows(0).Item("KUBATUR")
        End If

        If Not IsDBNull(dt_gesamt.Rows(0).Item("STK")) Then
            STKHAB = dt_gesamt.Rows(0).Item("STK")
        End If

        If Not IsDBNull(dt_gesamt.Rows(0).Item("CNT")) Then
            CNTHab = dt_gesamt.Rows(0).Item("CNT")
        End If

        If Not IsDBNull(dt_gesamt.Rows(0).Item("MENGE_RM")) Then
            MENGE_RM = dt_gesamt.Rows(0).Item("MENGE_RM")
        End If
        If Not IsDBNull(dt_gesamt.Rows(0).Item("MENGE_SRM")) Then
            MENGE_SRM = dt_gesamt.Rows(0).Item("MENGE_SRM")
        End If
        If Not IsDBNull(dt_gesamt.Rows(0).Item("MENGE_LUTRO")) Then
            MENGE_LUTRO = dt_gesamt.Rows(0).Item("MENGE_LUTRO")
        End If
        If Not IsDBNull(dt_gesamt.Rows(0).Item("MENGE_ATTO")) Then
            MENGE_ATTO = dt_gesamt.Rows(0).Item("MENGE_ATTO")
        End If
        If Not IsDBNull(dt_gesamt.Rows(0).Item("MENGE_MWH")) Then
            MENGE_MWH = dt_gesamt.Rows(0).Item("MENGE_MWH")
        End If
        If Not IsDBNull(dt_gesamt.Rows(0).Item("MENGE_TRANSP")) Then
            MENGE_TRANSP = dt_gesamt.Rows(0).Item("MENGE_TRANSP")
        End If
        dt_gesamt = Nothing
        'Nettopreise holen
        Dim ist_Netto As Boolean = True

        Dim Line As Integer = 0
        Dim PreisHolz As Double = 0
        Dim PreisWaren As Double = 0

        ' If the header row is missing, ist_Netto stays True and both prices stay 0.
        Dim dt_Netto As DataTable = DorlaVex.C_Data.Table("SELECT NETTOPREIS_HOLZ,NETTOPREIS_WAREN,ISNULL(IST_NETTO,0) IST_NETTO FROM ANGEBOT_KOPF WHERE ID = " & ID_ANGEBOT_KOPF)
        If dt_Netto.Rows.Count = 1 Then
            If Not IsDBNull(dt_Netto.Rows(0).Item("NETTOPREIS_HOLZ")) Then
                PreisHolz = dt_Netto.Rows(0).Item("NETTOPREIS_HOLZ")
            End If
            If Not IsDBNull(dt_Netto.Rows(0).Item("NETTOPREIS_WAREN")) Then
                PreisWaren = dt_Netto.Rows(0).Item("NETTOPREIS_WAREN")
            End If
            ist_Netto = dt_Netto.Rows(0).Item("IST_NETTO")
        End If
        dt_Netto = Nothing
        ' Summe starts as wood plus goods net price and grows by each non-SUMME result, so a SUMME
        ' row sees every earlier line.
        Dim Summe As Double = PreisHolz + PreisWaren
        Dim sqlAB As String = "SELECT ANGEBOT_ABSCHLAG.ID,ANGEBOT_ABSCHLAG.SUBSET_DEF,ANGEBOT_ABSCHLAG.ID_T_ABSCHLAG,ANGEBOT_ABSCHLAG.WERT,ANGEBOT_ABSCHLAG.WERT_LINE,T_ABSCHLAG_TYP.MENGE_AUS,T_ABSCHLAG_TYP.IST_PROZENT,ANGEBOT_ABSCHLAG.BASISWERT_VON,ANGEBOT_ABSCHLAG.BASISWERT_BIS" _
        & " " _
        & " FROM ANGEBOT_ABSCHLAG LEFT JOIN T_ABSCHLAG_TYP ON T_ABSCHLAG_TYP.ID = ANGEBOT_ABSCHLAG.ID_T_ABSCHLAG_TYP WHERE ANGEBOT_ABSCHLAG.ID_ANGEBOT_KOPF = " & ID_ANGEBOT_KOPF _
        & " ORDER BY ANGEBOT_ABSCHLAG.LINE"

        Dim lp_Base As Boolean

        Dim l_Preise As New ArrayList

        Dim dt As DataTable = DorlaVex.C_Data.Table(sqlAB)
        For n As Integer = 0 To dt.Rows.Count - 1
            Dim l_From As String = ""
            Dim l_Where As String = ""
            Dim WertAB As Double = 0
            If Not IsDBNull(dt.Rows(n).Item("WERT")) Then
                ' WERT is passed through a "0.00" format and converted back, so it carries at most
                ' two decimals.
                WertAB = c_format.to_string(dt.Rows(n).Item("WERT"), "0.00")
            End If
            ' Line is a 1-based running counter, not the LINE column; l_Preise(Line - 1) is the
            ' current row's result.
            Line = Line + 1


            ' These per-row copies start at the header-wide totals and are replaced only when a
            ' subset query runs below.
            Dim l_Kubatur As Double = KubaturHAB
            Dim l_STK As Double = STKHAB
            Dim l_PreisHolz As Double = PreisHolz
            Dim l_MENGE_RM As Double = MENGE_RM
            Dim l_MENGE_SRM As Double = MENGE_SRM
            Dim l_MENGE_LUTRO As Double = MENGE_LUTRO
            Dim l_MENGE_ATTO As Double = MENGE_ATTO
            Dim l_MENGE_MWH As Double = MENGE_MWH
            Dim l_MENGE_TRANSP As Double = MENGE_TRANSP
            ' With an empty MENGE_AUS the count is forced to 1, so the fixed amount applies unless
            ' a subset query later finds no HAB.
            Dim l_CNTHab As Integer = IIf(dt.Rows(n).Item("MENGE_AUS").ToString = "", 1, CNTHab)

            ' ART_PREIS rows apply their subset to goods further down instead of to HAB.
            If dt.Rows(n).Item("MENGE_AUS").ToString <> "ART_PREIS" AndAlso dt.Rows(n).Item("SUBSET_DEF").ToString <> "" Then
                KonvToSQL(dt.Rows(n).Item("SUBSET_DEF").ToString, "HAB", l_From, l_Where)
                If l_From <> "" Then
                    ' When KonvToSQL yields no FROM part, the header-wide totals are kept.
                    l_From = C_Gen.GetFrom("HAB", CInt(tit.AngeboteHolztaxierung), l_From)

                    ' Only HAB rows linked to this header that also pass the subset WHERE are
                    ' summed. PREIS multiplies the unit price by the quantity column chosen by the
                    ' first matching T_ME flag in CASE order; with no match the term is NULL and
                    ' SUM skips it.
                    Dim dt_hab As DataTable = DorlaVex.C_Data.Table("SELECT SUM(HAB.KUBATUR) AS KUBATUR,SUM(HAB.STK) AS STK,COUNT(HAB.ID) as CNT,SUM(HAB.MENGE_RM) AS MENGE_RM,SUM(HAB.MENGE_SRM) AS MENGE_SRM,SUM(HAB.MENGE_LUTRO) AS MENGE_LUTRO,SUM(HAB.MENGE_ATTO) AS MENGE_ATTO,SUM(HAB.MENGE_MWH) AS MENGE_MWH,SUM(HAB.MENGE_TRANSP) AS MENGE_TRANSP,SUM(ANGEBOT_HOLZ.PREIS_EINH*(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)) AS PREIS,(CASE WHEN MIN(ANGEBOT_HOLZ.ID_T_MWST) = MAX(ANGEBOT_HOLZ.ID_T_MWST) THEN MAX(ANGEBOT_HOLZ.ID_T_MWST) ELSE NULL END) AS ID_T_MWST FROM ANGEBOT_KOPF LEFT JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID LEFT JOIN ANGEBOT_HOLZ ON  ANGEBOT_HOLZ.ID = ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ LEFT JOIN T_ME ON T_ME.ID = ANGEBOT_HOLZ.ID_T_ME LEFT JOIN HAB ON HAB.ID = ANGEBOT_HOLZ_HAB.ID_HAB WHERE ANGEBOT_KOPF.ID = " & ID_ANGEBOT_KOPF & " AND HAB.ID IN (SELECT HAB.ID FROM " & l_From & " WHERE HAB.ID IN (SELECT ID_HAB FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF = " & ID_ANGEBOT_KOPF & ")" & IIf(l_Where = "", "", " AND (" & l_Where & ")") & ")")
                    l_Kubatur = IIf(IsDBNull(dt_hab.Rows(0).Item("KUBATUR")), 0, dt_hab.Rows(0).Item("KUBATUR"))
                    l_STK = IIf(IsDBNull(dt_hab.Rows(0).Item("STK")), 0, dt_hab.Rows(0).Item("STK"))


                    l_MENGE_RM = IIf(IsDBNull(dt_hab.Rows(0).Item("MENGE_RM")), 0, dt_hab.Rows(0).Item("MENGE_RM"))
                    l_MENGE_SRM = IIf(IsDBNull(dt_hab.Rows(0).Item("MENGE_SRM")), 0, dt_hab.Rows(0).Item("MENGE_SRM"))
                    l_MENGE_LUTRO = IIf(IsDBNull(dt_hab.Rows(0).Item("MENGE_LUTRO")), 0, dt_hab.Rows(0).Item("MENGE_LUTRO"))
                    l_MENGE_ATTO = IIf(IsDBNull(dt_hab.Rows(0).Item("MENGE_ATTO")), 0, dt_hab.Rows(0).Item("MENGE_ATTO"))
                    l_MENGE_MWH = IIf(IsDBNull(dt_hab.Rows(0).Item("MENGE_MWH")), 0, dt_hab.Rows(0).Item("MENGE_MWH"))
                    l_MENGE_TRANSP = IIf(IsDBNull(dt_hab.Rows(0).Item("MENGE_TRANSP")), 0, dt_hab.Rows(0).Item("MENGE_TRANSP"))
                    l_CNTHab = IIf(IsDBNull(dt_hab.Rows(0).Item("CNT")), 0, dt_hab.Rows(0).Item("CNT"))

                    l_PreisHolz = IIf(IsDBNull(dt_hab.Rows(0).Item("PREIS")), 0, dt_hab.Rows(0).Item("PREIS"))
                    dt_hab = Nothing

                End If 'l_from
            End If
            Dim AbschlagPreis As Double = 0
            ' MENGE_AUS picks the base value that WERT is applied to.
            Select Case dt.Rows(n).Item("MENGE_AUS").ToString
                Case ""
                    ' For a fixed amount the base becomes WERT itself and WertAB becomes 1. With
                    ' WERT 50 and IST_PROZENT false the result is 1 * 50 / 1 = 50.00, or 0 when
                    ' the subset matched no HAB.
                    AbschlagPreis = IIf(l_CNTHab = 0, 0, WertAB)
                    WertAB = 1
                Case "FM"
                    AbschlagPreis = l_Kubatur
                Case "STK"
                    AbschlagPreis = l_STK
                Case "RM"
                    AbschlagPreis = l_MENGE_RM
                Case "LUTRO"
                    AbschlagPreis = l_MENGE_LUTRO
                Case "ATTO"
                    AbschlagPreis = l_MENGE_ATTO
                Case "MWH"
                    AbschlagPreis = l_MENGE_MWH
                Case "TRANSP"
                    AbschlagPreis = l_MENGE_TRANSP
                Case "SRM"
                    AbschlagPreis = l_MENGE_SRM


                Case "ART_PREIS"
                    If dt.Rows(n).Item("SUBSET_DEF").ToString = "" Then
                        ' Without a subset the header's full goods net price is the base.
                        AbschlagPreis = PreisWaren
                    Else

                        ' With a subset the goods query is built on the generic FROM for goods and
                        ' limited to this header before the subset is merged in.
                        l_From = C_Gen.GetFrom("ANGEBOT", CInt(tit.AngeboteWaren), "")
                        l_Where = "ANGEBOT_KOPF.ID = " & ID_ANGEBOT_KOPF

                        KonvToSQL(dt.Rows(n).Item("SUBSET_DEF").ToString, "ANGEBOTFADOC", l_From, l_Where)
                        AbschlagPreis = 0
                        Dim dt_T As DataTable = DorlaVex.C_Data.Table("Select ANGEBOT_WAREN.ID_T_MWST,T_MWST.PROZENT," & C_Gen.GetColumn("ANGEBOT", CInt(tit.AngeboteWaren), True, False) & " As PREIS FROM " & l_From & " WHERE " & l_Where & " GROUP BY ANGEBOT_WAREN.ID_T_MWST,T_MWST.PROZENT")
                        For i As Integer = 0 To dt_T.Rows.Count - 1
                            If Not IsDBNull(dt_T.Rows(i).Item("PREIS")) Then
                                AbschlagPreis = AbschlagPreis + dt_T.Rows(i).Item("PREIS")

                                ' When prices are gross, the tax part price / (100 / rate + 1) is
                                ' removed. For example 119 at 19 gives 119 / 6.263 = 19.00,
                                ' leaving 100.
                                If ist_Netto = False AndAlso Not IsDBNull(dt_T.Rows(i).Item("PROZENT")) AndAlso dt_T.Rows(i).Item("PROZENT") <> 0 Then
                                    Dim MwstBetrag As Decimal = c_format.to_string(c_format.to_decimal(dt_T.Rows(i).Item("PREIS")) / (100D / c_format.to_decimal(dt_T.Rows(i).Item("PROZENT")) + 1D), "0.00")
                                    AbschlagPreis = AbschlagPreis - MwstBetrag
                                End If

                            End If
                        Next
                        dt_T = Nothing
                    End If

                Case "HOLZ_PREIS"
                    AbschlagPreis = l_PreisHolz
                Case "ZW_PREIS"
                    ' The subset wood price is combined with all goods, not with subset goods.
                    AbschlagPreis = l_PreisHolz + PreisWaren
                Case "SUMME"
                    AbschlagPreis = Summe
                Case "RECH_PREIS"
                    ' The full header wood price is used unless the subset matched no HAB.
                    AbschlagPreis = IIf(l_CNTHab = 0, 0, PreisHolz) + PreisWaren


            End Select

            ' WERT_LINE is a comma-separated list of earlier running positions whose results are
            ' added to the base.
            If dt.Rows(n).Item("WERT_LINE").ToString <> "" Then
                ' A RECH_PREIS row whose subset matched nothing while the header does have HAB
                ' falls back to the goods price, and its WERT_LINE list is ignored.
                If (dt.Rows(n).Item("MENGE_AUS").ToString = "RECH_PREIS") And l_CNTHab = 0 And CNTHab <> 0 Then
                    AbschlagPreis = PreisWaren
                Else
                    Dim ls() As String = Split(dt.Rows(n).Item("WERT_LINE").ToString, ",")
                    ' For SUMME the base is reset, so only the listed lines count instead of the
                    ' running Summe.
                    If dt.Rows(n).Item("MENGE_AUS").ToString = "SUMME" And dt.Rows(n).Item("WERT_LINE").ToString <> "" Then
                        AbschlagPreis = 0
                    End If
                    For iLine = LBound(ls) To UBound(ls)
                        If IsNumeric(ls(iLine)) Then
                            If CInt(ls(iLine)) > 0 AndAlso CInt(ls(iLine)) < Line Then
                                AbschlagPreis = AbschlagPreis + l_Preise(ls(iLine) - 1)
                            End If
                        End If
                    Next iLine
                End If
            End If
            ' SUMME applies the percentage to the base here, so 200 with WERT 10 and IST_PROZENT
            ' gives 20.00, and PREIS_GRUND then stores this scaled value.
            If dt.Rows(n).Item("MENGE_AUS").ToString = "SUMME" Then
                AbschlagPreis = c_format.to_string(AbschlagPreis * IIf(dt.Rows(n).Item("IST_PROZENT"), WertAB / 100, 1), "0.00")
            End If
            ' The range check compares the base value, and both bounds are inclusive. With neither
            ' bound set the row always applies.
            If dt.Rows(n).Item("BASISWERT_VON").ToString = "" AndAlso dt.Rows(n).Item("BASISWERT_BIS").ToString = "" Then
                lp_Base = True
            ElseIf dt.Rows(n).Item("BASISWERT_VON").ToString <> "" AndAlso dt.Rows(n).Item("BASISWERT_BIS").ToString <> "" Then
                lp_Base = dt.Rows(n).Item("BASISWERT_VON") <= AbschlagPreis And CDbl(dt.Rows(n).Item("BASISWERT_BIS").ToString) >= AbschlagPreis
            ElseIf dt.Rows(n).Item("BASISWERT_VON").ToString <> "" Then
                lp_Base = dt.Rows(n).Item("BASISWERT_VON") <= AbschlagPreis
            ElseIf dt.Rows(n).Item("BASISWERT_BIS").ToString <> "" Then
                lp_Base = CDbl(dt.Rows(n).Item("BASISWERT_BIS").ToString) >= AbschlagPreis
            End If
            ' SUMME results are stored as already computed and are not added into Summe, so they
            ' cannot feed later SUMME rows through Summe.
            If dt.Rows(n).Item("MENGE_AUS").ToString = "SUMME" Then
                l_Preise.Add(IIf(lp_Base, c_format.to_string(AbschlagPreis, "0.00"), "0"))
            Else
                ' An FM base of 120 with WERT 2.5, not a percentage, gives 300.00. A HOLZ_PREIS
                ' base of 1000 with WERT 5 as a percentage gives 50.00. A failed range check
                ' stores "0".
                l_Preise.Add(IIf(lp_Base, c_format.to_string(WertAB * AbschlagPreis / IIf(dt.Rows(n).Item("IST_PROZENT"), 100, 1), "0.00"), "0"))
                Summe = Summe + l_Preise(Line - 1)
            End If
            ' Decimal commas are replaced with dots so the numbers form valid SQL literals.
            ' PREIS_GRUND receives the base value, not the result.
            DorlaVex.C_Data.ExecuteSQL("UPDATE ANGEBOT_ABSCHLAG SET PREIS = " & l_Preise(Line - 1).Replace(",", ".") & ",PREIS_GRUND = " & AbschlagPreis.ToString.Replace(",", ".") & " WHERE ID = " & dt.Rows(n).Item("ID").ToString)
        Next
        dt = Nothing

        ' MakeMwst runs only after every row's PREIS has been written.
        MakeMwst(ID_ANGEBOT_KOPF)
    End Sub


End Class
