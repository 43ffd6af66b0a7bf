' Fills the order form's billing-defaults grid with one row per invoice address category. Each row
' shows what the order's own billing data and its HAB rows say about customer, unit price, measure
' unit and contract, plus the invoice numbers already booked. RefreshAuftragVermarktung builds one
' large SQL statement from IdAuftragKopf and loads it through DorlaVex.C_Data.Table. When the
' INCOTERM_MATRIX setting is on, it lets c_hab.Incoterm_Visible work on the rows; it then binds
' the table to gcDef_Stamm and sets captions, editors and read-only state per column. The grid's
' context menu event is handed to a shared helper.
#Region " Using "

Imports System.Xml
Imports Markdig.Extensions
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.Utils.Taskbar
Imports DevExpress.Utils.Taskbar.Core
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraScheduler
Imports ObraBex
Imports ObraBex.search
Imports ZenroRa
Imports CalneRio.F_Projektauswahl
Imports CalneRio.ueListFMData
Imports JaldeRio.F_Auswahl
Imports ObneZo.ueListFMMass
Imports MidetorNGrep.ueFreimassListe
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports Microsoft.Data.SqlClient
Imports ObneZo.ueListFMData

#End Region

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Def"

#End Region


#Region "Form Allgemein"

    ''' <summary>
    ''' Rebuilds the grid's data source from scratch on each call and then reapplies every column
    ''' setting. It uses IdAuftragKopf, bolShowAusgangRechData, Leer and currentSkin, which are
    ''' declared outside this method.
    ''' </summary>
    Private Sub RefreshAuftragVermarktung()

        ' This filter is inserted at every {0} placeholder of both queries, so every subquery
        ' looks only at the HAB rows of this order. The id is concatenated as text into the SQL.
        Dim strAuftrageWhere = " HAB.ID_AUFTRAG_KOPF = " & IdAuftragKopf

        ' Aggregates the order's AUFTRAG_RECH_DATA per address category; the HAB_DATA subquery
        ' below repeats this pattern over HAB_RECH_DATA per HAB. Customer, price and contract get
        ' one value only when T.CNT is zero and MIN equals MAX after ISNULL(...,0), otherwise
        ' NULL; the unit falls back to HAB.ID_T_ME and skips the T.CNT test. Example for HAB_DATA:
        ' three HABs, two priced 10 and one without any HAB_RECH_DATA, give T.CNT 1, so PREIS_EINH
        ' is NULL and PREIS_EINH_ lists Leer and 10. STUFF(... FOR XML PATH('')) joins the
        ' distinct values with ';' and drops the leading separator.
        Dim strQueryAuftrag = String.Format("SELECT " &
                                            "AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS," &
                                            "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(AUFTRAG_RECH_DATA.ID_ADR,0)) = MAX(ISNULL(AUFTRAG_RECH_DATA.ID_ADR,0)) THEN MIN(AUFTRAG_RECH_DATA.ID_ADR) ELSE NULL END) AS ID_ADR," &
                                            "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(AUFTRAG_RECH_DATA.PREIS_EINH,0)) = MAX(ISNULL(AUFTRAG_RECH_DATA.PREIS_EINH,0)) THEN MIN(AUFTRAG_RECH_DATA.PREIS_EINH) ELSE NULL END) AS PREIS_EINH," &
                                            "(CASE WHEN  MIN(ISNULL(ISNULL(AUFTRAG_RECH_DATA.ID_T_ME,HAB.ID_T_ME),0)) = MAX(ISNULL(ISNULL(AUFTRAG_RECH_DATA.ID_T_ME,HAB.ID_T_ME),0)) THEN MIN(ISNULL(AUFTRAG_RECH_DATA.ID_T_ME,HAB.ID_T_ME)) ELSE NULL END) AS T_ME_ID," &
                                            "(CASE WHEN T.CNT = 0 AND MIN(ISNULL(AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF,0)) = MAX(ISNULL(AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF,0)) THEN MIN(AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF) ELSE NULL END) AS ID_VERTRAG_KOPF," &
                                            "STUFF((SELECT ';', ISNULL(ADR.NUMMER,'" & Leer & "') FROM HAB H LEFT JOIN AUFTRAG_RECH_DATA ARD ON ARD.ID_AUFTRAG_KOPF =  H.ID_AUFTRAG_KOPF AND ARD.ID_T_KAT_ADRESS =  AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN ADR ON ADR.ID = ARD.ID_ADR WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY ADR.NUMMER FOR XML PATH('')),1,1,'') AS ID_ADR_ ," &
                                            "STUFF((SELECT ';', ISNULL(convert(nvarchar,ARD.PREIS_EINH),'" & Leer & "') FROM HAB H LEFT JOIN AUFTRAG_RECH_DATA ARD ON ARD.ID_AUFTRAG_KOPF = H.ID_AUFTRAG_KOPF AND ARD.ID_T_KAT_ADRESS = AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY ARD.PREIS_EINH ORDER BY ARD.PREIS_EINH FOR XML PATH('')),1,1,'') AS PREIS_EINH_ ," &
                                            "STUFF((SELECT ';', ISNULL(T_ME.KURZ,'" & Leer & "') FROM HAB H LEFT JOIN AUFTRAG_RECH_DATA ARD ON ARD.ID_AUFTRAG_KOPF = H.ID_AUFTRAG_KOPF AND ARD.ID_T_KAT_ADRESS =  AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN T_ME ON T_ME.ID = ISNULL(ARD.ID_T_ME,H.ID_T_ME) WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY T_ME.KURZ,T_ME.LDNR ORDER BY T_ME.LDNR FOR XML PATH('')),1,1,'') AS T_ME_ID_ ," &
                                            "STUFF((SELECT ';', ISNULL(VERTRAG_KOPF.NUMMER,'" & Leer & "') FROM HAB H LEFT JOIN AUFTRAG_RECH_DATA ARD ON ARD.ID_AUFTRAG_KOPF = H.ID_AUFTRAG_KOPF AND ARD.ID_T_KAT_ADRESS =  AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = ARD.ID_VERTRAG_KOPF WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY VERTRAG_KOPF.NUMMER ORDER BY VERTRAG_KOPF.NUMMER FOR XML PATH('')),1,1,'') AS ID_VERTRAG_KOPF_ " &
                                            "FROM AUFTRAG_RECH_DATA " &
                                            "LEFT JOIN HAB ON HAB.ID_AUFTRAG_KOPF = " & IdAuftragKopf &
                                            " INNER JOIN (SELECT COUNT(*) AS CNT FROM HAB LEFT JOIN  AUFTRAG_RECH_DATA ON AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF = HAB.ID_AUFTRAG_KOPF WHERE AUFTRAG_RECH_DATA.ID IS NULL AND {0}) T ON 1=1" &
                                            " WHERE AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF =0" & IdAuftragKopf &
                                            " GROUP BY AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS,T.CNT", strAuftrageWhere)

        ' Starts from T_KAT_ADRESS, keeping categories with UNZULASSIG = 0 and IST_RECHNUNG = 1 in
        ' LDNR order, so a category without billing data still gets a row, filled with NULLs. It
        ' left-joins the order aggregate, the HAB aggregate (columns prefixed HAB_) and R, which
        ' is built from non-cancelled invoices of the same category reached through RECH_HOLZ_HAB.
        ' RECH_KOPFNUMMER is set only when all HABs share one non-empty number; a HAB without such
        ' an invoice adds Leer, so the CASE yields NULL. IS_VISIBLE is 1 on every row when
        ' bolShowAusgangRechData is set, otherwise 0 for IST_AUSGANGSRECHNUNG categories.
        Dim dtAuftragRECH_DATA As DataTable = DorlaVex.C_Data.Table(
                String.Format(
            "SELECT " &
            " T_KAT_ADRESS.LANG " &
            " ,ADR.ID AS ADR_ID " &
            ",ADR.NUMMER AS ADR_NUMMER " &
            ",ADR.KURZBEZEICHNUNG AS KURZBEZEICHNUNG " &
            ",AUFTRAG_DATA.PREIS_EINH " &
            ",T_ME.ID AS T_ME_ID " &
            ",VERTRAG_KOPF.ID AS VERTRAG_KOPF_ID " &
            ",VERTRAG_KOPF.NUMMER AS VERTRAG_KOPF_NUMMER " &
            ",T_KAT_ADRESS.TYP AS TYP " &
            " ,T_KAT_ADRESS.ID AS T_KAT_ADRESS_ID " &
            ",T_KAT_ADRESS.IST_WALDBESITZER " &
            " ,UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_KUNDE,'Einzel')) AS UPD_RECH_KUNDE " &
            ",UPPER(ISNULL(T_KAT_ADRESS.UPD_RECH_PREIS,'Einzel')) AS UPD_RECH_PREIS " &
            ",AUFTRAG_DATA.ID_ADR_ " &
            ",AUFTRAG_DATA.PREIS_EINH_ " &
            ",AUFTRAG_DATA.T_ME_ID_ " &
            ",AUFTRAG_DATA.ID_VERTRAG_KOPF_ " &
            ",HAB_ADR.ID AS HAB_ADR_ID " &
            ",HAB_ADR.NUMMER AS HAB_ADR_NUMMER " &
            ",HAB_ADR.KURZBEZEICHNUNG AS HAB_ADR_KURZBEZEICHNUNG " &
            ",HAB_DATA.PREIS_EINH HAB_PREIS_EINH " &
            ",HAB_ME.ID AS HAB_T_ME_ID " &
            ",HAB_VERTRAG.ID AS HAB_VERTRAG_KOPF_ID " &
            ",HAB_VERTRAG.NUMMER AS HAB_VERTRAG_KOPF_NUMMER " &
            ",R.RECH_KOPFNUMMER " &
            ",HAB_DATA.ID_ADR_ HAB_ID_ADR_ " &
            ",HAB_DATA.PREIS_EINH_ HAB_PREIS_EINH_ " &
            ",HAB_DATA.T_ME_ID_ HAB_T_ME_ID_ " &
            ",HAB_DATA.ID_VERTRAG_KOPF_ HAB_ID_VERTRAG_KOPF_ " &
            ",R.RECH_KOPFNUMMER_" &
            If(bolShowAusgangRechData, ", 1 ", ", CASE WHEN ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0)  = 1 THEN 0 ELSE 1 END ") &
            " IS_VISIBLE " &
            ",T_KAT_ADRESS.IST_WALDBESITZER" &
            ",CAST(NULL AS int) ID_VERTRAG_KOPF_KV FROM T_KAT_ADRESS LEFT JOIN ( " & strQueryAuftrag & " ) AUFTRAG_DATA ON AUFTRAG_DATA.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
            " LEFT JOIN ADR  ON ADR.ID = AUFTRAG_DATA.ID_ADR" &
            " LEFT JOIN T_ME  ON T_ME.ID = AUFTRAG_DATA.T_ME_ID" &
            " LEFT JOIN VERTRAG_KOPF  ON VERTRAG_KOPF.ID = AUFTRAG_DATA.ID_VERTRAG_KOPF" &
            " LEFT JOIN " &
            "(SELECT" &
            " HAB_RECH_DATA.ID_T_KAT_ADRESS" &
            ",(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.ID_ADR,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_ADR,0)) THEN MIN(HAB_RECH_DATA.ID_ADR) ELSE NULL END) AS ID_ADR" &
            ",(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.PREIS_EINH,0)) = MAX(ISNULL(HAB_RECH_DATA.PREIS_EINH,0)) THEN MIN(HAB_RECH_DATA.PREIS_EINH) ELSE NULL END) AS PREIS_EINH" &
            ",(CASE WHEN   MIN(ISNULL(ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME),0)) = MAX(ISNULL(ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME),0)) THEN MIN(ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME)) ELSE NULL END) AS T_ME_ID" &
            ",(CASE WHEN T.CNT = 0 AND MIN(ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0)) = MAX(ISNULL(HAB_RECH_DATA.ID_VERTRAG_KOPF,0)) THEN MIN(HAB_RECH_DATA.ID_VERTRAG_KOPF) ELSE NULL END) AS ID_VERTRAG_KOPF" &
            ",STUFF((SELECT ';', ISNULL(ADR.NUMMER,'" & Leer & "') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN ADR ON ADR.ID = HRD.ID_ADR WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY ADR.NUMMER FOR XML PATH('')),1,1,'') AS ID_ADR_ " &
            ",STUFF((SELECT ';', ISNULL(convert(nvarchar,HRD.PREIS_EINH),'" & Leer & "') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY HRD.PREIS_EINH ORDER BY HRD.PREIS_EINH FOR XML PATH('')),1,1,'') AS PREIS_EINH_ " &
            ",STUFF((SELECT ';', ISNULL(T_ME.KURZ,'" & Leer & "') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN T_ME ON T_ME.ID = ISNULL(HRD.ID_T_ME,H.ID_T_ME) WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY T_ME.KURZ,T_ME.LDNR ORDER BY T_ME.LDNR FOR XML PATH('')),1,1,'') AS T_ME_ID_ " &
            ",STUFF((SELECT ';', ISNULL(VERTRAG_KOPF.NUMMER,'" & Leer & "') FROM HAB H LEFT JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB = H.ID AND HRD.ID_T_KAT_ADRESS =  HAB_RECH_DATA.ID_T_KAT_ADRESS LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = HRD.ID_VERTRAG_KOPF WHERE H.ID IN (SELECT ID FROM HAB WHERE {0}) GROUP BY VERTRAG_KOPF.NUMMER ORDER BY VERTRAG_KOPF.NUMMER FOR XML PATH('')),1,1,'') AS ID_VERTRAG_KOPF_ " &
            "FROM HAB INNER JOIN (SELECT COUNT(*) AS CNT FROM HAB LEFT JOIN HAB_RECH_DATA ON  HAB_RECH_DATA.ID_HAB = HAB.ID WHERE HAB_RECH_DATA.ID IS NULL AND {0}) T ON 1=1 INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID WHERE {0} GROUP BY HAB_RECH_DATA.ID_T_KAT_ADRESS,T.CNT) HAB_DATA ON" &
            " HAB_DATA.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
            " LEFT JOIN ADR HAB_ADR ON HAB_ADR.ID = HAB_DATA.ID_ADR" &
            " LEFT JOIN T_ME HAB_ME ON HAB_ME.ID = HAB_DATA.T_ME_ID" &
            " LEFT JOIN VERTRAG_KOPF HAB_VERTRAG ON HAB_VERTRAG.ID = HAB_DATA.ID_VERTRAG_KOPF" &
            " LEFT JOIN" &
            " (SELECT " &
            "A1.ID_T_KAT_ADRESS" &
            ",(CASE WHEN MIN(ISNULL(A1.RECH_KOPFNUMMER,'" & Leer & "')) <> '" & Leer & "' AND MIN(ISNULL(A1.RECH_KOPFNUMMER,'" & Leer & "')) = MAX(ISNULL(A1.RECH_KOPFNUMMER,'" & Leer & "')) THEN MIN(ISNULL(A1.RECH_KOPFNUMMER,'" & Leer & "')) ELSE NULL END) AS RECH_KOPFNUMMER" &
            " ,STUFF((SELECT ';', ISNULL(RECH_KOPF.NUMMER,'" & Leer & "') FROM HAB LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = A1.ID_T_KAT_ADRESS LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.ID_T_KAT_ADRESS = A1.ID_T_KAT_ADRESS WHERE {0} GROUP BY RECH_KOPF.NUMMER ORDER BY RECH_KOPF.NUMMER FOR XML PATH('')),1,1,'') AS RECH_KOPFNUMMER_" &
            " FROM (SELECT HAB_RECH_DATA.ID_T_KAT_ADRESS,ISNULL(RECH_KOPF.NUMMER,'" & Leer & "') AS RECH_KOPFNUMMER FROM HAB LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL AND HAB_RECH_DATA.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS WHERE {0} GROUP BY HAB_RECH_DATA.ID_T_KAT_ADRESS,ISNULL(RECH_KOPF.NUMMER,'" & Leer & "')) A1 GROUP BY A1.ID_T_KAT_ADRESS" &
            ") R ON " &
            "R.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
            " WHERE T_KAT_ADRESS.UNZULASSIG = 0" &
            " AND T_KAT_ADRESS.IST_RECHNUNG = 1" &
            " ORDER BY " &
            "T_KAT_ADRESS.LDNR",
            strAuftrageWhere))

        ' Reads a boolean application setting; only when it is true does the loop below hand rows
        ' to c_hab.Incoterm_Visible.
        Dim bolIncoterm As Boolean = LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("INCOTERM_MATRIX")

        If bolIncoterm Then
            For i = 0 To dtAuftragRECH_DATA.Rows.Count - 1
                ' Only rows whose category is marked IST_WALDBESITZER and that carry one
                ' order-level contract trigger the call. A NULL contract id becomes an empty
                ' string through ToString and is skipped. The whole table is passed along with the
                ' contract id, not just the current row.
                If dtAuftragRECH_DATA.Rows(i)("IST_WALDBESITZER") AndAlso (dtAuftragRECH_DATA.Rows(i)("VERTRAG_KOPF_ID").ToString <> "") Then
                    c_hab.Incoterm_Visible(dtAuftragRECH_DATA.Rows(i)("VERTRAG_KOPF_ID"), dtAuftragRECH_DATA)
                End If
            Next
        End If

        ' The column loop below works on whatever columns the view holds after this binding,
        ' matching them by FieldName.
        gcDef_Stamm.DataSource = dtAuftragRECH_DATA

        With gvDef_Stamm
            For c = 0 To .Columns.Count - 1
                ' Order-level fields become editable, HAB_ fields are shown locked with the
                ' disabled skin colour, and every other field is hidden; captions come from
                ' colString2 by key.
                Select Case .Columns(c).FieldName

                    ' The category name is shown for orientation only and can be neither edited
                    ' nor focused.
                    Case "LANG"
                        .Columns(c).Caption = colString2("727")
                        .Columns(c).OptionsColumn.AllowEdit = False
                        .Columns(c).OptionsColumn.AllowFocus = False
                        .Columns(c).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                    ' The customer number is edited through the riceKunde editor, while the short
                    ' name beside it stays locked.
                    Case "ADR_NUMMER"
                        .Columns(c).Caption = colString2("728")
                        .Columns(c).OptionsColumn.AllowEdit = True
                        .Columns(c).ColumnEdit = riceKunde

                    Case "KURZBEZEICHNUNG"
                        .Columns(c).Caption = " "
                        .Columns(c).OptionsColumn.AllowEdit = False
                        .Columns(c).OptionsColumn.AllowFocus = False
                        .Columns(c).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                    ' The order-level price is editable and displayed with two decimals through
                    ' the shared numeric format.
                    Case "PREIS_EINH"
                        .Columns(c).Caption = colString2("724")
                        .Columns(c).OptionsColumn.AllowEdit = True
                        .Columns(c).ColumnEdit = JalviVia.C_GridDX.FormatColNum("##,###,##0.00")

                    Case "T_ME_ID"
                        .Columns(c).Caption = colString2("723")
                        .Columns(c).OptionsColumn.AllowEdit = True
                        ' A new lookup editor is built, and its query run, on every refresh. The
                        ' UNION adds an all-NULL row with LDNR 0 so an empty unit can be chosen,
                        ' and AllowNullInput lets the value be cleared. Only units not marked
                        ' UNZULASSIG and flagged HOLZ are offered.
                        Dim riLookUpME As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(" SELECT ID,KURZ,LANG FROM ( SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , 0 AS LDNR UNION ALL SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG , T_ME.LDNR FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0)=0  AND T_ME.HOLZ = 1 ) TEMP ORDER BY TEMP.LDNR"))
                        riLookUpME.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
                        .Columns(c).ColumnEdit = riLookUpME

                    ' The contract number is edited through riceVertrag, while the VERTRAG_KOPF_ID
                    ' column itself stays hidden.
                    Case "VERTRAG_KOPF_NUMMER"
                        .Columns(c).Caption = colString2("729")
                        .Columns(c).OptionsColumn.AllowEdit = True
                        .Columns(c).ColumnEdit = riceVertrag


                    ' HAB_ columns mirror the order-level ones, taken from HAB_RECH_DATA for
                    ' comparison. They are locked against edit and focus and carry a "HAB - "
                    ' caption prefix.
                    Case "HAB_ADR_NUMMER"
                        .Columns(c).Caption = "HAB - " & colString2("728")
                        .Columns(c).OptionsColumn.AllowEdit = False
                        .Columns(c).OptionsColumn.AllowFocus = False
                        .Columns(c).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                    Case "HAB_ADR_KURZBEZEICHNUNG"
                        .Columns(c).Caption = " "
                        .Columns(c).OptionsColumn.AllowEdit = False
                        .Columns(c).OptionsColumn.AllowFocus = False
                        .Columns(c).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                    Case "HAB_PREIS_EINH"
                        .Columns(c).Caption = "HAB - " & colString2("724")
                        .Columns(c).OptionsColumn.AllowEdit = False
                        .Columns(c).OptionsColumn.AllowFocus = False
                        .Columns(c).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                        .Columns(c).ColumnEdit = JalviVia.C_GridDX.FormatColNum("##,###,##0.00")

                    Case "HAB_T_ME_ID"
                        .Columns(c).Caption = "HAB - " & colString2("723")
                        .Columns(c).OptionsColumn.AllowEdit = False
                        .Columns(c).OptionsColumn.AllowFocus = False
                        .Columns(c).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                        ' Uses its own lookup editor, built from the same unit query, for the
                        ' locked HAB unit column.
                        Dim riLookUpHabME As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(" SELECT ID,KURZ,LANG FROM ( SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , 0 AS LDNR UNION ALL SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG , T_ME.LDNR FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0)=0  AND T_ME.HOLZ = 1 ) TEMP ORDER BY TEMP.LDNR"))
                        riLookUpHabME.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
                        .Columns(c).ColumnEdit = riLookUpHabME

                    Case "HAB_VERTRAG_KOPF_NUMMER"
                        .Columns(c).Caption = "HAB - " & colString2("729")
                        .Columns(c).OptionsColumn.AllowEdit = False
                        .Columns(c).OptionsColumn.AllowFocus = False
                        .Columns(c).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                    ' Every field not listed stays in the bound table but is hidden, including the
                    ' ids, the ';'-joined *_ lists, IS_VISIBLE, RECH_KOPFNUMMER and
                    ' ID_VERTRAG_KOPF_KV.
                    Case Else
                        .Columns(c).Visible = False

                End Select
            Next
        End With
    End Sub


    ''' <summary>
    ''' Hands each context-menu event of gvDef_Stamm to JalviVia.C_GridDX.AllMenuInVisible, which
    ''' gets the event args to act on.
    ''' </summary>
    Private Sub gvDef_Stamm_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvDef_Stamm.PopupMenuShowing
        JalviVia.C_GridDX.AllMenuInVisible(e)

    End Sub

#End Region

End Class
