' Copies the ID_VERTRAG_KOPF, ID_ADR, ID_T_ME and PREIS_EINH values from LIEFERSCHEIN_RECH_DATA
' (per delivery detail) or AUFTRAG_RECH_DATA (per order head) into HAB_RECH_DATA for the HAB rows
' concerned, and builds data sources for HAB lists and lookups. Each sync routine first puts the
' affected HAB IDs into a session temp table, which every later statement joins against. It then
' inserts missing HAB_RECH_DATA rows per ID_T_KAT_ADRESS and overwrites their values. Updates skip
' any HAB and ID_T_KAT_ADRESS pair linked through RECH_HOLZ_HAB to a RECH_KOPF with no
' DATUM_STORNO, and a numeric option decides whether NULL source values clear target values. Each
' sync routine ends by refreshing certificates and dropping its temp table. The Get functions
' either load DataTables through stored procedures and add columns to them, or return SELECT text
' for the caller to run.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports ObneZo.WfpGlDxCore.C_GridTypeDef
Imports Microsoft.Data.SqlClient
Imports System.Text.RegularExpressions
Imports DorlaVex
Imports LanviVo
Imports WfpNGgen

Partial Public Class c_hab

    ''' <summary>
    ''' Besides HAB_RECH_DATA, this also copies non-NULL header values from LIEFERSCHEIN_DETAIL onto
    ''' HAB, where ISNULL keeps the old HAB value when the detail value is NULL. It copies every
    ''' HAB_ZUSATZ free field from LIEFERSCHEIN_DETAIL_FREE, where a NULL does overwrite. tmpTbl
    ''' names a caller-owned table that must already exist and accept a single column; the HAB IDs
    ''' whose HAB_RECH_DATA rows were updated are appended to it.
    ''' </summary>
    Public Shared Sub UpdateHabRechdataFromLieferscheinDetail(IdLieferDetail As Integer, tmpTbl As String)
        ' The later statements refer to #UPD_LD by name, so they rely on running in the same
        ' database session as this one; the primary key keeps each HAB ID once.
        C_Data.ExecuteSQL("CREATE TABLE #UPD_LD (ID int PRIMARY KEY)")
        C_Data.ExecuteSQL("INSERT INTO #UPD_LD (ID) SELECT ID FROM HAB WHERE ID_LIEFERSCHEIN_DETAIL = " & IdLieferDetail)

        'Option welche Bestimmt ob auch NULL Werte vom Verrechnungsdetail in die Verrechnugnstablle kopiert werden sollen
        Dim bcopyNullValues As Boolean = True
        ' The initial True is always replaced: only an option value of exactly 1 enables copying
        ' NULLs, any other number disables it.
        bcopyNullValues = C_Optionen.GetNumber("LIEFERSCHEIN_VERM_COPY_NULL") = 1


        ' In NULL-copy mode, every HAB_RECH_DATA row of the affected HABs is deleted unless its
        ' ID_T_KAT_ADRESS matches a RECH_KOPF without DATUM_STORNO for that HAB. A HAB with no
        ' such RECH_KOPF yields a NULL ID_T_KAT_ADRESS in R, the join fails, R.ID is NULL and the
        ' row goes. Source categories whose four values are all NULL are then not re-created by
        ' the insert below.
        If bcopyNullValues = True Then
            C_Data.ExecuteSQL(" DELETE FROM HAB_RECH_DATA " _
                          & " FROM HAB_RECH_DATA HRD " _
                          & " INNER JOIN  #UPD_LD D ON D.ID = HRD.ID_HAB  " _
                          & " LEFT JOIN (SELECT #UPD_LD.ID,RECH_KOPF.ID_T_KAT_ADRESS" _
                          & "		FROM #UPD_LD" _
                          & "		LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = #UPD_LD.ID" _
                          & "		LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL" _
                          & "		) R ON R.ID = HRD.ID_HAB And R.ID_T_KAT_ADRESS = HRD.ID_T_KAT_ADRESS" _
                          & " WHERE R.ID IS NULL")
        End If
        ' ON 1=1 pairs every source row of the detail with every HAB in #UPD_LD; e.g. 2 categories
        ' and 3 HABs give 6 candidates. Only pairs without an existing HAB_RECH_DATA row and with
        ' at least one of the four values set become new rows. These rows hold just user, HAB and
        ' category, and the following UPDATE fills in the values and records the touched HAB IDs
        ' in tmpTbl.
        C_Data.ExecuteSQL("INSERT INTO HAB_RECH_DATA (ID_USERS,ID_USERS_ANDERUNG,ID_HAB,ID_T_KAT_ADRESS) " _
                      & "SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",#UPD_LD.ID,LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS " _
                      & "FROM LIEFERSCHEIN_RECH_DATA " _
                      & "LEFT JOIN #UPD_LD ON 1=1 " _
                      & "LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #UPD_LD.ID And HAB_RECH_DATA.ID_T_KAT_ADRESS = LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS " _
                      & "LEFT JOIN (SELECT #UPD_LD.ID,RECH_KOPF.ID_T_KAT_ADRESS" _
                      & "			FROM #UPD_LD" _
                      & "			LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = #UPD_LD.ID" _
                      & "			LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF And RECH_KOPF.DATUM_STORNO Is NULL" _
                      & "			) R ON R.ID = HAB_RECH_DATA.ID_HAB AND R.ID_T_KAT_ADRESS = LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS " _
                      & "WHERE R.ID Is NULL AND HAB_RECH_DATA.ID IS NULL AND #UPD_LD.ID IS NOT NULL " _
                      & "AND LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL = " & IdLieferDetail _
                      & " AND (LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL OR LIEFERSCHEIN_RECH_DATA.ID_ADR IS NOT NULL OR LIEFERSCHEIN_RECH_DATA.ID_T_ME IS NOT NULL OR LIEFERSCHEIN_RECH_DATA.PREIS_EINH IS NOT NULL)")


        'HAB_RECH_DATA bei vorhandenem Verrechnungsdatensatz Updaten

        C_Data.ExecuteSQL(" declare @IDS_UPD table (ID_HAB int) " _
                  & "UPDATE HAB_RECH_DATA " _
                  & "SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User _
                  & ",DATUM_ANDERUNG = GETDATE()" _
                  & ",HAB_RECH_DATA.ID_VERTRAG_KOPF = " & If(bcopyNullValues, "LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF", "ISNULL(LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF,HAB_RECH_DATA.ID_VERTRAG_KOPF)") _
                  & " ,HAB_RECH_DATA.ID_ADR          = " & If(bcopyNullValues, "LIEFERSCHEIN_RECH_DATA.ID_ADR", "ISNULL(LIEFERSCHEIN_RECH_DATA.ID_ADR,HAB_RECH_DATA.ID_ADR)") _
                  & " ,HAB_RECH_DATA.ID_T_ME         = " & If(bcopyNullValues, "LIEFERSCHEIN_RECH_DATA.ID_T_ME", "ISNULL(LIEFERSCHEIN_RECH_DATA.ID_T_ME,HAB_RECH_DATA.ID_T_ME)") _
                  & " ,HAB_RECH_DATA.PREIS_EINH      = " & If(bcopyNullValues, "LIEFERSCHEIN_RECH_DATA.PREIS_EINH", "ISNULL(LIEFERSCHEIN_RECH_DATA.PREIS_EINH,HAB_RECH_DATA.PREIS_EINH)") _
                  & "  OUTPUT INSERTED.ID_HAB into @IDS_UPD  " _
                  & " FROM LIEFERSCHEIN_RECH_DATA " _
                  & "INNER JOIN #UPD_LD ON 1=1 " _
                  & "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #UPD_LD.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS " _
                  & "LEFT JOIN (SELECT #UPD_LD.ID,RECH_KOPF.ID_T_KAT_ADRESS" _
                  & "		FROM #UPD_LD" _
                  & "		LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = #UPD_LD.ID" _
                  & "		LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL" _
                  & "		) R ON R.ID = HAB_RECH_DATA.ID_HAB And R.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS " _
                  & "WHERE R.ID IS NULL " _
                  & "AND LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL = " & IdLieferDetail _
                  & If(bcopyNullValues, "", " AND (LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL OR LIEFERSCHEIN_RECH_DATA.ID_ADR IS NOT NULL OR LIEFERSCHEIN_RECH_DATA.ID_T_ME IS NOT NULL OR LIEFERSCHEIN_RECH_DATA.PREIS_EINH IS NOT NULL)") _
                                  & " INSERT INTO " & tmpTbl & " SELECT DISTINCT ID_HAB FROM @IDS_UPD ")

        ' Vertragsmengen neu ermitteln
        Dim tblUpDate As DataTable
        ' Picks the HAB_RECH_DATA rows just refreshed whose source has at least one value set. The
        ' filter here does not depend on bcopyNullValues, so rows cleared entirely by NULL copying
        ' are not recalculated.
        tblUpDate = C_Data.Table("SELECT DISTINCT HAB_RECH_DATA.ID,HAB_RECH_DATA.ID_VERTRAG_KOPF " _
                      & " FROM LIEFERSCHEIN_RECH_DATA " _
                      & "INNER JOIN #UPD_LD ON 1=1 " _
                      & "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #UPD_LD.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS " _
                      & "LEFT JOIN (SELECT #UPD_LD.ID,RECH_KOPF.ID_T_KAT_ADRESS" _
                      & "		FROM #UPD_LD" _
                      & "		LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = #UPD_LD.ID" _
                      & "		LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL" _
                                            & "		) R ON R.ID = HAB_RECH_DATA.ID_HAB And R.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS " _
                                            & "WHERE R.ID IS NULL " _
                                            & "AND LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL = " & IdLieferDetail _
                                            & " AND (LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL OR LIEFERSCHEIN_RECH_DATA.ID_ADR IS NOT NULL OR LIEFERSCHEIN_RECH_DATA.ID_T_ME IS NOT NULL OR LIEFERSCHEIN_RECH_DATA.PREIS_EINH IS NOT NULL)")

        ' One call per HAB_RECH_DATA row, so a detail with 3 HABs and 2 categories can trigger 6
        ' contract-quantity lookups.
        For intCount As Integer = 0 To tblUpDate.Rows.Count - 1
            Dim ID_Vertrag_Menge As String = "1"
            ' A NULL ID_VERTRAG_KOPF concatenates to "0" and is passed as 0; "1" is the starting
            ' value, and the string ID_Vertrag_Menge holds after this call is written unquoted
            ' into the next UPDATE.
            C_Rech.UpdateVertrag_Menge(CInt("0" & tblUpDate.Rows(intCount).Item("ID_VERTRAG_KOPF")), "HAB.ID = HAB_RECH_DATA.ID_HAB", ID_Vertrag_Menge)
            ' The IN list holds a single ID, so each iteration updates exactly the one row from
            ' the current tblUpDate row.
            C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA " _
                            & "SET HAB_RECH_DATA.ID_VERTRAG_MENGEN = " _
                            & ID_Vertrag_Menge & " FROM HAB_RECH_DATA " _
                            & "INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB " _
                            & "WHERE HAB_RECH_DATA.ID IN (" & tblUpDate.Rows(intCount).Item("ID") & ")")
        Next

        ' After this line come the HAB header update and the HAB_ZUSATZ steps; they filter on "0"
        ' & IdLieferDetail, which SQL reads as a number, e.g. 42 becomes 042 and matches ID 42.
        tblUpDate = Nothing

        'HAB ind den Kopfdaten updaten
        C_Data.ExecuteSQL(" UPDATE HAB" _
                      & " SET ID_AUFTRAG_KOPF = ISNULL(LD.ID_AUFTRAG_KOPF,HAB.ID_AUFTRAG_KOPF) " _
                      & ",  ID_T_NA = ISNULL(LD.ID_T_NA,HAB.ID_T_NA) " _
                      & ",  ID_T_KALAMITAET = ISNULL(LD.ID_T_KALAMITAET,HAB.ID_T_KALAMITAET) " _
                      & ",  ID_T_QUASATOR = ISNULL(LD.ID_T_QUASATOR,HAB.ID_T_QUASATOR) " _
                      & ",  ID_T_GEMARKUNG = ISNULL(LD.ID_T_GEMARKUNG,HAB.ID_T_GEMARKUNG) " _
                      & "   " _
                      & "FROM HAB" _
                      & " INNER JOIN " _
                      & " LIEFERSCHEIN_DETAIL LD ON LD.ID = HAB.ID_LIEFERSCHEIN_DETAIL " _
                      & " WHERE LD.ID = 0" & IdLieferDetail & "  ")

        ' Creates the missing HAB_ZUSATZ rows first, because the following free-field UPDATE joins
        ' with INNER JOIN and would skip HABs that have none. HABs whose detail has no
        ' LIEFERSCHEIN_DETAIL_FREE row keep their existing free fields.
        C_Data.ExecuteSQL("INSERT INTO HAB_ZUSATZ (ID_HAB) " _
                       & " SELECT HAB.ID FROM HAB  " _
                       & " INNER JOIN " _
                       & " LIEFERSCHEIN_DETAIL LD ON LD.ID = HAB.ID_LIEFERSCHEIN_DETAIL " _
                       & " LEFT join HAB_ZUSATZ on HAB_ZUSATZ.ID_HAB = HAB.ID  WHERE LD.ID = 0" & IdLieferDetail & "AND HAB_ZUSATZ.ID IS NULL")


        'HAB_Zusatz aktuallisieren

        C_Data.ExecuteSQL(" UPDATE HAB_ZUSATZ SET " _
                      & "  HAB_ZUSATZ.ID_T_RELTABLE1 = LDF.ID_T_RELTABLE1, " _
                      & " HAB_ZUSATZ.ID_T_RELTABLE2 = LDF.ID_T_RELTABLE2, " _
                      & "HAB_ZUSATZ.ID_T_RELTABLE3 = LDF.ID_T_RELTABLE3, " _
                      & "HAB_ZUSATZ.ID_T_RELTABLE4 = LDF.ID_T_RELTABLE4, " _
                      & "HAB_ZUSATZ.ID_T_RELTABLE5 = LDF.ID_T_RELTABLE5 " _
                      & " , HAB_ZUSATZ.FREIDATUM1 = LDF.FREIDATUM1, " _
                      & " HAB_ZUSATZ.FREIDATUM2 = LDF.FREIDATUM2, " _
                      & "HAB_ZUSATZ.FREIDATUM3 = LDF.FREIDATUM3, " _
                      & "HAB_ZUSATZ.FREIDATUM4 = LDF.FREIDATUM4, " _
                      & "HAB_ZUSATZ.FREIDATUM5 = LDF.FREIDATUM5 " _
                      & " , HAB_ZUSATZ.FREITEXT1 = LDF.FREITEXT1, " _
                      & " HAB_ZUSATZ.FREITEXT2 = LDF.FREITEXT2, " _
                      & "HAB_ZUSATZ.FREITEXT3 = LDF.FREITEXT3, " _
                      & "HAB_ZUSATZ.FREITEXT4 = LDF.FREITEXT4, " _
                      & "HAB_ZUSATZ.FREITEXT5 = LDF.FREITEXT5 " _
                      & " , HAB_ZUSATZ.FREINUM1 = LDF.FREINUM1, " _
                      & " HAB_ZUSATZ.FREINUM2 = LDF.FREINUM2, " _
                      & "HAB_ZUSATZ.FREINUM3 = LDF.FREINUM3, " _
                      & "HAB_ZUSATZ.FREINUM4 = LDF.FREINUM4, " _
                      & "HAB_ZUSATZ.FREINUM5 = LDF.FREINUM5 " _
                      & " FROM HAB_ZUSATZ " _
                      & " INNER JOIN HAB on HAB.ID = HAB_ZUSATZ.ID_HAB " _
                      & "  INNER JOIN " _
                      & " LIEFERSCHEIN_DETAIL LD ON LD.ID = HAB.ID_LIEFERSCHEIN_DETAIL " _
                      & " INNER JOIN " _
                      & " LIEFERSCHEIN_DETAIL_FREE LDF ON LDF.ID_LIEFERSCHEIN_DETAIL = LD.ID " _
                      & " WHERE LD.ID = 0" & IdLieferDetail)

        ' The filter text is evaluated inside Fill_HabZertifikate while #UPD_LD still exists, so
        ' this call must stay before the DROP.
        Fill_HabZertifikate(" HAB.ID IN ( SELECT ID FROM #UPD_LD )", "LIEFERSCHEINABGLEICH")

        ' Dropping here lets the next call in the same session create #UPD_LD again without a name
        ' clash.
        C_Data.ExecuteSQL("DROP TABLE #UPD_LD")
    End Sub

    ''' <summary>
    ''' strWhereHAB is appended with AND and narrows the order's HABs; an empty string selects every
    ''' HAB of the order. Unlike the delivery-detail variant, nothing is deleted and no touched IDs
    ''' are reported, and SELECT INTO creates #UPD_AUFTRAG from the result.
    ''' </summary>
    Public Shared Sub UpdateHabRechdataFromAuftrag(IdAuftragKopf As Integer, strWhereHAB As String)
        C_Data.ExecuteSQL("SELECT HAB.ID INTO #UPD_AUFTRAG FROM HAB WHERE HAB.ID_AUFTRAG_KOPF = " & IdAuftragKopf _
                      & IIf(strWhereHAB = "", "", " AND " & strWhereHAB))
        Dim bcopyNullValues As Boolean = False
        ' Only an option value of exactly 1 turns on NULL copying; the default for orders is to
        ' keep existing values.
        bcopyNullValues = C_Optionen.GetNumber("AUFTRAG_VERM_COPY_NULL") = 1


        ' Same skeleton insert as for delivery details: each order source row paired with each
        ' selected HAB, for pairs without a HAB_RECH_DATA row and with at least one of the four
        ' values set.
        C_Data.ExecuteSQL("INSERT INTO HAB_RECH_DATA (ID_USERS,ID_USERS_ANDERUNG,ID_HAB,ID_T_KAT_ADRESS) " _
                      & "SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",#UPD_AUFTRAG.ID,AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS " _
                      & "FROM AUFTRAG_RECH_DATA " _
                      & "LEFT JOIN #UPD_AUFTRAG ON 1=1 " _
                      & "LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #UPD_AUFTRAG.ID And HAB_RECH_DATA.ID_T_KAT_ADRESS = AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS " _
                      & "LEFT JOIN (SELECT #UPD_AUFTRAG.ID,RECH_KOPF.ID_T_KAT_ADRESS" _
                      & "			FROM #UPD_AUFTRAG" _
                      & "			LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = #UPD_AUFTRAG.ID" _
                      & "			LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF And RECH_KOPF.DATUM_STORNO Is NULL" _
                      & "			) R ON R.ID = HAB_RECH_DATA.ID_HAB AND R.ID_T_KAT_ADRESS = AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS " _
                      & "WHERE R.ID Is NULL AND HAB_RECH_DATA.ID IS NULL AND #UPD_AUFTRAG.ID IS NOT NULL " _
                      & "AND AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF = " & IdAuftragKopf _
                      & " AND (AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL  OR AUFTRAG_RECH_DATA.ID_ADR IS NOT NULL  OR AUFTRAG_RECH_DATA.ID_T_ME IS NOT NULL OR AUFTRAG_RECH_DATA.PREIS_EINH IS NOT NULL)")

        ' Driving from T_KAT_ADRESS with a LEFT JOIN to AUFTRAG_RECH_DATA reaches every existing
        ' HAB_RECH_DATA row of the selected HABs, even categories the order has no row for. With
        ' NULL copying such rows get all four values set to NULL, and ID_T_MWST is cleared
        ' whenever the source price is NULL. Without it, the closing filter drops rows whose
        ' source values are all NULL or missing, so they stay unchanged.
        C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA " _
                      & "SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User _
                      & ",DATUM_ANDERUNG = GETDATE()" _
                      & ",HAB_RECH_DATA.ID_VERTRAG_KOPF = " & If(bcopyNullValues, "AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF", "ISNULL(AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF,HAB_RECH_DATA.ID_VERTRAG_KOPF)") _
                      & ",HAB_RECH_DATA.ID_ADR          = " & If(bcopyNullValues, "AUFTRAG_RECH_DATA.ID_ADR", " ISNULL(AUFTRAG_RECH_DATA.ID_ADR,HAB_RECH_DATA.ID_ADR)") _
                      & ",HAB_RECH_DATA.ID_T_ME         = " & If(bcopyNullValues, "AUFTRAG_RECH_DATA.ID_T_ME", "ISNULL(AUFTRAG_RECH_DATA.ID_T_ME,HAB_RECH_DATA.ID_T_ME)") _
                      & ",HAB_RECH_DATA.PREIS_EINH      = " & If(bcopyNullValues, "AUFTRAG_RECH_DATA.PREIS_EINH", "ISNULL(AUFTRAG_RECH_DATA.PREIS_EINH,HAB_RECH_DATA.PREIS_EINH)") _
                      & If(bcopyNullValues, ",HAB_RECH_DATA.ID_T_MWST = CASE WHEN AUFTRAG_RECH_DATA.PREIS_EINH IS NULL THEN NULL ELSE HAB_RECH_DATA.ID_T_MWST END", "") _
                      & " FROM T_KAT_ADRESS " _
                      & "LEFT JOIN AUFTRAG_RECH_DATA On AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID  And AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF = " & IdAuftragKopf _
                      & " INNER JOIN #UPD_AUFTRAG On 1=1 " _
                      & "INNER JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_HAB = #UPD_AUFTRAG.ID And HAB_RECH_DATA.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID " _
                      & "LEFT JOIN (Select #UPD_AUFTRAG.ID,RECH_KOPF.ID_T_KAT_ADRESS" _
                      & "		FROM #UPD_AUFTRAG" _
                      & "		LEFT JOIN RECH_HOLZ_HAB On RECH_HOLZ_HAB.ID_HAB = #UPD_AUFTRAG.ID" _
                      & "		LEFT JOIN RECH_KOPF On RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF And RECH_KOPF.DATUM_STORNO Is NULL" _
                      & "		) R On R.ID = HAB_RECH_DATA.ID_HAB And R.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS " _
                      & "WHERE R.ID Is NULL" _
                      & If(bcopyNullValues, "", " And (AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF Is Not NULL  Or AUFTRAG_RECH_DATA.ID_ADR Is Not NULL  Or AUFTRAG_RECH_DATA.ID_T_ME Is Not NULL Or AUFTRAG_RECH_DATA.PREIS_EINH Is Not NULL)"))

        ' The filter runs against #UPD_AUFTRAG, which still exists at this point; the second
        ' argument differs from the delivery-detail call.
        Fill_HabZertifikate(" HAB.ID IN ( SELECT ID FROM  #UPD_AUFTRAG )", "HAB")

        C_Data.ExecuteSQL("DROP TABLE #UPD_AUFTRAG")

    End Sub

    ''' <summary>
    ''' Loads the HAB rows of one head and HAB type through the stored procedure, then lets the two
    ''' Add_ routines extend the same DataTable before returning it.
    ''' </summary>
    Public Shared Function GetHDSDatasource(IdHabKopf As Integer, ID_T_HABART As Integer) As DataTable
        Dim dt As DataTable
        Dim strSQL As String = "wfp_HAB_SEL"
        Dim sqlParams As SqlParameter() = {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                  C_Data.ParBindInt32("pID_T_HABART", ID_T_HABART)}

        dt = C_Data.Table(strSQL, sqlParams)

        ' Both calls receive the table returned by wfp_HAB_SEL, so they run only after the
        ' procedure's rows are loaded.
        Add_HabVermarktung(IdHabKopf, dt)
        Add_HabRechnung(IdHabKopf, dt)

        Return dt
    End Function

    ''' <summary>
    ''' Loads the Polter rows, adds sums, then merges every column returned by
    ''' cust_wfp_HAB_POLTER_SEL into the same table, matched by ID = ID_POLTER.
    ''' </summary>
    Public Shared Function GetPolterDatasource(IdHabKopf As Integer) As DataTable
        Dim dt As DataTable
        Dim strSQL As String = "wfp_HAB_POLTER_SEL"
        Dim sqlParams As SqlParameter() = {C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf)}

        dt = C_Data.Table(strSQL, sqlParams)
        ' Runs before the custom columns are added, so it sees only the procedure's own columns.
        AddHabArtSum(IdHabKopf, "POLTER", dt)
        'Hier die einfügung der erweiterten Polter datentable mit der Deafaultdatntable
        strSQL = "cust_wfp_HAB_POLTER_SEL"
        ' Besides the head ID, the custom procedure gets the current user and ACL from
        ' C_SharedData.
        sqlParams = {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
        C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
        C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
        Dim tblPolterCust As DataTable = C_Data.Table(strSQL, sqlParams)

        ' Without an ID_POLTER column the custom result cannot be matched to rows and is ignored
        ' entirely.
        If tblPolterCust.Columns.Contains("ID_POLTER") Then

            For intColCount As Integer = 0 To tblPolterCust.Columns.Count - 1

                Dim strColName As String = tblPolterCust.Columns(intColCount).ColumnName
                If strColName <> "ID_POLTER" Then

                    Const Muster As String = "[^a-zA-Z0-9]"
                    ' Non-alphanumeric characters are removed and a prefix added, e.g. "Menge
                    ' (fm)" becomes "CUST_COL_Mengefm"; the original caption is kept for display.
                    Dim NewColName As String = "CUST_COL_" & Regex.Replace(tblPolterCust.Columns(intColCount).ColumnName, Muster, "")

                    Dim clmnNeu As New DataColumn(NewColName, tblPolterCust.Columns(intColCount).DataType)
                    clmnNeu.Caption = tblPolterCust.Columns(intColCount).Caption
                    dt.Columns.Add(clmnNeu)

                    ' For each custom column, every Polter row scans the whole custom result for
                    ' its ID_POLTER, so the work grows with columns × rows × custom rows.
                    For lngRowCount As Integer = 0 To dt.Rows.Count - 1
                        Dim tblRow As DataRow
                        Dim tmpID As Integer = CInt(dt.Rows(lngRowCount).Item("ID"))
                        tblRow = tblPolterCust.AsEnumerable().Where(Function(drow) CInt(drow.Item("ID_POLTER")) = tmpID).ToList().FirstOrDefault()

                        dt.Rows(lngRowCount).Item(NewColName) = tblRow.Item(tblPolterCust.Columns(intColCount))
                    Next
                End If
            Next

        End If

        Return dt
    End Function

    ''' <summary>
    ''' Returns SQL text, not data: entries of the reltable types configured for module HAB at
    ''' position intPos, excluding UNZULASSIG ones. NULL STANDART is read as 0 in _STANDART.
    ''' </summary>
    Public Shared Function GetReltableDatasource(ID_ACL As String, intPos As Integer) As String
        Return "Select T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG" _
                & " , T_RELTABLE.BESCHREIBUNG" _
                & " , ISNULL(T_RELTABLE.STANDART,0) _STANDART" _
                & " FROM T_RELTABLE" _
                & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 And T_RELTABLE.ID_T_RELTABLE_TYP In (Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB' AND POS = " & intPos & ")" _
                & C_Selection.ACL("T_RELTABLE", CInt("0" & ID_ACL)) _
                & " ORDER BY T_RELTABLE.LDNR"
    End Function

    ''' <summary>
    ''' Lists entries bound to the given ID_ADR_WB plus those with no ID_ADR_WB. "0" &amp; ID_ADR_WB
    ''' makes "" compare with 0 and "15" with 015, i.e. 15.
    ''' </summary>
    Public Shared Function GetQuasatorDatasource(ID_ADR_WB As String, ID_ACL As String) As String

        Return " SELECT T_QUASATOR.ID, T_QUASATOR.WO_KURZ AS KURZ, " _
                                     & " T_QUASATOR.WO_LANG  LANG " _
                                     & " FROM T_QUASATOR  " _
                                     & "WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0" _
                                     & " And ( T_QUASATOR.ID_ADR_WB = 0" & ID_ADR_WB _
                                     & " OR T_QUASATOR.ID_ADR_WB IS NULL  ) " _
                                     & If(ID_ACL <> "" And ID_ACL <> "0", " AND " & Mid(C_Selection.ACL("T_QUASATOR", CInt(ID_ACL)), 6), "") _
                                     & " ORDER BY T_QUASATOR.LDNR "
    End Function

    ''' <summary>
    ''' Passing "" skips the ACL condition entirely.
    ''' </summary>
    Public Shared Function GetQuasatorDatasource(ID_ADR_WB As String) As String
        Return GetQuasatorDatasource(ID_ADR_WB, "")
    End Function

    ''' <summary>
    ''' Returns SQL text listing non-UNZULASSIG T_GEMARKUNG rows that are linked to the given
    ''' ID_ADR_WB or have no ADR_GEMARKUNGEN link at all. A row linked only to other owners is
    ''' excluded, and one linked several times to this owner appears once per link; "" for ID_ADR_WB
    ''' compares with 0.
    ''' </summary>
    Public Shared Function GetGemerkungDatasource(ID_ADR_WB As String) As String

        Return " SELECT T_GEMARKUNG.ID,T_GEMARKUNG.GEM_KURZ AS GEMARKUNG_KURZ, " _
                                         & " T_GEMARKUNG.GEM_LANG AS GEMARKUNG_LANG" _
                                         & " FROM T_GEMARKUNG  " _
                                         & "LEFT JOIN ADR_GEMARKUNGEN REL_AG ON REL_AG.ID_T_GEMARKUNG = T_GEMARKUNG.ID " _
                                         & " WHERE ISNULL(T_GEMARKUNG.UNZULASSIG,0) = 0 " _
                                         & " AND ( REL_AG.ID_ADR_WB =0" & ID_ADR_WB _
                                         & "  OR  REL_AG.ID IS  NULL)  ORDER BY T_GEMARKUNG.LDNR "

    End Function

End Class
