' Loads a grid that shows, for each invoice address category, the address, unit price, unit and
' contract stored for one delivery-note detail, next to the values stored on the order picked in
' uchDetailAuftrag. RefreshVermarktung builds one nested SQL statement and runs it through
' C_Data.Table. When the INCOTERM_MATRIX setting is on, it passes contract rows of forest-owner
' categories to c_hab. It then binds the table to gcVermData and sets captions, editors and
' visibility on gvVermData. The query reads uchDetailAuftrag and bolShowAusgangRechData, so both
' must hold their intended values before the call.
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports LanreTo

Partial Public Class ucBRIRIVO_ControlsLSCHDetail
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Rebuilds the grid data for the detail whose ID is passed. With the default of 0 the detail
    ''' filter matches no real detail, so the detail-side columns come back empty. Category rows and
    ''' order values still appear. Each call replaces the DataSource and sets up the columns again.
    ''' </summary>
    Public Sub RefreshVermarktung(Optional ByVal Id_Detail As Integer = 0)


        ' StrSQLDetailCondi becomes the {0} filter inside cmdTxt. It picks the detail rows that
        ' feed the aggregates and the semicolon lists.
        Dim StrSQLDetailCondi As String = ""
        ' "0" is put before the ID before CInt, so an empty ValueID still converts, giving 0. The
        ' text then gets another "0" prefix, so ID 42 yields "AUFTRAG_KOPF.ID = 042", which SQL
        ' compares as the number 42. This string fills {0} in the order part of strSQL.
        Dim StrIDAuftrag As String = " AUFTRAG_KOPF.ID = 0" & CInt("0" & uchDetailAuftrag.ValueID)
        Dim IDDetailAuftrag As Integer = CInt("0" & uchDetailAuftrag.ValueID)

        ' For Id_Detail 7 the filter reads " LIEFERSCHEIN_DETAIL.ID = 7".
        StrSQLDetailCondi = " LIEFERSCHEIN_DETAIL.ID = " & Id_Detail.ToString

        ' Builds one row per address category from the detail's invoice rows. T.CNT counts
        ' matching details that have no invoice row at all. ID_ADR, PREIS_EINH and ID_VERTRAG_KOPF
        ' are returned only when T.CNT is 0 and MIN equals MAX, with NULL counted as 0; otherwise
        ' they are NULL. For example, prices 10 and 12 give MIN 10 and MAX 12, so the result is
        ' NULL. The unit skips the T.CNT check and falls back to the detail's own ID_T_ME. Each
        ' STUFF(... FOR XML PATH('')) joins the distinct values with ';' and STUFF drops the
        ' leading separator. A missing value shows as ColString entry 997. The outer WHERE uses
        ' the same leading-zero concatenation on Id_Detail as StrIDAuftrag does.
        Dim cmdTxt As String = String.Format("SELECT LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS," &
                                            "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(LIEFERSCHEIN_RECH_DATA.ID_ADR,0)) = MAX(ISNULL(LIEFERSCHEIN_RECH_DATA.ID_ADR,0)) THEN MIN(LIEFERSCHEIN_RECH_DATA.ID_ADR) ELSE NULL END) AS ID_ADR," &
                                            "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(LIEFERSCHEIN_RECH_DATA.PREIS_EINH,0)) = MAX(ISNULL(LIEFERSCHEIN_RECH_DATA.PREIS_EINH,0)) THEN MIN(LIEFERSCHEIN_RECH_DATA.PREIS_EINH) ELSE NULL END) AS PREIS_EINH," &
                                            "(CASE WHEN  MIN(ISNULL(ISNULL(LIEFERSCHEIN_RECH_DATA.ID_T_ME,LIEFERSCHEIN_DETAIL.ID_T_ME),0)) = MAX(ISNULL(ISNULL(LIEFERSCHEIN_RECH_DATA.ID_T_ME,LIEFERSCHEIN_DETAIL.ID_T_ME),0)) THEN MIN(ISNULL(LIEFERSCHEIN_RECH_DATA.ID_T_ME,LIEFERSCHEIN_DETAIL.ID_T_ME)) ELSE NULL END) AS T_ME_ID," &
                                            "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF,0)) = MAX(ISNULL(LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF,0)) THEN MIN(LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF) ELSE NULL END) AS ID_VERTRAG_KOPF," &
                                                 "STUFF((SELECT ';', ISNULL(ADR.NUMMER,'" & ColString.Item("997") & "')" &
                                                 " FROM LIEFERSCHEIN_DETAIL H" &
                                                 " LEFT JOIN LIEFERSCHEIN_RECH_DATA ARD ON ARD.ID_LIEFERSCHEIN_DETAIL =  H.ID AND ARD.ID_T_KAT_ADRESS =  LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS" &
                                                 " LEFT JOIN ADR ON ADR.ID = ARD.ID_ADR" &
                                                 " WHERE H.ID IN (SELECT ID FROM LIEFERSCHEIN_DETAIL WHERE {0})" &
                                                 " GROUP BY ADR.NUMMER" &
                                                 " FOR XML PATH('')),1,1,'') AS ID_ADR_" &
                                                " ,STUFF((SELECT ';', ISNULL(convert(nvarchar,ARD.PREIS_EINH),'" & ColString.Item("997") & "')" &
                                                " FROM LIEFERSCHEIN_DETAIL H" &
                                                " LEFT JOIN LIEFERSCHEIN_RECH_DATA ARD ON ARD.ID_LIEFERSCHEIN_DETAIL = H.ID AND ARD.ID_T_KAT_ADRESS = LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS" &
                                                " WHERE H.ID IN (SELECT ID FROM LIEFERSCHEIN_DETAIL WHERE {0})" &
                                                " GROUP BY ARD.PREIS_EINH" &
                                                " ORDER BY ARD.PREIS_EINH" &
                                                " FOR XML PATH('')),1,1,'') AS PREIS_EINH_" &
                                               " ,STUFF((SELECT ';', ISNULL(T_ME.KURZ,'" & ColString.Item("997") & "')" &
                                               " FROM LIEFERSCHEIN_DETAIL H" &
                                                " LEFT JOIN LIEFERSCHEIN_RECH_DATA ARD ON ARD.ID_LIEFERSCHEIN_DETAIL = H.ID AND ARD.ID_T_KAT_ADRESS =  LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS" &
                                               " LEFT JOIN T_ME ON T_ME.ID = ISNULL(ARD.ID_T_ME,H.ID_T_ME)" &
                                               " WHERE H.ID IN (SELECT ID FROM LIEFERSCHEIN_DETAIL WHERE {0})" &
                                               " GROUP BY T_ME.KURZ,T_ME.LDNR" &
                                                " ORDER BY T_ME.LDNR" &
                                               " FOR XML PATH('')),1,1,'') AS T_ME_ID_" &
                                               " ,STUFF((SELECT ';', ISNULL(VERTRAG_KOPF.NUMMER,'" & ColString.Item("997") & "')" &
                                                " FROM LIEFERSCHEIN_DETAIL H" &
                                                " LEFT JOIN LIEFERSCHEIN_RECH_DATA ARD ON ARD.ID_LIEFERSCHEIN_DETAIL = H.ID AND ARD.ID_T_KAT_ADRESS =  LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS" &
                                                " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = ARD.ID_VERTRAG_KOPF" &
                                                " WHERE H.ID IN (SELECT ID FROM LIEFERSCHEIN_DETAIL WHERE {0})" &
                                                " GROUP BY VERTRAG_KOPF.NUMMER" &
                                                " ORDER BY VERTRAG_KOPF.NUMMER" &
                                                " FOR XML PATH('')),1,1,'') AS ID_VERTRAG_KOPF_" &
                                                " FROM LIEFERSCHEIN_RECH_DATA" &
                                                " LEFT JOIN LIEFERSCHEIN_DETAIL ON LIEFERSCHEIN_DETAIL.ID = LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL " &
                                                " INNER JOIN (SELECT COUNT(*) AS CNT FROM LIEFERSCHEIN_DETAIL LEFT JOIN " &
                                                " LIEFERSCHEIN_RECH_DATA ON LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID WHERE LIEFERSCHEIN_RECH_DATA.ID IS NULL AND {0} ) T ON 1=1" &
                                                " WHERE LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL =0" & Id_Detail &
                                                " GROUP BY LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS,T.CNT", StrSQLDetailCondi)

        ' The outer query starts from T_KAT_ADRESS, so every allowed invoicing category
        ' (UNZULASSIG = 0, IST_RECHNUNG = 1) gets a row, sorted by LDNR, even if it has no stored
        ' data. The detail values (LIEFER_DATA) and order values (AUFTRAG_DATA) are left-joined
        ' per category and resolved to ADR, T_ME and VERTRAG_KOPF rows. UPD_RECH_KUNDE and
        ' UPD_RECH_PREIS default to 'Einzel' and are upper-cased, so callers compare against
        ' 'EINZEL'. IS_VISIBLE is 1 for all rows when bolShowAusgangRechData is set. Otherwise it
        ' is 0 only for categories marked IST_AUSGANGSRECHNUNG. ID_VERTRAG_KOPF_KV is always NULL
        ' here, but cast to int so the column has an integer type. On the order side, a single
        ' value is kept only when the category has exactly one order invoice row (T.CNT = 1) and
        ' MIN equals MAX. The order-side semicolon lists use the same STUFF pattern as the detail
        ' side, over AUFTRAG_RECH_DATA.
        Dim strSQL As String = String.Format("SELECT T_KAT_ADRESS.LANG" &
                                            "  ,ADR.ID AS ADR_ID" &
                                            " ,ADR.NUMMER AS ADR_NUMMER" &
                                            " ,ADR.KURZBEZEICHNUNG AS KURZBEZEICHNUNG" &
                                            " ,LIEFER_DATA.PREIS_EINH" &
                                            " ,T_ME.ID AS T_ME_ID" &
                                            " ,VERTRAG_KOPF.ID AS VERTRAG_KOPF_ID" &
                                            " ,VERTRAG_KOPF.NUMMER AS VERTRAG_KOPF_NUMMER" &
                                            " ,T_KAT_ADRESS.TYP AS TYP " &
                                            " ,T_KAT_ADRESS.ID AS T_KAT_ADRESS_ID" &
                                            " ,T_KAT_ADRESS.IST_WALDBESITZER " &
                                            " ,UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_KUNDE,'Einzel')) AS UPD_RECH_KUNDE" &
                                            " ,UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_PREIS,'Einzel')) AS UPD_RECH_PREIS" &
                                            " ,AUFTRAG_DATA.ID_ADR_" &
                                            " ,AUFTRAG_DATA.PREIS_EINH_" &
                                            " ,AUFTRAG_DATA.T_ME_ID_" &
                                            " ,AUFTRAG_DATA.ID_VERTRAG_KOPF_" &
                                            " ,AUFTRAG_ADR.ID AS AUFTRAG_ADR_ID" &
                                            " ,AUFTRAG_ADR.NUMMER AS AUFTRAG_ADR_NUMMER" &
                                            " ,AUFTRAG_ADR.KURZBEZEICHNUNG AS AUFTRAG_ADR_KURZBEZEICHNUNG" &
                                            " ,AUFTRAG_DATA.PREIS_EINH AUFTRAG_PREIS_EINH" &
                                            " ,AUFTRAG_ME.ID AS AUFTRAG_T_ME_ID" &
                                            " ,AUFTRAG_VERTRAG.ID AS AUFTRAG_VERTRAG_KOPF_ID" &
                                            " ,AUFTRAG_VERTRAG.NUMMER AS AUFTRAG_VERTRAG_KOPF_NUMMER" &
                                            " ,AUFTRAG_DATA.ID_ADR_ AUFTRAG_ID_ADR_" &
                                            " ,AUFTRAG_DATA.PREIS_EINH_ AUFTRAG_PREIS_EINH_" &
                                            " ,AUFTRAG_DATA.T_ME_ID_ AUFTRAG_T_ME_ID_" &
                                            " ,AUFTRAG_DATA.ID_VERTRAG_KOPF_ AUFTRAG_ID_VERTRAG_KOPF_" & If(bolShowAusgangRechData, ", 1 ", ", CASE WHEN ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0)  = 1 THEN 0 ELSE 1 END ") &
                                            " IS_VISIBLE " &
                                            " ,T_KAT_ADRESS.IST_WALDBESITZER,CAST(NULL AS int) ID_VERTRAG_KOPF_KV" &
                                            " FROM T_KAT_ADRESS" &
                                            " LEFT JOIN ( " & cmdTxt & " ) LIEFER_DATA ON LIEFER_DATA.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                            " LEFT JOIN ADR  ON ADR.ID = LIEFER_DATA.ID_ADR" &
                                            " LEFT JOIN T_ME  ON T_ME.ID = LIEFER_DATA.T_ME_ID" &
                                            " LEFT JOIN VERTRAG_KOPF  ON VERTRAG_KOPF.ID = LIEFER_DATA.ID_VERTRAG_KOPF" &
                                            " LEFT JOIN (SELECT T.CNT, AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS,(CASE WHEN T.CNT = 1 AND MIN(ISNULL(AUFTRAG_RECH_DATA.ID_ADR,0)) = MAX(ISNULL(AUFTRAG_RECH_DATA.ID_ADR,0)) THEN MIN(AUFTRAG_RECH_DATA.ID_ADR) ELSE NULL END) AS ID_ADR,(CASE WHEN T.CNT = 1 AND MIN(ISNULL(AUFTRAG_RECH_DATA.PREIS_EINH,0)) = MAX(ISNULL(AUFTRAG_RECH_DATA.PREIS_EINH,0)) THEN MIN(AUFTRAG_RECH_DATA.PREIS_EINH) ELSE NULL END) AS PREIS_EINH,(CASE WHEN T.CNT = 1 AND MIN(ISNULL(AUFTRAG_RECH_DATA.ID_T_ME,0)) = MAX(ISNULL(AUFTRAG_RECH_DATA.ID_T_ME,0)) THEN MIN(AUFTRAG_RECH_DATA.ID_T_ME) ELSE NULL END) AS T_ME_ID,(CASE WHEN T.CNT = 1 AND MIN(ISNULL(AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF,0)) = MAX(ISNULL(AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF,0)) THEN MIN(AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF) ELSE NULL END) AS ID_VERTRAG_KOPF," &
                                                 "STUFF((SELECT ';', ISNULL(ADR.NUMMER,'" & ColString.Item("997") & "')" &
                                                 " FROM AUFTRAG_KOPF H" &
                                                 " LEFT JOIN AUFTRAG_RECH_DATA HRD ON HRD.ID_AUFTRAG_KOPF = H.ID AND HRD.ID_T_KAT_ADRESS =  AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS" &
                                                 " LEFT JOIN ADR ON ADR.ID = HRD.ID_ADR" &
                                                 " WHERE H.ID IN (SELECT ID FROM AUFTRAG_KOPF WHERE {0})" &
                                                 " GROUP BY ADR.NUMMER" &
                                                 " FOR XML PATH('')),1,1,'') AS ID_ADR_" &
                                                " ,STUFF((SELECT ';', ISNULL(convert(nvarchar,HRD.PREIS_EINH),'" & ColString.Item("997") & "')" &
                                                " FROM AUFTRAG_KOPF H" &
                                                " LEFT JOIN AUFTRAG_RECH_DATA HRD ON HRD.ID_AUFTRAG_KOPF = H.ID AND HRD.ID_T_KAT_ADRESS = AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS" &
                                                " WHERE H.ID IN (SELECT ID FROM AUFTRAG_KOPF WHERE {0})" &
                                                " GROUP BY HRD.PREIS_EINH" &
                                                " ORDER BY HRD.PREIS_EINH" &
                                                " FOR XML PATH('')),1,1,'') AS PREIS_EINH_" &
                                               " ,STUFF((SELECT ';', ISNULL(T_ME.KURZ,'" & ColString.Item("997") & "')" &
                                               " FROM AUFTRAG_KOPF H" &
                                                " LEFT JOIN AUFTRAG_RECH_DATA HRD ON HRD.ID_AUFTRAG_KOPF = H.ID AND HRD.ID_T_KAT_ADRESS =  AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS" &
                                               " LEFT JOIN T_ME ON T_ME.ID = HRD.ID_T_ME" &
                                               " WHERE H.ID IN (SELECT ID FROM AUFTRAG_KOPF WHERE {0})" &
                                               " GROUP BY T_ME.KURZ,T_ME.LDNR" &
                                                " ORDER BY T_ME.LDNR" &
                                               " FOR XML PATH('')),1,1,'') AS T_ME_ID_" &
                                               " ,STUFF((SELECT ';', ISNULL(VERTRAG_KOPF.NUMMER,'" & ColString.Item("997") & "')" &
                                                " FROM AUFTRAG_KOPF H" &
                                                " LEFT JOIN AUFTRAG_RECH_DATA HRD ON HRD.ID_AUFTRAG_KOPF = H.ID AND HRD.ID_T_KAT_ADRESS =  AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS" &
                                                " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = HRD.ID_VERTRAG_KOPF" &
                                                " WHERE H.ID IN (SELECT ID FROM AUFTRAG_KOPF WHERE {0})" &
                                                " GROUP BY VERTRAG_KOPF.NUMMER" &
                                                " ORDER BY VERTRAG_KOPF.NUMMER" &
                                                " FOR XML PATH('')),1,1,'') AS ID_VERTRAG_KOPF_" &
                                                " FROM AUFTRAG_KOPF" &
                                                " INNER JOIN AUFTRAG_RECH_DATA ON AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" &
                                                " INNER JOIN (SELECT COUNT(*) AS CNT,AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS FROM AUFTRAG_RECH_DATA left join " &
                                                " AUFTRAG_KOPF ON  AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID WHERE {0} GROUP by AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS ) T ON T.ID_T_KAT_ADRESS= AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS " &
                                                " WHERE {0}" &
                                                " GROUP BY AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS,T.CNT) AUFTRAG_DATA ON AUFTRAG_DATA.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                            " LEFT JOIN ADR AUFTRAG_ADR ON AUFTRAG_ADR.ID = AUFTRAG_DATA.ID_ADR" &
                                            " LEFT JOIN T_ME AUFTRAG_ME ON AUFTRAG_ME.ID = AUFTRAG_DATA.T_ME_ID" &
                                            " LEFT JOIN VERTRAG_KOPF AUFTRAG_VERTRAG ON AUFTRAG_VERTRAG.ID = AUFTRAG_DATA.ID_VERTRAG_KOPF" &
                                            " WHERE T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1" &
                                            " ORDER BY T_KAT_ADRESS.LDNR", StrIDAuftrag)

        ' Runs the combined statement. dt holds one row per category, with every selected column,
        ' including those hidden later.
        Dim dt = C_Data.Table(strSQL)

        ' Incoterm handling runs only when the INCOTERM_MATRIX app setting is True.
        If C_AppSettings.GetAppSettings(Of Boolean)("INCOTERM_MATRIX") = True Then
            'Section nur für Waldbesitzer Finde aktuellstes AdressIncoterm  im Vertrag
            For i = 0 To dt.Rows.Count - 1
                ' Only forest-owner categories with a single resolved contract qualify.
                ' VERTRAG_KOPF_ID is an empty string when NULL, because LIEFER_DATA gave no unique
                ' contract.
                If CBool(dt.Rows(i).Item("IST_WALDBESITZER")) = True AndAlso dt.Rows(i).Item("VERTRAG_KOPF_ID").ToString <> "" Then
                    ' The whole table is passed with the contract ID, so c_hab works on dt before
                    ' it is bound.
                    c_hab.Incoterm_Visible(CInt(dt.Rows(i).Item("VERTRAG_KOPF_ID")), dt)
                End If
            Next
        End If
        ' Binding comes after the incoterm step, so the grid shows any changes it made.
        gcVermData.DataSource = dt

        ' Set up after binding, because the columns come from the DataTable fields. Only the six
        ' listed fields stay visible. Every other column, such as IDs, order values and
        ' IS_VISIBLE, is hidden by Case Else but stays in the data source for other code.
        With gvVermData
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    ' The category name is read-only and cannot take focus, so users cannot change
                    ' which category a row stands for.
                    Case "LANG"
                        .Columns(i).Caption = ColStringGrid.Item("727")
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowFocus = False
                        C_GridDX.ColumnDisabled(.Columns(i))
                    ' The address number is edited through riceKunde, while the matching ADR_ID
                    ' stays hidden.
                    Case "ADR_NUMMER"
                        .Columns(i).Caption = ColStringGrid.Item("728")
                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = riceKunde
                    ' The short name next to the address number has a blank caption, so it reads
                    ' as part of the customer column. It is locked like the category name.
                    Case "KURZBEZEICHNUNG"
                        .Columns(i).Caption = " "
                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).OptionsColumn.AllowFocus = False
                        C_GridDX.ColumnDisabled(.Columns(i))
                    ' The price column uses a numeric editor with two decimals and thousands
                    ' grouping.
                    Case "PREIS_EINH"
                        .Columns(i).Caption = ColStringGrid.Item("724")
                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.00")
                    ' The unit lookup starts with a NULL row that has LDNR 0, so an empty choice
                    ' sorts first. It lists only allowed units with HOLZ = 1. AllowNullInput lets
                    ' the user clear the unit back to NULL. The lookup table is queried again on
                    ' every refresh.
                    Case "T_ME_ID"
                        .Columns(i).Caption = ColStringGrid.Item("723")
                        .Columns(i).OptionsColumn.AllowEdit = True
                        Dim edi As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(" SELECT ID,KURZ,LANG FROM ( SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , 0 AS LDNR UNION ALL SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG , T_ME.LDNR FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0)=0  AND T_ME.HOLZ = 1 ) TEMP ORDER BY TEMP.LDNR")) : edi.AllowNullInput = DevExpress.Utils.DefaultBoolean.True : .Columns(i).ColumnEdit = edi
                    ' The contract number is edited through riceVertrag, while VERTRAG_KOPF_ID
                    ' stays hidden.
                    Case "VERTRAG_KOPF_NUMMER"
                        .Columns(i).Caption = ColStringGrid.Item("729")
                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = riceVertrag
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

    End Sub


End Class
