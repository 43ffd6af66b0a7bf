' Builds the HTML preview of one invoice by collecting its parts into a DataSet, one table per
' section, and passing that set to generateHTML. Each query returns the columns GROUP,
' GROUP_CAPTION and GROUP_VALUE first, followed by any section-specific fields. Tables are added
' in the order header, customer address, contract fields, invoice fields, first RTF text, wood
' positions, goods, surcharges and second RTF text. Captions come from one localisation lookup
' made at the start.
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Services.Implementation
Imports System.ComponentModel.Design
Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions
Partial Public Class ucHtmlPreview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' IdItem is the invoice head ID and is concatenated into every query. The method has no error
    ''' handling, so a failing query or helper call propagates to the caller.
    ''' </summary>
    Private Function generateHTML_RECHNUNG(ByVal IdItem As Integer) As String
        ' Loads all caption strings once. Each is read later by its key, such as Lang("728"), and
        ' single quotes are doubled before it is embedded in a SQL literal.
        Dim Lang = WfpLocCore.C_Loc.LoadColString(1, "728,839,831,3231,800,797,729", "")
        Dim lrDs As DataSet = New DataSet
        ' Header section. It yields no row when no invoice head has this ID.
        lrDs.Tables.Add(DorlaVex.C_Data.Table(String.Format("SELECT '{0}' [GROUP] ,null [GROUP_CAPTION]
			,RECH_KOPF.NUMMER  [GROUP_VALUE]
			from RECH_KOPF where RECH_KOPF.ID = {1}", grTypHEADER, IdItem)))
        'RECHNUNGSKOPF
        Dim LrIdAdrKunde As Integer = 0
        ' Prefixing "0" keeps the SQL numeric. For example, IdItem 42 gives "ID =042", which the
        ' server reads as 42.
        Dim lrTableComplete As DataTable = DorlaVex.C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU from RECH_KOPF where RECH_KOPF.ID =0" & IdItem)
        ' A null or empty ID_ADR_KU becomes "0", so CInt gives 0. A value of 17 becomes "017",
        ' which gives 17. If no head row exists, the ID stays 0 and is still passed to getAdrInfo.
        If lrTableComplete.Rows.Count > 0 Then LrIdAdrKunde = CInt("0" & lrTableComplete.Rows.Item(0)("ID_ADR_KU").ToString())
        lrTableComplete = Nothing
        ' A SELECT without FROM returns exactly one row of literals. Doubling quotes keeps text
        ' containing an apostrophe, such as it's, inside the literal as 'it''s'.
        lrDs.Tables.Add(DorlaVex.C_Data.Table(String.Format("SELECT top 1  '{0}' [GROUP] , '{1}' [GROUP_CAPTION] , '{2}' [GROUP_VALUE]", grTypHTML, Lang("728").ToString.Replace("'", "''"), getAdrInfo(LrIdAdrKunde, 1).ToString.Replace("'", "''"))))
        ' The INNER JOIN on VERTRAG_KOPF means this section is empty when the invoice has no
        ' contract. The numeric column aliases are left for generateHTML to handle.
        lrDs.Tables.Add(DorlaVex.C_Data.Table(String.Format("SELECT top 1  '{0}' [GROUP] , '{1}' [GROUP_CAPTION] , null [GROUP_VALUE]
			           		,VERTRAG_KOPF.NUMMER [762], VERTRAG_KOPF.VERTRAG_NR_EXTERN [2182]
		                        ,VERTRAG_KOPF.DATUM_VERTRAG [764]
		                        ,isnull(T_LIEFERART.LANG,T_LIEFERART.KURZ) [1971]
		                        ,VERTRAG_KOPF.DATUM_LIEFER_VON [767], VERTRAG_KOPF.DATUM_LIEFER_BIS [768]
		                        ,ADR_ANSPP_KU.KURZBEZEICHNUNG [1972]
		                        ,ADR_ANSPP_WB.KURZBEZEICHNUNG [1973]
	                        FROM RECH_KOPF
                                INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF
		                        LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART
		                        LEFT JOIN ADR ADR_ANSPP_KU ON  ADR_ANSPP_KU.ID = VERTRAG_KOPF.ID_ADR_ANSPP_KU
		                        LEFT JOIN ADR ADR_ANSPP_WB ON  ADR_ANSPP_WB.ID = VERTRAG_KOPF.ID_ADR_ANSPP_WB
		                        LEFT JOIN ADR ADR_ES ON  ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES
						where RECH_KOPF.ID =0{2} ", grTypFIELD, Lang("729").ToString.Replace("'", "''"), IdItem)))
        ' Every join here is a LEFT JOIN, so an existing invoice always gives one row. FREICHECK
        ' values of 0 are turned into null, so an unchecked flag appears as a missing value rather
        ' than 0.
        lrDs.Tables.Add(DorlaVex.C_Data.Table(String.Format("SELECT top 1  '{0}' [GROUP] , '{1}' [GROUP_CAPTION] , null [GROUP_VALUE]
			           , ISNULL(T_RECHNUNGSART.LANG , T_RECHNUNGSART.NUMMER) [700]
		                ,RECH_KOPF.DATUM_RECH [698] 
		                ,ISNULL(T_KAT_PREISE.LANG ,T_KAT_PREISE.KURZ ) [842] 
		                ,ISNULL(T_LIEFERART.LANG,T_LIEFERART.KURZ)  [1971]
		                ,RECH_KOPF.DATUM_LIEFER [702], RECH_KOPF.DATUM_LEISTBRING [843]
		                ,RECH_KOPF.NETTOPREIS [704]
		                ,ISNULL( T_ZAHLART.KURZ,T_ZAHLART.LANG) [1472] 
		                ,RECH_KOPF.FREMB_BELEG_NR [705]
		                ,RECH_KOPF.VERWENDUNGSZWECK [2935]
		                ,ISNULL(T_GESCHAEFTSFALL.LANG,T_GESCHAEFTSFALL.KURZ) [1082] 			
		                , ISNULL(T_RELTABLE1.LANG,T_RELTABLE1.KURZ) AS [854]
		                , ISNULL(T_RELTABLE2.LANG,T_RELTABLE2.KURZ) AS [855]
		                , ISNULL(T_RELTABLE3.LANG,T_RELTABLE3.KURZ) AS [856]
		                ,RECH_KOPF_FREE.FREIDATUM1 [845] , RECH_KOPF_FREE.FREIDATUM2 [846], RECH_KOPF_FREE.FREIDATUM3 [847]
		                ,RECH_KOPF_FREE.FREITEXT1 [848], RECH_KOPF_FREE.FREITEXT2 [849], RECH_KOPF_FREE.FREITEXT3 [850]
		                ,RECH_KOPF_FREE.FREINUM1 [851], RECH_KOPF_FREE.FREINUM2 [852], RECH_KOPF_FREE.FREINUM3 [853]
                        ,case when RECH_KOPF_FREE.FREICHECK1 = 0 then null else RECH_KOPF_FREE.FREICHECK1 end [2808]
                        ,case when RECH_KOPF_FREE.FREICHECK2 = 0 then null else RECH_KOPF_FREE.FREICHECK2 end [2809]
                        ,case when RECH_KOPF_FREE.FREICHECK3 = 0 then null else RECH_KOPF_FREE.FREICHECK3 end [2810]
	                FROM RECH_KOPF
		                LEFT JOIN T_GESCHAEFTSFALL ON T_GESCHAEFTSFALL.ID = RECH_KOPF.ID_T_GESCHAEFTSFALL
		                LEFT JOIN T_RECHNUNGSART ON RECH_KOPF.ID_T_RECHNUNGSART = T_RECHNUNGSART.ID
		                LEFT JOIN RECH_KOPF_FREE ON RECH_KOPF_FREE.ID_RECH_KOPF = RECH_KOPF.ID
		                LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = RECH_KOPF_FREE.ID_T_RELTABLE1
		                LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = RECH_KOPF_FREE.ID_T_RELTABLE2
		                LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = RECH_KOPF_FREE.ID_T_RELTABLE3
		                LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF
		                LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = RECH_KOPF.ID_ACL
		                LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = RECH_KOPF.ID_T_LIEFERART
		                LEFT JOIN T_KAT_PREISE ON T_KAT_PREISE.ID = RECH_KOPF.ID_T_KAT_PREISE
		                LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = RECH_KOPF.ID_T_ZAHLART
		                LEFT JOIN T_WAEHRUNG ON T_WAEHRUNG.ID= RECH_KOPF.ID_T_WAEHRUNG
		                LEFT JOIN T_NETTOTAGE ON T_NETTOTAGE.ID = RECH_KOPF.ID_T_NETTOTAGE 
						where RECH_KOPF.ID =0{2} ", grTypFIELD, Lang("3231").ToString.Replace("'", "''"), IdItem)))
        ' The caption is a fixed literal and is not taken from Lang. The RTF content itself is
        ' carried in GROUP_VALUE.
        lrDs.Tables.Add(DorlaVex.C_Data.Table(String.Format("SELECT '{0}' [GROUP] ,'Zustext 1' [GROUP_CAPTION]
			,ZUS_TEXT_RTF1 [GROUP_VALUE]
			from RECH_KOPF where RECH_KOPF.ID = {1}", grTypRTF, IdItem)))
        'RECHNUNGSBAUMSTAMMMPOSITIONEN


        Dim lrRowCn As DataRow = DorlaVex.C_Data.Table("SELECT COLUMN_NAME1,COLUMN_NAME2,COLUMN_NAME3,COLUMN_NAME4,COLUMN_NAME5,COLUMN_NAME6,COLUMN_NAME7,COLUMN_NAME8,COLUMN_NAME9,COLUMN_NAME10,COLUMN_NAME11,COLUMN_NAME12 FROM (SELECT " & IdItem & " AS ID) KOPF LEFT JOIN RECH_HOLZ_COLUMN_NAMES ON ID_RECH_KOPF = KOPF.ID").Rows(0)

        ' Only rows with SUBTOTAL = 0 are listed, in ID order. The generic COL1 to COL12 columns
        ' get their captions from lrRowCn in the loop below.
        Dim dtHolz As DataTable = DorlaVex.C_Data.Table("SELECT  'TABLE' [GROUP] , '" & Lang("831").ToString.Replace("'", "''") & "' [GROUP_CAPTION] ,null [GROUP_VALUE] ,     RECH_HOLZ.COL1,RECH_HOLZ.COL2,RECH_HOLZ.COL3,RECH_HOLZ.COL4,RECH_HOLZ.COL5,RECH_HOLZ.COL6,RECH_HOLZ.COL7,RECH_HOLZ.COL8,RECH_HOLZ.COL9,RECH_HOLZ.COL10,RECH_HOLZ.COL11,RECH_HOLZ.COL12, RECH_HOLZ.MENGE [575] ,T_ME.KURZ AS [723],T_MWST.KURZ AS MWST,RECH_HOLZ.PREIS_EINH [724] ,RECH_HOLZ.PREIS [725]  FROM RECH_HOLZ LEFT JOIN T_ME ON T_ME.ID = RECH_HOLZ.ID_T_ME LEFT JOIN T_MWST ON T_MWST.ID = RECH_HOLZ.ID_T_MWST LEFT JOIN RECH_HOLZ_ABSCHLAG ON RECH_HOLZ_ABSCHLAG.ID = RECH_HOLZ.ID_RECH_HOLZ_ABSCHLAG WHERE RECH_HOLZ.SUBTOTAL = 0 AND RECH_HOLZ.ID_RECH_KOPF = " & IdItem & " ORDER BY RECH_HOLZ.ID")

        ' lrRowCn comes from a LEFT JOIN against a one-row derived table, so Rows(0) always
        ' exists. When no column-name row is stored, every COLUMN_NAME is DBNull, its ToString is
        ' empty, and all twelve COL columns are removed.
        For i As Integer = 1 To 12
            Dim DataCol As DataColumn = dtHolz.Columns("COL" & CStr(i))
            If Not DataCol Is Nothing Then
                ' An empty name removes the column from dtHolz. For example, if only COLUMN_NAME1
                ' and COLUMN_NAME3 are set, only COL1 and COL3 remain, captioned with those names.
                If lrRowCn("COLUMN_NAME" & CStr(i)).ToString = "" Then
                    dtHolz.Columns.Remove(DataCol)
                Else
                    DataCol.Caption = lrRowCn("COLUMN_NAME" & CStr(i)).ToString
                End If
            End If
        Next
        ' The table is added only after its columns have been pruned and captioned. Otherwise
        ' generateHTML would receive the unnamed generic columns.
        lrDs.Tables.Add(dtHolz)
        ' Goods positions are sorted by ORDNUNG. The WHERE clause on RECH_KOPF.ID discards rows
        ' where the LEFT JOIN found no head, so in effect this acts as an inner join.
        lrDs.Tables.Add(DorlaVex.C_Data.Table(String.Format("SELECT  '{0}' [GROUP] , '{1}' [GROUP_CAPTION] , null [GROUP_VALUE]	
						 , RECH_WAREN.ORDNUNG [752] , RECH_WAREN.NUMMER [3798]
		                    ,ISNULL( RECH_WAREN.LANG,RECH_WAREN.KURZ) [735]
		                    ,ISNULL(T_WAREN_GR.LANG,T_WAREN_GR.NUMMER) [681]
		                    ,RECH_WAREN.BEZEICHNUNG [683]
		                    ,AUFTRAG_KOPF.NAME [1557]
		                    ,RECH_WAREN.PREIS_EINH [724]
		                    ,RECH_WAREN.MENGE [575]
		                    ,T_ME.KURZ  [723]					
                       FROM RECH_WAREN
		                    LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF
	                       LEFT JOIN WARENKATALOG ON RECH_WAREN.ID_WARENKATALOG_NUR_INFO = WARENKATALOG.ID
	                       LEFT JOIN T_WAREN_GR ON RECH_WAREN.ID_T_WAREN_GR = T_WAREN_GR.ID
	                       LEFT JOIN T_ME ON RECH_WAREN.ID_T_ME = T_ME.ID 
	                       LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = RECH_WAREN.ID_AUFTRAG_KOPF
	                       WHERE RECH_KOPF.ID ={2}
	                       ORDER BY RECH_WAREN.ORDNUNG", grTypTABLE, Lang("839").ToString.Replace("'", "''"), IdItem)))

        ' This table lists every surcharge/deduction row of the invoice.
        lrDs.Tables.Add(DorlaVex.C_Data.Table(String.Format("SELECT '{0}' [GROUP] , '{1}' [GROUP_CAPTION] , null [GROUP_VALUE]
			           		            ,ISNULL(T_ABSCHLAG.LANG,T_ABSCHLAG.KURZ) [1263]
                                        ,TBL.LINE [1262]
			                            ,TBL.BASISWERT_VON [Wert Von]
                                        ,TBL.BASISWERT_BIS [Wert Bis]	
			                            ,TBL.BEZEICHNUNG [1265]
                                        ,TBL.WERT [1266]
                                        ,TBL.WERT_LINE [1269]
			                            ,TBL.MWST_WIE_HOLZ [1267]
			                            ,T_MWST.KURZ [1270] 
                                        ,TBL.SKONTO [1268]
			                            ,TBL.WHEN_0_UNTERDRUCK [2607]
			                            ,TBL.ERLOESRELEVANT [3325]
			                            from RECH_ABSCHLAG TBL
			                            LEFT JOIN T_ABSCHLAG ON T_ABSCHLAG.ID = TBL.ID_T_ABSCHLAG
			                            LEFT JOIN T_MWST ON T_MWST.ID = TBL.ID_T_MWST
						where TBL.ID_RECH_KOPF =0{2} ", grTypTABLE, Lang("800").ToString.Replace("'", "''"), IdItem)))

        ' The second RTF text mirrors the first and forms the last section added.
        lrDs.Tables.Add(DorlaVex.C_Data.Table(String.Format("SELECT '{0}' [GROUP] ,'Zustext 2' [GROUP_CAPTION]
			,ZUS_TEXT_RTF2 [GROUP_VALUE]
			from RECH_KOPF where RECH_KOPF.ID = {1}", grTypRTF, IdItem)))

        ' The returned string is whatever generateHTML produces from the nine tables, in the order
        ' they were added.
        Return generateHTML(lrDs)
    End Function
End Class
