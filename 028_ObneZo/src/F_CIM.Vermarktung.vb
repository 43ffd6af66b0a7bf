' Loads and binds the marketing grid of the CIM form and supplies SQL data sources for the form's
' lookup controls. RefreshGrid_Vermarktung reads the invoice data of the current CIM head
' (IdCIM_Kopf) and of the HAB records linked to it. It folds them into one row per invoicing
' address category and then sets up the grid columns. Most of the lookup handlers filter by the
' organisation chosen in uchAclOrg, so that control should hold its value before their data
' sources are requested. FillParameters copies the transport means, issue date and contract from
' the header controls into the three CIM user controls.
Imports LanviVo.C_Comm
Imports JalviVia
Imports DorlaVex
Imports LanreTo
Imports CalneRio.C_Uni
Imports MidetorNGgen
Imports WfpNGgen
Imports ObneZo.C_LogistikJALVEVIA_Comm
Imports ObneZo.c_hab
Partial Public Class F_CIM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Declarations"

#End Region

#Region "Methods: vermarktung"


    ''' <summary>
    ''' Builds one row per address category that is allowed and marked IST_RECHNUNG, ordered by
    ''' LDNR. Each row shows the values already saved on the CIM invoice data next to the values
    ''' collected from the linked HAB records, and the result is bound to gcVermData.
    ''' </summary>
    Public Sub RefreshGrid_Vermarktung()
        ' The setting is inverted. When AUSGANGSRECHNUNG_DEAKTIVE is off, every row gets
        ' IS_VISIBLE 1. When it is on, categories flagged IST_AUSGANGSRECHNUNG get 0.
        Dim K_HAB_NOT_NULL = Not C_AppSettings.GetAppSettings(Of Boolean)("AUSGANGSRECHNUNG_DEAKTIVE")

        Dim SqlKundenMengenData, SqlKundenMengenDataConditions As String
        ' The "0" prefix keeps the SQL valid when IdCIM_Kopf is empty, because the filter then
        ' reads =0. A real id is unaffected: for example, 15 becomes =015, which compares as 15.
        SqlKundenMengenDataConditions = " CIM_RECH_DATA.ID_CIM_KOPF =0" & IdCIM_Kopf
        ' For each category of the current CIM head, address, price and contract are returned only
        ' when T.CNT is 0 and all rows agree; otherwise the column is NULL and the cell stays
        ' empty. For example, prices 12.5 and 12.5 give 12.5, while 12.5 and 13 give NULL. Because
        ' ISNULL maps NULL to 0, a mix of NULL and 0 counts as uniform. The unit needs only
        ' agreement, not T.CNT.
        SqlKundenMengenData = String.Format("SELECT CIM_RECH_DATA.ID_T_KAT_ADRESS,(CASE WHEN T.CNT = 0 AND MIN(ISNULL(CIM_RECH_DATA.ID_ADR,0)) = MAX(ISNULL(CIM_RECH_DATA.ID_ADR,0)) THEN MIN(CIM_RECH_DATA.ID_ADR) ELSE NULL END) AS ID_ADR,(CASE WHEN T.CNT = 0 AND MIN(ISNULL(CIM_RECH_DATA.PREIS_EINH,0)) = MAX(ISNULL(CIM_RECH_DATA.PREIS_EINH,0)) THEN MIN(CIM_RECH_DATA.PREIS_EINH) ELSE NULL END) AS PREIS_EINH,(CASE WHEN  MIN(ISNULL(CIM_RECH_DATA.ID_T_ME,0)) = MAX(ISNULL(CIM_RECH_DATA.ID_T_ME,0)) THEN MIN(CIM_RECH_DATA.ID_T_ME) ELSE NULL END) AS T_ME_ID,(CASE WHEN T.CNT = 0 AND MIN(ISNULL(CIM_RECH_DATA.ID_VERTRAG_KOPF,0)) = MAX(ISNULL(CIM_RECH_DATA.ID_VERTRAG_KOPF,0)) THEN MIN(CIM_RECH_DATA.ID_VERTRAG_KOPF) ELSE NULL END) AS ID_VERTRAG_KOPF FROM CIM_RECH_DATA INNER JOIN (SELECT COUNT(*) AS CNT FROM CIM_KOPF LEFT JOIN  CIM_RECH_DATA ON CIM_RECH_DATA.ID_CIM_KOPF = CIM_KOPF.ID WHERE CIM_RECH_DATA.ID IS NULL AND {0} ) T ON 1=1 WHERE CIM_RECH_DATA.ID_CIM_KOPF =0" & IdCIM_Kopf & " GROUP BY CIM_RECH_DATA.ID_T_KAT_ADRESS,T.CNT", SqlKundenMengenDataConditions)
        ' This is reassigned only after the first String.Format has used the CIM filter. From here
        ' on, {0} stands for the HAB filter of the outer query.
        SqlKundenMengenDataConditions = " HAB.ID_CIM_KOPF =0" & IdCIM_Kopf
        ' Placeholder text for missing values in the HAB lists below. Single quotes are doubled
        ' because the text is embedded inside SQL string literals.
        Dim SqlNoValue As String = Replace(CStr(ColString("997")), "'", "''")
        ' HAB_DATA repeats the CIM aggregation over the HAB_RECH_DATA of all HAB records of this
        ' CIM head. Here a single value is kept only when the category has exactly one data row
        ' (T.CNT = 1). The STUFF ... FOR XML PATH subqueries build semicolon-separated lists of
        ' the distinct address numbers, prices, units and contract numbers across those HABs. A
        ' HAB without a data row for the category contributes SqlNoValue, and STUFF removes the
        ' leading semicolon. ID_VERTRAG_KOPF_KV is a NULL column cast to int so that the DataTable
        ' column gets that type.
        Dim SqlMakeKundenList =
            String.Format("SELECT T_KAT_ADRESS.LANG  ,ADR.ID AS ADR_ID ,ADR.NUMMER AS ADR_NUMMER ,ADR.KURZBEZEICHNUNG AS KURZBEZEICHNUNG ,CIM_DATA.PREIS_EINH ,T_ME.ID AS T_ME_ID ,VERTRAG_KOPF.ID AS VERTRAG_KOPF_ID ,VERTRAG_KOPF.NUMMER AS VERTRAG_KOPF_NUMMER ,T_KAT_ADRESS.TYP AS TYP  ,T_KAT_ADRESS.ID AS T_KAT_ADRESS_ID ,T_KAT_ADRESS.IST_WALDBESITZER  ,UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_KUNDE,'Einzel')) AS UPD_RECH_KUNDE ,UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_PREIS,'Einzel')) AS UPD_RECH_PREIS ,HAB_DATA.ID_ADR_ ,HAB_DATA.PREIS_EINH_ ,HAB_DATA.T_ME_ID_ ,HAB_DATA.ID_VERTRAG_KOPF_ ,HAB_ADR.ID AS HAB_ADR_ID ,HAB_ADR.NUMMER AS HAB_ADR_NUMMER ,HAB_ADR.KURZBEZEICHNUNG AS HAB_ADR_KURZBEZEICHNUNG ,HAB_DATA.PREIS_EINH AUFTRAG_PREIS_EINH ,HAB_ME.ID AS AUFTRAG_T_ME_ID ,HAB_VERTRAG.ID AS HAB_VERTRAG_KOPF_ID ,HAB_VERTRAG.NUMMER AS HAB_VERTRAG_KOPF_NUMMER ,HAB_DATA.ID_ADR_ AUFTRAG_ID_ADR_ ,HAB_DATA.PREIS_EINH_ AUFTRAG_PREIS_EINH_ ,HAB_DATA.T_ME_ID_ AUFTRAG_T_ME_ID_ ,HAB_DATA.ID_VERTRAG_KOPF_ AUFTRAG_ID_VERTRAG_KOPF_" & If(K_HAB_NOT_NULL, ", 1 ", ", CASE WHEN ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0)  = 1 THEN 0 ELSE 1 END ") & " IS_VISIBLE ,T_KAT_ADRESS.IST_WALDBESITZER,CAST(NULL AS int) ID_VERTRAG_KOPF_KV" _
            & " FROM T_KAT_ADRESS" _
            & " LEFT JOIN ( " & SqlKundenMengenData & " ) CIM_DATA ON CIM_DATA.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" _
            & " LEFT JOIN ADR  ON ADR.ID = CIM_DATA.ID_ADR" _
            & " LEFT JOIN T_ME  ON T_ME.ID = CIM_DATA.T_ME_ID" _
            & " LEFT JOIN VERTRAG_KOPF  ON VERTRAG_KOPF.ID = CIM_DATA.ID_VERTRAG_KOPF" _
            & " LEFT JOIN (SELECT T.CNT, HAB_RECH_DATA.ID_T_KAT_ADRESS," _
            & "(CASE WHEN T.CNT = 1 AND MIN(ISNULL(HAB_RECH_DATA.ID_ADR,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_ADR,0)) THEN MIN(HAB_RECH_DATA.ID_ADR) ELSE NULL END) AS ID_ADR," _
            & "(CASE WHEN T.CNT = 1 AND MIN(ISNULL(HAB_RECH_DATA.PREIS_EINH,0)) = MAX(ISNULL(HAB_RECH_DATA.PREIS_EINH,0)) THEN MIN(HAB_RECH_DATA.PREIS_EINH) ELSE NULL END) AS PREIS_EINH," _
            & "(CASE WHEN T.CNT = 1 AND MIN(ISNULL(HAB_RECH_DATA.ID_T_ME,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_T_ME,0)) THEN MIN(HAB_RECH_DATA.ID_T_ME) ELSE NULL END) AS T_ME_ID," _
            & "(CASE WHEN T.CNT = 1 AND MIN(ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0)) THEN MIN(HAB_RECH_DATA.ID_VERTRAG_KOPF) ELSE NULL END) AS ID_VERTRAG_KOPF," _
            & "STUFF((SELECT ';', ISNULL(ADR.NUMMER,'" & SqlNoValue & "')" _
            & " FROM HAB H" _
            & " LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS" _
            & " LEFT JOIN ADR ON ADR.ID = HRD.ID_ADR" _
            & " WHERE H.ID IN (SELECT ID FROM HAB WHERE {0})" _
            & " GROUP BY ADR.NUMMER" _
            & " FOR XML PATH('')),1,1,'') AS ID_ADR_" _
            & " ,STUFF((SELECT ';', ISNULL(convert(nvarchar,HRD.PREIS_EINH),'" & SqlNoValue & "')" _
            & " FROM HAB H" _
            & " LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS" _
            & " WHERE H.ID IN (SELECT ID FROM HAB WHERE {0})" _
            & " GROUP BY HRD.PREIS_EINH" _
            & " ORDER BY HRD.PREIS_EINH" _
            & " FOR XML PATH('')),1,1,'') AS PREIS_EINH_" _
            & " ,STUFF((SELECT ';', ISNULL(T_ME.KURZ,'" & SqlNoValue & "')" _
            & " FROM HAB H" _
            & " LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS" _
            & " LEFT JOIN T_ME ON T_ME.ID = HRD.ID_T_ME" _
            & " WHERE H.ID IN (SELECT ID FROM HAB WHERE {0})" _
            & " GROUP BY T_ME.KURZ,T_ME.LDNR" _
            & " ORDER BY T_ME.LDNR" _
            & " FOR XML PATH('')),1,1,'') AS T_ME_ID_" _
            & " ,STUFF((SELECT ';', ISNULL(VERTRAG_KOPF.NUMMER,'" & SqlNoValue & "')" _
            & " FROM HAB H" _
            & " LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS" _
            & " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = HRD.ID_VERTRAG_KOPF" _
            & " WHERE H.ID IN (SELECT ID FROM HAB WHERE {0})" _
            & " GROUP BY VERTRAG_KOPF.NUMMER" _
            & " ORDER BY VERTRAG_KOPF.NUMMER" _
            & " FOR XML PATH('')),1,1,'') AS ID_VERTRAG_KOPF_" _
            & " FROM HAB " _
            & " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID" _
            & " INNER JOIN (SELECT COUNT(*) AS CNT,HAB_RECH_DATA.ID_T_KAT_ADRESS FROM HAB_RECH_DATA left join  HAB ON  HAB_RECH_DATA.ID_HAB = HAB.ID WHERE {0} GROUP by HAB_RECH_DATA.ID_T_KAT_ADRESS ) T ON T.ID_T_KAT_ADRESS= HAB_RECH_DATA.ID_T_KAT_ADRESS " _
            & " WHERE {0}" _
            & " GROUP BY HAB_RECH_DATA.ID_T_KAT_ADRESS,T.CNT) HAB_DATA ON HAB_DATA.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" _
            & " LEFT JOIN ADR HAB_ADR ON HAB_ADR.ID = HAB_DATA.ID_ADR" _
            & " LEFT JOIN T_ME HAB_ME ON HAB_ME.ID = HAB_DATA.T_ME_ID" _
            & " LEFT JOIN VERTRAG_KOPF HAB_VERTRAG ON HAB_VERTRAG.ID = HAB_DATA.ID_VERTRAG_KOPF" _
            & " WHERE T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1" _
            & " ORDER BY T_KAT_ADRESS.LDNR", SqlKundenMengenDataConditions)
        Dim dt = C_Data.Table(SqlMakeKundenList)

        ' With INCOTERM_MATRIX on, Incoterm_Visible receives the whole table for each row that has
        ' IST_WALDBESITZER set and a resolved contract. DBNull.ToString yields an empty string, so
        ' rows without a contract are skipped.
        If C_AppSettings.GetAppSettings(Of Boolean)("INCOTERM_MATRIX") Then
            For r = 0 To dt.Rows.Count - 1
                If CBool(dt.Rows(r).Item("IST_WALDBESITZER")) AndAlso dt.Rows(r).Item("VERTRAG_KOPF_ID").ToString <> "" Then
                    Incoterm_Visible(dt.Rows(r).Item("VERTRAG_KOPF_ID"), dt)
                End If
            Next
        End If
        ' Columns are configured after binding. Any field not named below is hidden by Case Else,
        ' including all HAB-side columns, IS_VISIBLE and the id columns.
        gcVermData.DataSource = dt
        With gvVermData
            For f = 0 To .Columns.Count - 1
                Select Case .Columns(f).FieldName
                    Case "LANG"
                        .Columns(f).Caption = ColStringGrid("727")
                        .Columns(f).OptionsColumn.AllowEdit = False
                        .Columns(f).OptionsColumn.AllowFocus = False
                        C_GridDX.ColumnReadOnly(.Columns(f))
                    Case "ADR_NUMMER"
                        .Columns(f).Caption = ColStringGrid("728")
                        .Columns(f).OptionsColumn.AllowEdit = True
                        .Columns(f).ColumnEdit = riceKunde
                    Case "KURZBEZEICHNUNG"
                        .Columns(f).Caption = " "
                        .Columns(f).OptionsColumn.AllowEdit = False
                        .Columns(f).OptionsColumn.AllowFocus = False
                        C_GridDX.ColumnReadOnly(.Columns(f))
                    Case "PREIS_EINH"
                        .Columns(f).Caption = ColStringGrid("724")
                        .Columns(f).OptionsColumn.AllowEdit = True
                        .Columns(f).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.00")
                    Case "T_ME_ID"
                        .Columns(f).Caption = ColStringGrid("723")
                        .Columns(f).OptionsColumn.AllowEdit = True
                        ' The lookup source starts with an all-NULL row at LDNR 0 so the unit can
                        ' be cleared. It is followed by the allowed units with HOLZ = 1, ordered
                        ' by LDNR.
                        Dim r1 = C_GridDX.FormatLookUpEdit(C_Data.Table(" SELECT ID,KURZ,LANG FROM ( SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , 0 AS LDNR UNION ALL SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG , T_ME.LDNR FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0)=0  AND T_ME.HOLZ = 1 ) TEMP ORDER BY TEMP.LDNR"))
                        r1.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
                        .Columns(f).ColumnEdit = r1
                    Case "VERTRAG_KOPF_NUMMER"
                        .Columns(f).Caption = ColStringGrid("729")
                        .Columns(f).OptionsColumn.AllowEdit = True
                        .Columns(f).ColumnEdit = riceVertrag
                    Case Else
                        .Columns(f).Visible = False
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Passes the same three header values to ucCIM_Inland, ucCIM_Ausland and ucCIM_Binnen, so all
    ''' three controls work from identical transport means, issue date and contract.
    ''' </summary>
    Private Sub FillParameters()
        ucCIM_Inland.SetVariable("ID_T_TRANSPORTMITTEL", uchTransportmittel.ValueID)
        ucCIM_Ausland.SetVariable("ID_T_TRANSPORTMITTEL", uchTransportmittel.ValueID)
        ucCIM_Binnen.SetVariable("ID_T_TRANSPORTMITTEL", uchTransportmittel.ValueID)
        ucCIM_Inland.SetVariable("DATUM_AUSSTELLUNG", ucdAusstellungsdatum.Value)
        ucCIM_Ausland.SetVariable("DATUM_AUSSTELLUNG", ucdAusstellungsdatum.Value)
        ucCIM_Binnen.SetVariable("DATUM_AUSSTELLUNG", ucdAusstellungsdatum.Value)
        ucCIM_Inland.SetVariable("ID_VERTRAG_KOPF", uchVertragKV.ValueID)
        ucCIM_Ausland.SetVariable("ID_VERTRAG_KOPF", uchVertragKV.ValueID)
        ucCIM_Binnen.SetVariable("ID_VERTRAG_KOPF", uchVertragKV.ValueID)
    End Sub

    ''' <summary>
    ''' Fills the organisation picker from the user's ACL list. The transport means picker gets the
    ''' allowed means whose group is not flagged IST_LKW, ordered by LDNR.
    ''' </summary>
    Private Sub ValueData()
        uchSQL(uchAclOrg, SQL_ACL_USER_ALL(False))
        ' The LANG column is aliased with the control's own caption. Any ] in that caption is
        ' doubled so the bracketed identifier stays valid.
        uchSQL(uchTransportmittel, "SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ, T_TRANSPORTMITTEL_GR.LANG,  " & " T_TRANSPORTMITTEL.LANG [" & Replace(uchTransportmittel.ValueCaption, "]", "]]") & "] FROM T_TRANSPORTMITTEL LEFT JOIN T_TRANSPORTMITTEL_GR ON T_TRANSPORTMITTEL_GR.ID = T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 AND T_TRANSPORTMITTEL_GR.IST_LKW=0 ORDER BY T_TRANSPORTMITTEL.LDNR")
    End Sub

    ''' <summary>
    ''' The contract choices depend on the chosen organisation. With no organisation chosen, the "0"
    ''' prefix passes 0.
    ''' </summary>
    Private Sub uchVertragKV_ValueDataSource() Handles uchVertragKV.ValueDataSource
        Dim sqlVertragKV As String = SQL_DataSource_VertragKV("0" & uchAclOrg.ValueID)
        uchSQL(uchVertragKV, sqlVertragKV)
    End Sub

    ''' <summary>
    ''' Calls Auswahl_VertragKV with the same organisation scope as the data source above, so both
    ''' ways of choosing a contract offer the same range.
    ''' </summary>
    Private Sub uchVertragKV_ValuePressCtrl() Handles uchVertragKV.ValuePressCtrl
        Auswahl_VertragKV(uchVertragKV, "0" & uchAclOrg.ValueID)
    End Sub

    ''' <summary>
    ''' Lists released, non-cancelled, non-template BEREITSMELDUNG records of the chosen
    ''' organisation that still have quantity left. Rest is MENGE_FREIG_ABFRACHT, or MENGE_GESAMT
    ''' when that is NULL, minus the sum of non-cancelled TRANSPORTAUFTRAG quantities. For example,
    ''' MENGE_GESAMT 100 with orders of 30 and 50 gives Rest 20; a further order of 20 drops the
    ''' record from the list.
    ''' </summary>
    Private Sub uchBereitsmeldungNr_ValueDataSource() Handles uchBereitsmeldungNr.ValueDataSource
        Dim SqlDs As String
        ' Rest is computed twice, once in the select list and once in the WHERE clause, because
        ' the WHERE cannot refer to the alias. Both expressions must be changed together.
        SqlDs = "SELECT BEREITSMELDUNG.ID, BEREITSMELDUNG.NUMMER , ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) - ISNULL(TRANSPORTAUFTRAG_MENGE.MENGE,0)  AS 'Rest' , BEREITSMELDUNG.DATUM_VON AS 'Datum von', BEREITSMELDUNG.DATUM_BIS AS 'Datum bis', T_TRANSPORTMITTEL.KURZ AS 'Transportmittel'" _
              & " FROM BEREITSMELDUNG" _
              & " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = BEREITSMELDUNG.ID_T_TRANSPORTMITTEL" _
              & " LEFT JOIN ( Select SUM(MENGE) As MENGE ,ID_BEREITSMELDUNG FROM TRANSPORTAUFTRAG  WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL" _
              & "  GROUP BY ID_BEREITSMELDUNG) TRANSPORTAUFTRAG_MENGE On TRANSPORTAUFTRAG_MENGE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID" _
              & " WHERE  BEREITSMELDUNG.IST_VORLAGE = 0" _
              & " AND  ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) - ISNULL(TRANSPORTAUFTRAG_MENGE.MENGE,0) >0" _
              & " AND BEREITSMELDUNG.DATUM_STORNO IS NULL AND BEREITSMELDUNG.DATUM_FREIGABE IS NOT NULL" _
              & C_Selection.ACL_ORG("BEREITSMELDUNG", "0" & uchAclOrg.ValueID)
        uchSQL(uchBereitsmeldungNr, SqlDs)

    End Sub

    ''' <summary>
    ''' Offers ANNAHMESCHEIN numbers that are not templates, not cancelled and within the chosen
    ''' organisation's ACL.
    ''' </summary>
    Private Sub uchAnnahmescheinNr_ValueDataSource() Handles uchAnnahmescheinNr.ValueDataSource
        Dim SqlDs As String = "SELECT ANNAHMESCHEIN.ID, ANNAHMESCHEIN.NUMMER " _
            & " FROM ANNAHMESCHEIN" _
            & " WHERE  ANNAHMESCHEIN.IST_VORLAGE = 0" _
            & "   AND ANNAHMESCHEIN.DATUM_STORNO IS NULL " _
            & C_Selection.ACL_ORG("ANNAHMESCHEIN", "0" & uchAclOrg.ValueID)
        uchSQL(uchAnnahmescheinNr, SqlDs)
    End Sub


    ''' <summary>
    ''' The four relation pickers share one query and differ only in POS 1 to 4. POS selects,
    ''' through EINST_REL_POS, which relation types the CIM module shows in that slot, and _STANDART
    ''' turns a NULL default flag into 0. The ACL clause is appended before ORDER BY so that it
    ''' extends the WHERE.
    ''' </summary>
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
                 & " FROM T_RELTABLE" _
                 & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" _
                 & " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'CIM' AND POS = 1) " _
            & C_Selection.ACL("T_RELTABLE", "0" & uchAclOrg.ValueID) _
            & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Same query as uchRelTable1, restricted to POS 2.
    ''' </summary>
    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
                 & " FROM T_RELTABLE" _
                 & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" _
                 & " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'CIM' AND POS = 2) " _
            & C_Selection.ACL("T_RELTABLE", "0" & uchAclOrg.ValueID) _
            & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query with POS 3. The handler is named differently from the others but is bound to
    ''' uchRelTable3 through Handles.
    ''' </summary>
    Private Sub uchRelTableForder3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
                 & " FROM T_RELTABLE" _
                 & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" _
                 & " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'CIM' AND POS = 3) " _
            & C_Selection.ACL("T_RELTABLE", "0" & uchAclOrg.ValueID) _
            & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Same query with POS 4, bound to uchRelTable4.
    ''' </summary>
    Private Sub uchRelTableForder4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
                 & " FROM T_RELTABLE" _
                 & " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" _
                 & " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'CIM' AND POS = 4) " _
            & C_Selection.ACL("T_RELTABLE", "0" & uchAclOrg.ValueID) _
            & " ORDER BY T_RELTABLE.LDNR")
    End Sub
#End Region

#Region "Properties"

#End Region


End Class
