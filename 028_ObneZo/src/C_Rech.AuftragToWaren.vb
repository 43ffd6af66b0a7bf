' Turns selected BELEGE records and ZEIT_ERFASSUNG records into item rows of RECH_WAREN under one
' RECH_KOPF header, and is compiled only when WFP_VERSION is not "App". AuftragToWaren inserts the
' rows. For each new row it then calls UpdRechWarenPreis to set the unit price, writes the new
' row's ID back onto the source records it came from, and runs the stored procedure
' cust_wfp_RECH_WAREN_AFTER_UPDATE. A per-user flag chooses between one item per source record and
' one item per group of records with summed quantities. Pricing has to follow the insert, because
' it reads the price list, tax rate and product stored on the new row.
#If WFP_VERSION <> "App" Then
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DorlaVex.C_Data
Imports LanviVo.C_SharedData

Partial Public Class C_Rech

    ''' <summary>
    ''' Each al entry is indexed by position. Element 0 is the source kind: 1 reads BELEGE and 2
    ''' reads ZEIT_ERFASSUNG, while any other value creates nothing but still uses up a position
    ''' number. Element 1 is a comma-separated list of source IDs. For kind 2, element 2 is the
    ''' WARENKATALOG ID that every row of that entry is booked to. Returns True once at least one
    ''' item row was created, False if no source ID matched.
    ''' </summary>
    Public Shared Function AuftragToWaren(al As ArrayList, ID_RECH_KOPF As Integer) As Boolean

        Dim RetVal As Boolean = False

        ' New positions continue after the highest existing ORDNUNG of this header. With no rows
        ' yet, MAX returns NULL, the DBNull check keeps 0, and numbering starts at 1. Example: an
        ' existing maximum of 3 with two entries in al gives positions 4 and 5.
        Dim ORDNUNG As Integer = 0
        Dim dt As DataTable = Table("Select MAX(ORDNUNG) FROM RECH_WAREN WHERE ID_RECH_KOPF = " & ID_RECH_KOPF)
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            ORDNUNG = dt.Rows(0)(0)
        End If

        dt = Nothing
        ' The AUFTRAG_UBERNAHME value of the current user (ID_User) picks the mode. True means one
        ' item per source record, otherwise records are grouped. The lookup expects the user row
        ' to exist and its value to convert to Boolean.
        Dim AuftragUbernahme As Boolean = Table("Select AUFTRAG_UBERNAHME FROM USERS WHERE ID = " & ID_User).Rows(0)(0)

        For I = 0 To al.Count - 1
            ' ORDNUNG advances once per al entry, not once per record, so every row created from
            ' one entry shares the same position number in both modes.
            ORDNUNG = ORDNUNG + 1
            If AuftragUbernahme Then
                ' In per-record mode, each ID from the list gets its own insert query, with the ID
                ' placed into the SQL as text.
                Dim ID_BELEGE As String() = Split(al(I)(1), ",")
                For ii = 0 To UBound(ID_BELEGE)

                    Select Case al(I)(0)

                        Case 1

                            ' Each BELEGE row yields at most one item, with product data from its
                            ' WARENKATALOG row and its MENGE copied unchanged. The price list is
                            ' the smallest ID_T_KAT_PREISE assigned to the record's order, or 1
                            ' when there is no order or the order has none. Because
                            ' WARENKATALOG_PREISE is left-joined, a product lacking that price
                            ' list still gets a row, with NULL ID_T_KAT_PREISE. OUTPUT INSERTED.ID
                            ' returns the new ID as the single column of dt1.
                            Dim dt1 As DataTable = Table("INSERT INTO RECH_WAREN (ID_RECH_KOPF, ORDNUNG, NUMMER, KURZ, LANG, BEZEICHNUNG, BEMERKUNG, MENGE, ID_T_ME, ID_T_WAREN_GR, ID_WARENKATALOG_NUR_INFO," &
                                        "ID_T_KAT_PREISE, ID_ADR_LIEF, ID_T_MWST, TYP_AUFTRAG, ID_AUFTRAG_KOPF, ID_T_KLR_PROJEKT, ID_T_KLR_BETRIEBSNR)" &
                                        " OUTPUT INSERTED.ID" &
                                        " Select " & ID_RECH_KOPF & "," & ORDNUNG & ",WARENKATALOG.NUMMER,WARENKATALOG.KURZ,WARENKATALOG.LANG,WARENKATALOG.BEZEICHNUNG,WARENKATALOG.BEMERKUNG,BELEGE.MENGE," &
                                        "WARENKATALOG.ID_T_ME,WARENKATALOG.ID_T_WAREN_GR,WARENKATALOG.ID,WARENKATALOG_PREISE.ID_T_KAT_PREISE,WARENKATALOG.ID_ADR_LIEF,WARENKATALOG.ID_T_MWST,1," &
                                        " BELEGE.ID_AUFTRAG_KOPF, BELEGE.ID_T_KLR_PROJEKT, BELEGE.ID_T_KLR_BETRIEBSNR" &
                                        " FROM BELEGE_KOPF inner Join BELEGE On BELEGE_KOPF.ID  = BELEGE.ID_BELEGE_KOPF" &
                                        " inner Join WARENKATALOG On WARENKATALOG.ID = BELEGE.ID_WARENKATALOG" &
                                        " Left Join AUFTRAG_KOPF On AUFTRAG_KOPF.id = BELEGE.ID_AUFTRAG_KOPF" &
                                        " Left Join (Select ID_AUFTRAG_KOPF, MIN(ID_T_KAT_PREISE) As ID_T_KAT_PREISE" &
                                        " FROM AUFTRAG_T_KAT_PREISE" &
                                        " GROUP BY ID_AUFTRAG_KOPF) AKP On AKP.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" &
                                        " Left Join T_WAREN_GR On T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR" &
                                        " Left Join WARENKATALOG_PREISE On WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID And ISNULL(AKP.ID_T_KAT_PREISE,1) = WARENKATALOG_PREISE.ID_T_KAT_PREISE" &
                                        " where BELEGE.ID = " & ID_BELEGE(ii))

                            ' An empty result means the ID did not match a record with an existing
                            ' product, and then the price, backlink and procedure steps are
                            ' skipped for that ID.
                            If dt1.Rows.Count > 0 Then
                                UpdRechWarenPreis(dt1.Rows(0)(0))
                                ExecuteSQL("UPDATE BELEGE Set ID_RECH_WAREN = " & dt1.Rows(0)(0) & " WHERE ID = " & ID_BELEGE(ii))

                                RetVal = True

                                ' The procedure runs only after the price and the backlink are
                                ' written, and receives the new item ID together with the current
                                ' user and ACL.
                                ExecuteSQL("cust_wfp_RECH_WAREN_AFTER_UPDATE", {ParBindInt32("pID_RECH_WAREN", dt1.Rows(0)(0)), ParBindInt32("pID_USERS", ID_User), ParBindInt32("pID_ACL", ID_ACL)})
                            End If

                            dt1 = Nothing

                        Case 2

                            ' Unlike kind 1, the product is not read from the time record but
                            ' fixed to al(I)(2) for every record. MENGE is copied,
                            ' DATUM_LEISTBRING stays NULL and TYP_AUFTRAG is 2, while order,
                            ' project and Betriebsnr come from the time record.
                            Dim dt1 As DataTable = Table("INSERT INTO RECH_WAREN (ID_RECH_KOPF,ordnung,NUMMER,KURZ,LANG,BEZEICHNUNG,BEMERKUNG,MENGE,DATUM_LEISTBRING," &
                                        "ID_T_ME,ID_T_WAREN_GR,ID_WARENKATALOG_NUR_INFO,ID_T_KAT_PREISE,ID_ADR_LIEF,ID_T_MWST,TYP_AUFTRAG,ID_AUFTRAG_KOPF,ID_T_KLR_PROJEKT,ID_T_KLR_BETRIEBSNR) " &
                                        " OUTPUT INSERTED.ID" &
                                        " Select " & ID_RECH_KOPF & "," & ORDNUNG & ",WARENKATALOG.NUMMER,WARENKATALOG.KURZ,WARENKATALOG.LANG,WARENKATALOG.BEZEICHNUNG,WARENKATALOG.BEMERKUNG,ZEIT_ERFASSUNG.MENGE," &
                                        "NULL,WARENKATALOG.ID_T_ME,WARENKATALOG.ID_T_WAREN_GR,WARENKATALOG.ID,WARENKATALOG_PREISE.ID_T_KAT_PREISE,WARENKATALOG.ID_ADR_LIEF,WARENKATALOG.ID_T_MWST,2," &
                                        "ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF,ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT,ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR" &
                                        " FROM ZEIT_ERFASSUNG inner Join WARENKATALOG On WARENKATALOG.ID = " & al(I)(2) &
                                        " Left Join AUFTRAG_KOPF On AUFTRAG_KOPF.id = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF" &
                                        " Left Join (" &
                                        "Select ID_AUFTRAG_KOPF, MIN(ID_T_KAT_PREISE) As ID_T_KAT_PREISE" &
                                        " FROM AUFTRAG_T_KAT_PREISE" &
                                        " GROUP BY ID_AUFTRAG_KOPF) AKP On AKP.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" &
                                        " Left Join T_WAREN_GR On T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR" &
                                        " Left Join WARENKATALOG_PREISE On WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID And ISNULL(AKP.ID_T_KAT_PREISE,1) = WARENKATALOG_PREISE.ID_T_KAT_PREISE" &
                                        " WHERE ZEIT_ERFASSUNG.ID = " & ID_BELEGE(ii))

                            If dt1.Rows.Count > 0 Then
                                UpdRechWarenPreis(dt1.Rows(0)(0))
                                ExecuteSQL("UPDATE ZEIT_ERFASSUNG Set ID_RECH_WAREN = " & dt1.Rows(0)(0) & " WHERE ID = " & ID_BELEGE(ii))

                                RetVal = True

                                ExecuteSQL("cust_wfp_RECH_WAREN_AFTER_UPDATE", {ParBindInt32("pID_RECH_WAREN", dt1.Rows(0)(0)), ParBindInt32("pID_USERS", ID_User), ParBindInt32("pID_ACL", ID_ACL)})
                            End If

                            dt1 = Nothing

                    End Select

                Next
            Else
                Select Case al(I)(0)

                    Case 1

                        Dim dt1 As DataTable

                        ' Creates one row per distinct combination of product, order, project and
                        ' Betriebsnr among the listed IDs, with MENGE summed. The MAX over product
                        ' columns just returns the single value, since WARENKATALOG.ID is grouped.
                        ' Example: records of product 7 for order 12 with quantities 2, 3 and 5,
                        ' plus one record of product 7 without an order, give two rows: one with
                        ' MENGE 10 and one with the quantity of the unordered record.
                        dt1 = Table("INSERT INTO RECH_WAREN (ID_RECH_KOPF, ORDNUNG, NUMMER, KURZ, LANG, BEZEICHNUNG, BEMERKUNG, MENGE, ID_T_ME, ID_T_WAREN_GR, ID_WARENKATALOG_NUR_INFO," &
                                    "ID_T_KAT_PREISE, ID_ADR_LIEF, ID_T_MWST, TYP_AUFTRAG, ID_AUFTRAG_KOPF, ID_T_KLR_PROJEKT, ID_T_KLR_BETRIEBSNR)" &
                                    " OUTPUT INSERTED.ID" &
                                    " Select " & ID_RECH_KOPF & "," & ORDNUNG & ",MAX(WARENKATALOG.NUMMER),MAX(WARENKATALOG.KURZ),MAX(WARENKATALOG.LANG),MAX(WARENKATALOG.BEZEICHNUNG)," &
                                    "MAX(WARENKATALOG.BEMERKUNG),SUM(BELEGE.MENGE),MAX(WARENKATALOG.ID_T_ME),MAX(WARENKATALOG.ID_T_WAREN_GR),WARENKATALOG.ID,MAX(WARENKATALOG_PREISE.ID_T_KAT_PREISE),MAX(WARENKATALOG.ID_ADR_LIEF),MAX(WARENKATALOG.ID_T_MWST),1," &
                                    " BELEGE.ID_AUFTRAG_KOPF, BELEGE.ID_T_KLR_PROJEKT, BELEGE.ID_T_KLR_BETRIEBSNR" &
                                    " FROM BELEGE_KOPF inner Join BELEGE On BELEGE_KOPF.ID  = BELEGE.ID_BELEGE_KOPF" &
                                    " inner Join WARENKATALOG On WARENKATALOG.ID = BELEGE.ID_WARENKATALOG" &
                                    " Left Join AUFTRAG_KOPF On AUFTRAG_KOPF.id = BELEGE.ID_AUFTRAG_KOPF" &
                                    " Left Join (Select ID_AUFTRAG_KOPF, MIN(ID_T_KAT_PREISE) As ID_T_KAT_PREISE" &
                                    " FROM AUFTRAG_T_KAT_PREISE" &
                                    " GROUP BY ID_AUFTRAG_KOPF) AKP On AKP.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" &
                                    " Left Join T_WAREN_GR On T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR" &
                                    " Left Join WARENKATALOG_PREISE On WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID And ISNULL(AKP.ID_T_KAT_PREISE,1) = WARENKATALOG_PREISE.ID_T_KAT_PREISE" &
                                    " where BELEGE.ID In (" & al(I)(1) & ")" &
                                    " GROUP BY WARENKATALOG.ID,BELEGE.ID_AUFTRAG_KOPF,BELEGE.ID_T_KLR_PROJEKT,BELEGE.ID_T_KLR_BETRIEBSNR")

                        ' Each group row is handled on its own: priced first, then linked to its
                        ' source records, then passed to the procedure.
                        For j = 0 To dt1.Rows.Count - 1

                            UpdRechWarenPreis(dt1.Rows(j)(0))

                            ' The grouped insert returns only the new IDs, so the product, order,
                            ' project and Betriebsnr keys of each group are read back from the
                            ' inserted row to find which source records belong to it.
                            Dim dt2 As DataRow = Table("Select ID_AUFTRAG_KOPF,ID_T_KLR_PROJEKT,ID_T_KLR_BETRIEBSNR,ID_WARENKATALOG_NUR_INFO FROM RECH_WAREN WHERE ID = " & dt1.Rows(j)(0)).Rows(0)

                            ' The match-back is restricted to the listed IDs. A NULL key reads
                            ' back as DBNull, whose ToString is an empty string, so it becomes "Is
                            ' NULL", since "= NULL" never matches in SQL. The product is compared
                            ' through ID_WARENKATALOG_NUR_INFO, which the insert filled from
                            ' WARENKATALOG.ID.
                            ExecuteSQL("UPDATE BELEGE Set ID_RECH_WAREN = " & dt1.Rows(j)(0) _
                                & " WHERE ID In (" _
                                & "Select ID" _
                                & " FROM BELEGE" _
                                & " WHERE BELEGE.ID In (" & al(I)(1) & ")" _
                                & " And BELEGE.ID_AUFTRAG_KOPF" & IIf(dt2("ID_AUFTRAG_KOPF").ToString() = "", " Is NULL", " = " & dt2("ID_AUFTRAG_KOPF").ToString()) _
                                & " And BELEGE.ID_T_KLR_PROJEKT" & IIf(dt2("ID_T_KLR_PROJEKT").ToString() = "", " Is NULL", " = " & dt2("ID_T_KLR_PROJEKT").ToString()) _
                                & " And BELEGE.ID_T_KLR_BETRIEBSNR" & IIf(dt2("ID_T_KLR_BETRIEBSNR").ToString() = "", " Is NULL", " = " & dt2("ID_T_KLR_BETRIEBSNR").ToString()) _
                                & " And BELEGE.ID_WARENKATALOG = " & dt2("ID_WARENKATALOG_NUR_INFO").ToString() _
                                & ")")

                            RetVal = True

                            ExecuteSQL("cust_wfp_RECH_WAREN_AFTER_UPDATE", {ParBindInt32("pID_RECH_WAREN", dt1.Rows(j)(0)), ParBindInt32("pID_USERS", ID_User), ParBindInt32("pID_ACL", ID_ACL)})

                        Next
                        dt1 = Nothing

                    Case 2

                        Dim dt1 As DataTable
                        ' Groups time records by order, project and Betriebsnr under the fixed
                        ' product al(I)(2), sums MENGE, and also fills ID_T_KLR_KOSTENTRAEGER.
                        ' That value is NULL without an order, and the product's default when the
                        ' order has no cost-bearer entries (COUNT skips NULLs). With exactly one
                        ' entry it takes that entry, and with several it is NULL. The CASE is
                        ' repeated in GROUP BY because it reads columns that are neither grouped
                        ' nor aggregated.
                        dt1 = Table("INSERT INTO RECH_WAREN (ID_RECH_KOPF,ordnung,NUMMER,KURZ,LANG,BEZEICHNUNG,BEMERKUNG,MENGE,DATUM_LEISTBRING," &
                                    "ID_T_ME,ID_T_WAREN_GR,ID_WARENKATALOG_NUR_INFO,ID_T_KAT_PREISE,ID_ADR_LIEF,ID_T_MWST,TYP_AUFTRAG,ID_AUFTRAG_KOPF,ID_T_KLR_PROJEKT,ID_T_KLR_BETRIEBSNR,ID_T_KLR_KOSTENTRAEGER) " &
                                    " OUTPUT INSERTED.ID" &
                                    " Select " & ID_RECH_KOPF & "," & ORDNUNG & ",MAX(WARENKATALOG.NUMMER),MAX(WARENKATALOG.KURZ),MAX(WARENKATALOG.LANG),MAX(WARENKATALOG.BEZEICHNUNG)," &
                                    "MAX(WARENKATALOG.BEMERKUNG),SUM(ZEIT_ERFASSUNG.MENGE),NULL,MAX(WARENKATALOG.ID_T_ME),MAX(WARENKATALOG.ID_T_WAREN_GR),WARENKATALOG.ID,MAX(WARENKATALOG_PREISE.ID_T_KAT_PREISE),MAX(WARENKATALOG.ID_ADR_LIEF),MAX(WARENKATALOG.ID_T_MWST),2," &
                                    "ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF,ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT,ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR," &
                                        "CASE " &
                                           "When ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF Is NULL Then NULL " &
                                           "When ISNULL(KT.CNT,0) = 0 Then WARENKATALOG.ID_T_KLR_KOSTENTRAEGER " &
                                           "When KT.CNT = 1 Then KT.ID_T_KLR_KOSTENTRAEGER " &
                                           "Else NULL " &
                                        "End " &
                                    "FROM ZEIT_ERFASSUNG inner Join WARENKATALOG On WARENKATALOG.ID = " & al(I)(2) &
                                    " Left Join AUFTRAG_KOPF On AUFTRAG_KOPF.id = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF" &
                                    " Left Join (" &
                                        "Select ID_AUFTRAG_KOPF, MIN(ID_T_KAT_PREISE) As ID_T_KAT_PREISE" &
                                        " FROM AUFTRAG_T_KAT_PREISE" &
                                        " GROUP BY ID_AUFTRAG_KOPF) AKP On AKP.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" &
                                    " LEFT JOIN (" &
                                        "Select ID_AUFTRAG_KOPF,COUNT(ID_T_KLR_KOSTENTRAEGER) CNT,MAX(ID_T_KLR_KOSTENTRAEGER) ID_T_KLR_KOSTENTRAEGER" &
                                        " FROM AUFTRAG_T_KLR_KOSTENTRAEGER" &
                                        " GROUP BY ID_AUFTRAG_KOPF) KT On KT.ID_AUFTRAG_KOPF = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF" &
                                    " Left Join T_WAREN_GR On T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR" &
                                    " Left Join WARENKATALOG_PREISE On WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID And ISNULL(AKP.ID_T_KAT_PREISE,1) = WARENKATALOG_PREISE.ID_T_KAT_PREISE" &
                                    " WHERE ZEIT_ERFASSUNG.ID In (" & al(I)(1) & ")" &
                                    " GROUP BY WARENKATALOG.ID,ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF,ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT,ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR," &
                                        "Case " &
                                           "When ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF Is NULL Then NULL " &
                                           "When ISNULL(KT.CNT,0) = 0 Then WARENKATALOG.ID_T_KLR_KOSTENTRAEGER " &
                                           "When KT.CNT = 1 Then KT.ID_T_KLR_KOSTENTRAEGER " &
                                           "Else NULL " &
                                        "End")

                        For j = 0 To dt1.Rows.Count - 1

                            UpdRechWarenPreis(dt1.Rows(j)(0))

                            ' All groups share one product, and the cost-bearer CASE depends only
                            ' on the order and that product. Order, project and Betriebsnr
                            ' therefore identify a group on their own, so unlike kind 1 the
                            ' match-back needs no product or cost-bearer condition.
                            Dim dt2 As DataRow = Table("Select ID_AUFTRAG_KOPF,ID_T_KLR_PROJEKT,ID_T_KLR_BETRIEBSNR FROM RECH_WAREN WHERE ID = " & dt1.Rows(j)(0)).Rows(0)

                            ExecuteSQL("UPDATE ZEIT_ERFASSUNG Set ID_RECH_WAREN = " & dt1.Rows(j)(0) _
                                & " WHERE ID In (" _
                                & "Select ID" _
                                & " FROM ZEIT_ERFASSUNG" _
                                & " WHERE ZEIT_ERFASSUNG.ID In (" & al(I)(1) & ")" _
                                & " And ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF" & IIf(dt2("ID_AUFTRAG_KOPF").ToString() = "", " Is NULL", " = " & dt2("ID_AUFTRAG_KOPF").ToString()) _
                                & " And ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT" & IIf(dt2("ID_T_KLR_PROJEKT").ToString() = "", " Is NULL", " = " & dt2("ID_T_KLR_PROJEKT").ToString()) _
                                & " And ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR" & IIf(dt2("ID_T_KLR_BETRIEBSNR").ToString() = "", " Is NULL", " = " & dt2("ID_T_KLR_BETRIEBSNR").ToString()) _
                                & ")")

                            RetVal = True

                            ExecuteSQL("cust_wfp_RECH_WAREN_AFTER_UPDATE", {ParBindInt32("pID_RECH_WAREN", dt1.Rows(j)(0)), ParBindInt32("pID_USERS", ID_User), ParBindInt32("pID_ACL", ID_ACL)})

                        Next
                        dt1 = Nothing

                End Select
            End If
        Next

        Return RetVal

    End Function

    ''' <summary>
    ''' Receives the item ID as text and places it inside IN (...), so a comma-separated list of IDs
    ''' would be priced in one statement.
    ''' </summary>
    Private Shared Sub UpdRechWarenPreis(ID_RECH_WAREN As String)
        ' The base price is the sale price when the header's address category has
        ' IST_AUSGANGSRECHNUNG = 1, and otherwise the purchase price, which also covers a header
        ' without a matching category row. The net or gross form is chosen by
        ' WARENKATALOG.IST_NETTO. The price is then converted to the header's basis: a net header
        ' with a gross product divides by (rate+100)/100, a gross header with a net product
        ' multiplies by it, and matching bases leave it unchanged. A missing tax rate counts as 0.
        ' Example: a gross price of 11.90 at 19 on a net header gives 11.90 / 1.19 = 10.00,
        ' rounded to two places. Without a matching price-list row, PREIS_EINH becomes NULL.
        ExecuteSQL("UPDATE RECH_WAREN SET PREIS_EINH = ROUND(" &
                       "CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 " &
                       "THEN CASE WARENKATALOG.IST_NETTO" &
                            " WHEN 1 THEN WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO" &
                            " ELSE WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO" &
                            " END" &
                       " ELSE CASE WARENKATALOG.IST_NETTO" &
                            " WHEN 1 THEN WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_NETTO" &
                            " ELSE WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_BRUTTO" &
                            " END" &
                       " END*" &
                       "CASE WHEN RECH_KOPF.IST_NETTO = 1 " &
                       "THEN CASE WHEN WARENKATALOG.IST_NETTO = 1 " &
                            "THEN 1 " &
                            "ELSE 1/((ISNULL(T_MWST.PROZENT,0)+100)/100)" &
                            " END " &
                       "ELSE CASE WHEN WARENKATALOG.IST_NETTO = 1 " &
                            "THEN (ISNULL(T_MWST.PROZENT,0)+100)/100" &
                            " ELSE 1" &
                            " END" &
                       " END,2)" &
                       " FROM RECH_WAREN" &
                       " INNER JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF" &
                       " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = RECH_WAREN.ID_WARENKATALOG_NUR_INFO" &
                       " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
                       " LEFT JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_T_KAT_PREISE = RECH_WAREN.ID_T_KAT_PREISE AND WARENKATALOG_PREISE.ID_WARENKATALOG =  WARENKATALOG.ID" &
                       " LEFT JOIN T_MWST ON T_MWST.ID = RECH_WAREN.ID_T_MWST" &
                       " WHERE RECH_WAREN.ID IN (" & ID_RECH_WAREN & ")")
    End Sub


End Class
#End If
