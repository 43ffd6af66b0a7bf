' Recomputes derived quantity columns from the BM rows of dsSource and refreshes the grids that
' show them. The quantity and transport-unit columns are written back into BM itself. BM rows are
' then grouped and summed onto MILL rows by wood sort, nation and HAG key, and onto HARM rows by
' transporter and HAG key. Each section reads the BM values as they stand when it runs.
Imports CalbeTra.Modul_Glob
Imports DevExpress.Utils.Menu
Imports GalleZa.ModulHolzGeoData
Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Actualize DataSource"
    ''' <summary>
    ''' pTyp selects the section: an empty string runs VERTRAG, BM, MILL and HARM in that order, and
    ''' any other value runs only the matching section. Each section needs its own table in
    ''' dsSource, but gvVertrag is refreshed whatever pTyp is.
    ''' </summary>
    Private Sub Actualize_DataSource(pTyp As String)

        '-- Vertrag
#Region "Vertrag"
        ' The VERTRAG table only gates this section; every value written below goes into BM rows.
        If dsSource.Tables("VERTRAG") IsNot Nothing AndAlso (pTyp = "" Or pTyp = "VERTRAG") Then
            Dim dtX As DataTable = dsSource.Tables("VERTRAG")
            Dim _VON As Date = GetDatumLieferVon()
            Dim _BIS As Date = GetDatumLieferBis()
            For i As Integer = 0 To dtX.Rows.Count - 1
                ' UpdateParentValue receives the BM table once per VERTRAG row, so with no VERTRAG
                ' rows it is not called at all.
                UpdateParentValue(dsSource.Tables("BM"))
            Next
            '-- Menge CW accord. Datum lieferbis
            Dim pdtBM As DataTable = dsSource.Tables("BM")
            For i As Integer = 0 To pdtBM.Rows.Count - 1
                If IsDBNull(pdtBM.Rows(i).Item("DATUM_LIEFER_BIS")) Then
                    pdtBM.Rows(i).Item("MENGE_CW") = DBNull.Value
                Else
                    ' Counts whole weeks from the report's delivery end date to the row's
                    ' DATUM_LIEFER_BIS, rounded to the nearest integer. For example, 21 days gives
                    ' 3, and 3 days gives 0.43, which rounds to 0. A row date earlier than _BIS
                    ' gives a negative count.
                    Dim ang As Integer = (CDate(pdtBM.Rows(i).Item("DATUM_LIEFER_BIS")) - _BIS).TotalDays / 7
                    ' A zero week count would mean dividing by zero, so MENGE_CW is cleared
                    ' instead.
                    If ang = 0 Then
                        pdtBM.Rows(i).Item("MENGE_CW") = DBNull.Value
                    Else
                        ' A null SUM_MENGE counts as 0. For example, SUM_MENGE 300 over 3 weeks
                        ' gives MENGE_CW 100.
                        pdtBM.Rows(i).Item("MENGE_CW") = If(IsDBNull(pdtBM.Rows(i).Item("SUM_MENGE")), 0, pdtBM.Rows(i).Item("SUM_MENGE")) / ang
                    End If
                End If

                If IsDBNull(pdtBM.Rows(i).Item("TRANSP_MENGE")) Then
                    pdtBM.Rows(i).Item("MENGE_CW_CNT") = DBNull.Value
                Else
                    ' Reads the MENGE_CW value set just above for the same row, so these two steps
                    ' must stay in this order. A cleared MENGE_CW counts as 0 here.
                    pdtBM.Rows(i).Item("MENGE_CW_CNT") = If(IsDBNull(pdtBM.Rows(i).Item("MENGE_CW")), 0, pdtBM.Rows(i).Item("MENGE_CW")) / CDec(pdtBM.Rows(i).Item("TRANSP_MENGE"))
                End If

            Next
        End If
#End Region
        '-- BM
#Region "BM"
        If dsSource.Tables("BM") IsNot Nothing AndAlso (pTyp = "" Or pTyp = "BM") Then
            Dim pdt As DataTable = dsSource.Tables("BM")
            For i As Integer = 0 To pdt.Rows.Count - 1
                If IsDBNull(pdt.Rows(i).Item("TRANSP_MENGE")) Then
                    pdt.Rows(i).Item("MENGE_CNT") = DBNull.Value
                Else
                    ' A null released quantity counts as 0. For example, MENGE_FREIG_ABFRACHT 48
                    ' with TRANSP_MENGE 24 gives MENGE_CNT 2.
                    pdt.Rows(i).Item("MENGE_CNT") = If(IsDBNull(pdt.Rows(i).Item("MENGE_FREIG_ABFRACHT")), 0, pdt.Rows(i).Item("MENGE_FREIG_ABFRACHT")) / CDec(pdt.Rows(i).Item("TRANSP_MENGE"))
                End If
            Next
        End If

        ' This refresh sits outside the BM condition, so it runs for every pTyp, including MILL or
        ' HARM.
        gvVertrag.RefreshData()
#End Region
        '-- Mill
#Region "Mill"
        If dsSource.Tables("MILL") IsNot Nothing AndAlso (pTyp = "" Or pTyp = "MILL") Then
            ' Only MILL is checked in the condition above, so the null check below also guards
            ' against a missing BM table.
            Dim dt As DataTable = dsSource.Tables("BM")
            Dim dv As DataTable = dsSource.Tables("MILL")
            If dv IsNot Nothing AndAlso dt IsNot Nothing Then
                '-- Summary
                Dim _IDs As New ArrayList
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' The "0" prefix turns a null or empty ID into 0 before the conversion. A
                    ' value such as "17" becomes "017", which still converts to 17.
                    Dim _IdHS As Integer = "0" & dt.Rows(i).Item("ID_T_HOLZSORTE").ToString
                    Dim _IdNat As Integer = "0" & dt.Rows(i).Item("ID_T_NATIONEN_ES").ToString
                    Dim _IdHAG As Integer = "0" & dt.Rows(i).Item("ID_TSM_HAG_FORD").ToString
                    Dim _KeyCntLkw As String = "0"
                    Dim _Ram As Integer = (If(IsDBNull(dt.Rows(i).Item("VALUE_STK")), 0, CInt(dt.Rows(i).Item("VALUE_STK")))) +
                                       (If(IsDBNull(dt.Rows(i).Item("BEREITS_ANZAHL_DISPO")), 0, CInt(dt.Rows(i).Item("BEREITS_ANZAHL_DISPO"))))
                    ' Prefixing "0" leaves a non-negative count unchanged: 5 becomes "05", which
                    ' converts to 5.
                    Dim _CntLkw As Integer = _KeyCntLkw & _Ram.ToString
                    Dim _Menge As Decimal = If(IsDBNull(dt.Rows(i).Item("MENGE_FREIG_ABFRACHT")), Decimal.Zero, CDec(dt.Rows(i).Item("MENGE_FREIG_ABFRACHT"))) +
                            If(IsDBNull(dt.Rows(i).Item("BEREITS_SUMME_DISPO")), Decimal.Zero, CDec(dt.Rows(i).Item("BEREITS_SUMME_DISPO")))
                    ' An empty transport type becomes -1. Such rows add to SumCnt and SumMenge but
                    ' to neither the LKW nor the Waggon total.
                    Dim _TransportTyp As Integer = If(dt.Rows(i).Item("TRANSPORTMITTEL_TYP").ToString = "", -1, CInt(dt.Rows(i).Item("TRANSPORTMITTEL_TYP").ToString))
                    '-------------------------------------------------------------------------
                    _IDs.Add(New Decimal() {_IdHS,
                                            _IdNat,
                                            _IdHAG,
                                            _CntLkw,
                                            _Menge,
                                            _TransportTyp
                                            })
                Next

                '-- Also specify IEqualityComparer or not
                Dim query = _IDs.ToArray().Select(
                    Function(o) New With {.ID_HS = CInt(o(0)), .ID_NAT = CInt(o(1)), .ID_HAG = CInt(o(2)), .CNT = CInt(o(3)), .Menge = CDec(o(4)), .TransportTyp = CDec(o(5))}
                ).ToList()


                ' The Key fields make the anonymous key compare by value, so BM rows with equal
                ' sort, nation and HAG IDs fall into one group.
                Dim TransportedGroupByResults = query _
                .GroupBy(Function(x) New With {Key .vID_HS = x.ID_HS, Key .vID_NAT = x.ID_NAT, Key .vID_HAG = x.ID_HAG},
                         Function(r, c) New With {r.vID_HS,
                                 r.vID_NAT,
                                 r.vID_HAG, .dataList = c, .Count = c.Count()})

                ' Type 1 counts go to SumCntLKW and type 0 counts to SumCntWaggon. For example,
                ' one type-1 row with CNT 3 and one type-0 row with CNT 4 in the same group give
                ' SumCntLKW 3, SumCntWaggon 4 and SumCnt 7.
                Dim TransportedResults =
                    TransportedGroupByResults.Select(Function(x) New With {.HsID = x.vID_HS,
                                                                 .NatID = x.vID_NAT,
                                                                 .HagID = x.vID_HAG,
                                                                 .SumCntLKW = x.dataList.Where(Function(w) w.TransportTyp = 1).Sum(Function(s) s.CNT),
                                                                 .SumCntWaggon = x.dataList.Where(Function(w) w.TransportTyp = 0).Sum(Function(s) s.CNT),
                                                                 .SumCnt = x.dataList.Sum(Function(s) s.CNT),
                                                                 .SumMenge = x.dataList.Sum(Function(s) s.Menge),
                                                                 .DataRows = x.dataList.ToList()}).ToList()

                For i As Integer = 0 To dv.Rows.Count - 1
                    Dim IdHS As Integer = "0" & dv.Rows(i).Item("ID_T_HOLZSORTE").ToString
                    ' MILL rows are matched on ID_T_NATIONEN, while the BM rows were grouped on
                    ' ID_T_NATIONEN_ES.
                    Dim IdNat As Integer = "0" & dv.Rows(i).Item("ID_T_NATIONEN").ToString
                    Dim IdHAG As Integer = "0" & dv.Rows(i).Item("ID_TSM_HAG_FORD").ToString

                    Dim pActRow = TransportedResults.Select(Function(d) d).Where(Function(d) d.HsID = IdHS AndAlso
                                                                                          d.NatID = IdNat AndAlso
                                                                                          d.HagID = IdHAG).FirstOrDefault
                    ' MILL rows with no matching BM group are left untouched, so they keep
                    ' whatever values they had before.
                    If pActRow IsNot Nothing Then
                        dv.Rows(i).Item("TO_PLAN_LKW") = pActRow.SumCntLKW
                        dv.Rows(i).Item("TO_PLAN_WAGGON") = pActRow.SumCntWaggon
                        dv.Rows(i).Item("SIN_MENGE") = pActRow.SumMenge
                    End If
                Next

                gvMill.RefreshData()
            End If
        End If
#End Region

        '-- Harmonisator
#Region "Harmonisator"
        If dsSource.Tables("HARM") IsNot Nothing AndAlso (pTyp = "" Or pTyp = "HARM") AndAlso dsSource.Tables("BM") IsNot Nothing Then
            Dim dt As DataTable = dsSource.Tables("BM")
            Dim dv As DataTable = dsSource.Tables("HARM")
            '-- Summary
            Dim _IDs As New ArrayList
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim _IdHAG As Integer = "0" & dt.Rows(i).Item("ID_TSM_HAG_FORD").ToString
                Dim _ValueStk As Integer = "0" & dt.Rows(i).Item("VALUE_STK").ToString
                ' A non-null VALUE_ID_ADR_TRANSPORTER takes precedence. Otherwise
                ' ID_ADR_TRANSPORTER is used, and a null there becomes 0.
                Dim _AdrTransporteur As Integer = If(IsDBNull(dt.Rows(i).Item("VALUE_ID_ADR_TRANSPORTER")), "0" & dt.Rows(i).Item("ID_ADR_TRANSPORTER").ToString, dt.Rows(i).Item("VALUE_ID_ADR_TRANSPORTER"))
                '-------------------------------------------------------------------------
                _IDs.Add(New Integer() {_AdrTransporteur,
                                        _IdHAG,
                                        _ValueStk
                                        })
            Next

            '-- Also specify IEqualityComparer or not
            Dim query = _IDs.ToArray().Select(
                Function(o) New With {.ID_ADR = CInt(o(0)), .ID_HAG = CInt(o(1)), .CNT = CInt(o(2))}
            ).ToList()


            ' Groups the BM rows by transporter and HAG key, again using value equality through
            ' the Key fields.
            Dim TransportedGroupByResults = query _
            .GroupBy(Function(x) New With {Key .vID_ADR = x.ID_ADR, Key .vID_HAG = x.ID_HAG},
                     Function(r, c) New With {r.vID_ADR,
                             r.vID_HAG, .dataList = c, .Count = c.Count()})

            Dim TransportedResults =
                TransportedGroupByResults.Select(Function(x) New With {.AdrID = x.vID_ADR,
                                                             .HagID = x.vID_HAG,
                                                             .SumCnt = x.dataList.Sum(Function(s) s.CNT),
                                                             .DataRows = x.dataList.ToList()}).ToList()

            For i As Integer = 0 To dv.Rows.Count - 1
                Dim IdAdrTR As Integer = "0" & dv.Rows(i).Item("ID_ADR_TRANSPORTEUR").ToString
                Dim IdHAG As Integer = "0" & dv.Rows(i).Item("ID_TSM_HAG_FORD").ToString
                Dim pActRow = TransportedResults.Select(Function(d) d).Where(Function(d) d.AdrID = IdAdrTR AndAlso
                                                                                      d.HagID = IdHAG).FirstOrDefault
                If pActRow IsNot Nothing Then
                    ' For example, two BM rows for the same transporter and HAG with VALUE_STK 2
                    ' and 5 give VALUE_SUM 7. HARM rows without a match keep their old sum.
                    dv.Rows(i).Item("VALUE_SUM") = pActRow.SumCnt
                End If
            Next

            gvHarm.RefreshData()

        End If
#End Region

        '-- Harmonisator Percent
#Region "Harmonisator Percent"
        If dsSource.Tables("HARM_PERCENT") IsNot Nothing AndAlso (pTyp = "" Or pTyp = "HARM_PERCENT") Then
        End If
#End Region

    End Sub
#End Region

End Class
