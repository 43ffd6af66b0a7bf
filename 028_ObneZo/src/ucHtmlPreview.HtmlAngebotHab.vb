' Builds a read-only HTML preview of a single offer (ANGEBOT_KOPF) or a single HAB_KOPF record by
' running a series of queries and handing the results to generateHTML as one DataSet. Every table
' starts with the columns GROUP, GROUP_CAPTION and GROUP_VALUE. GROUP holds one of the grTyp
' markers (header, HTML block, field list, RTF text, table, card), and the remaining columns carry
' the data. Captions are looked up once per method from C_Loc and pasted into the SQL as string
' literals with single quotes doubled. The order of the Tables.Add calls is the order of the
' tables in the DataSet that generateHTML receives.
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class ucHtmlPreview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Collects the preview tables for the offer whose ANGEBOT_KOPF.ID is IdItem and returns the
    ''' HTML that generateHTML builds from them. An unknown id gives empty tables for the queries
    ''' that read ANGEBOT_KOPF, while the SELECTs without FROM still return one row.
    ''' </summary>
    Private Function generateHTML_Angebot(ByVal IdItem As Integer) As String
        ' The returned Collection is read by key string, for example locCaption("728"), so every
        ' key used below must appear in this comma-separated list.
        Dim locCaption As Collection = C_Loc.LoadColString(1, "728,839,831,3231,800,797,729", "")

        ' Tables are appended in display-relevant order: header, address, contract fields, offer
        ' fields, text 1, wood lines, goods, deductions, text 2.
        Dim ds As New DataSet
        ' The header table has one row whose GROUP_VALUE is the offer number, or no row if IdItem
        ' does not exist.
        ds.Tables.Add(C_Data.Table($"SELECT '{grTypHEADER}' [GROUP] ,null [GROUP_CAPTION]
			,ANGEBOT_KOPF.NUMMER  [GROUP_VALUE]
			from ANGEBOT_KOPF where ANGEBOT_KOPF.ID = {IdItem}"))
        ' Stays 0 when the offer is missing, so getAdrInfo is then called with 0.
        Dim IdAdr As Integer = 0
        Dim sql As String
        ' The literal 0 in front of the id still compares numerically: for IdItem 15 the SQL reads
        ' "=015", which is 15, and for -5 it reads "=0-5", which evaluates to -5.
        sql = "SELECT ANGEBOT_KOPF.ID_ADR_KU from ANGEBOT_KOPF where ANGEBOT_KOPF.ID =0" & IdItem
        Dim dt As DataTable = C_Data.Table(sql)
        ' The lookup returns at most the rows for one id, so an empty result simply leaves IdAdr
        ' at 0.
        If dt.Rows.Count > 0 Then
            ' Prefixing "0" makes a NULL customer id convertible: DBNull.ToString gives "", so "0"
            ' converts to 0, while "42" becomes "042", which converts to 42.
            IdAdr = CInt("0" & dt.Rows(0).Item("ID_ADR_KU").ToString())
        End If
        ' dt is only needed for the customer id and is released here.
        dt = Nothing
        ' A SELECT with no FROM always yields exactly one row, so the address block appears even
        ' for address 0. The getAdrInfo text and the caption have their apostrophes doubled, so
        ' they stay inside the SQL string literals. The two queries that follow use TOP 1 because
        ' their joins could multiply rows. The contract query uses an INNER JOIN and is empty when
        ' the offer has no contract. The offer query uses only LEFT JOINs and turns FREICHECK
        ' values of 0 into NULL, so an unchecked box reads like an empty field.
        ds.Tables.Add(C_Data.Table($"SELECT top 1  '{grTypHTML}' [GROUP] , '{locCaption("728").ToString().Replace("'", "''")}' [GROUP_CAPTION] , '{getAdrInfo(IdAdr, 1).ToString().Replace("'", "''")}' [GROUP_VALUE]"))
        'Header
        ds.Tables.Add(C_Data.Table($"SELECT top 1  '{grTypFIELD}' [GROUP] , '{locCaption("729").ToString().Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]
			           		,VERTRAG_KOPF.NUMMER [762], VERTRAG_KOPF.VERTRAG_NR_EXTERN [2182]
		                        ,VERTRAG_KOPF.DATUM_VERTRAG [764]
		                        ,isnull(T_LIEFERART.LANG,T_LIEFERART.KURZ) [1971]
		                        ,VERTRAG_KOPF.DATUM_LIEFER_VON [767], VERTRAG_KOPF.DATUM_LIEFER_BIS [768]
		                        ,ADR_ANSPP_KU.KURZBEZEICHNUNG [1972]
		                        ,ADR_ANSPP_WB.KURZBEZEICHNUNG [1973]
	                        FROM ANGEBOT_KOPF
                                INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = ANGEBOT_KOPF.ID_VERTRAG_KOPF
		                        LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART
		                        LEFT JOIN ADR ADR_ANSPP_KU ON  ADR_ANSPP_KU.ID = VERTRAG_KOPF.ID_ADR_ANSPP_KU
		                        LEFT JOIN ADR ADR_ANSPP_WB ON  ADR_ANSPP_WB.ID = VERTRAG_KOPF.ID_ADR_ANSPP_WB
		                        LEFT JOIN ADR ADR_ES ON  ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES
						where ANGEBOT_KOPF.ID =0{IdItem} "))
        'MAIN
        ds.Tables.Add(C_Data.Table($"SELECT top 1  '{grTypFIELD}' [GROUP] , '{locCaption("3231").ToString().Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]
			           , ISNULL(T_RECHNUNGSART.LANG , T_RECHNUNGSART.NUMMER) [1918]
                        , ISNULL(T_ANGEBOTSTATUS.LANG , T_ANGEBOTSTATUS.NUMMER) [1923]
                        ,ANGEBOT_KOPF.DATUM_VON [1921] 
                        ,ANGEBOT_KOPF.DATUM_BIS [1922] 
		                ,ANGEBOT_KOPF.DATUM_RECH [1919] 
		                ,ISNULL(T_KAT_PREISE.LANG ,T_KAT_PREISE.KURZ ) [1953] 
		                ,ISNULL(T_LIEFERART.LANG,T_LIEFERART.KURZ)  [1952]
		                ,ANGEBOT_KOPF.DATUM_LIEFER [1916], ANGEBOT_KOPF.DATUM_LEISTBRING [1910]
		                ,ANGEBOT_KOPF.NETTOPREIS [704]
		                ,ISNULL( T_ZAHLART.KURZ,T_ZAHLART.LANG) [1954] 
		                ,ANGEBOT_KOPF.FREMB_BELEG_NR [1956]
		                ,ISNULL(T_GESCHAEFTSFALL.LANG,T_GESCHAEFTSFALL.KURZ) [1955] 			
		                , ISNULL(T_RELTABLE1.LANG,T_RELTABLE1.KURZ) AS [1900]
		                , ISNULL(T_RELTABLE2.LANG,T_RELTABLE2.KURZ) AS [1899]
		                , ISNULL(T_RELTABLE3.LANG,T_RELTABLE3.KURZ) AS [1898]
		                ,ANGEBOT_KOPF_FREE.FREIDATUM1 [845] , ANGEBOT_KOPF_FREE.FREIDATUM2 [846], ANGEBOT_KOPF_FREE.FREIDATUM3 [847]
		                ,ANGEBOT_KOPF_FREE.FREITEXT1 [1906], ANGEBOT_KOPF_FREE.FREITEXT2 [1905], ANGEBOT_KOPF_FREE.FREITEXT3 [1904]
		                ,ANGEBOT_KOPF_FREE.FREINUM1 [1903], ANGEBOT_KOPF_FREE.FREINUM2 [1902], ANGEBOT_KOPF_FREE.FREINUM3 [1901]
                        ,case when ANGEBOT_KOPF_FREE.FREICHECK1 = 0 then null else ANGEBOT_KOPF_FREE.FREICHECK1 end [2811]
                        ,case when ANGEBOT_KOPF_FREE.FREICHECK2 = 0 then null else ANGEBOT_KOPF_FREE.FREICHECK2 end [2812]
                        ,case when ANGEBOT_KOPF_FREE.FREICHECK3 = 0 then null else ANGEBOT_KOPF_FREE.FREICHECK3 end [2813]
	                FROM ANGEBOT_KOPF
		                LEFT JOIN T_GESCHAEFTSFALL ON T_GESCHAEFTSFALL.ID = ANGEBOT_KOPF.ID_T_GESCHAEFTSFALL
		                LEFT JOIN T_RECHNUNGSART ON ANGEBOT_KOPF.ID_T_RECHNUNGSART = T_RECHNUNGSART.ID
                        LEFT JOIN T_ANGEBOTSTATUS ON ANGEBOT_KOPF.ID_T_ANGEBOTSTATUS = T_ANGEBOTSTATUS.ID
		                LEFT JOIN ANGEBOT_KOPF_FREE ON ANGEBOT_KOPF_FREE.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID
		                LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = ANGEBOT_KOPF_FREE.ID_T_RELTABLE1
		                LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = ANGEBOT_KOPF_FREE.ID_T_RELTABLE2
		                LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = ANGEBOT_KOPF_FREE.ID_T_RELTABLE3
		                LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = ANGEBOT_KOPF.ID_VERTRAG_KOPF
		                LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = ANGEBOT_KOPF.ID_ACL
		                LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = ANGEBOT_KOPF.ID_T_LIEFERART
		                LEFT JOIN T_KAT_PREISE ON T_KAT_PREISE.ID = ANGEBOT_KOPF.ID_T_KAT_PREISE
		                LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = ANGEBOT_KOPF.ID_T_ZAHLART
						where ANGEBOT_KOPF.ID =0{IdItem} "))
        ''Begin text
        ds.Tables.Add(C_Data.Table($"SELECT '{grTypRTF}' [GROUP] ,'Zustext 1' [GROUP_CAPTION]
			,ZUS_TEXT_RTF1 [GROUP_VALUE]
			from ANGEBOT_KOPF where ANGEBOT_KOPF.ID = {IdItem}"))
        ' Holds the user-defined captions for the twelve generic wood-line columns COL1..COL12.
        Dim dr As DataRow
        ' Selecting the id from a one-row derived table and LEFT JOINing the names guarantees
        ' exactly one row, so Rows(0) exists even when no ANGEBOT_HOLZ_COLUMN_NAMES record is
        ' stored; all twelve names are then DBNull.
        dr = C_Data.Table("SELECT COLUMN_NAME1,COLUMN_NAME2,COLUMN_NAME3,COLUMN_NAME4,COLUMN_NAME5,COLUMN_NAME6,COLUMN_NAME7,COLUMN_NAME8,COLUMN_NAME9,COLUMN_NAME10,COLUMN_NAME11,COLUMN_NAME12 FROM (SELECT " & IdItem & " AS ID) KOPF LEFT JOIN ANGEBOT_HOLZ_COLUMN_NAMES ON ID_ANGEBOT_KOPF = KOPF.ID").Rows(0)

        ' Wood lines of the offer in ID order. Rows flagged SUBTOTAL are excluded, and every COLn
        ' column is fetched so the loop below can decide which to keep.
        Dim dtTable As DataTable = C_Data.Table("SELECT  'TABLE' [GROUP] , '" & locCaption("831").ToString().Replace("'", "''") & "' [GROUP_CAPTION] ,null [GROUP_VALUE] " &
                            ",     ANGEBOT_HOLZ.COL1,ANGEBOT_HOLZ.COL2,ANGEBOT_HOLZ.COL3,ANGEBOT_HOLZ.COL4,ANGEBOT_HOLZ.COL5,ANGEBOT_HOLZ.COL6,ANGEBOT_HOLZ.COL7,ANGEBOT_HOLZ.COL8,ANGEBOT_HOLZ.COL9,ANGEBOT_HOLZ.COL10,ANGEBOT_HOLZ.COL11,ANGEBOT_HOLZ.COL12" &
                            ", ANGEBOT_HOLZ.MENGE [575] ,T_ME.KURZ AS [723],T_MWST.KURZ AS MWST,ANGEBOT_HOLZ.PREIS_EINH [724] ,ANGEBOT_HOLZ.PREIS [725] " &
                            " FROM ANGEBOT_HOLZ LEFT JOIN T_ME ON T_ME.ID = ANGEBOT_HOLZ.ID_T_ME" &
                            " LEFT JOIN T_MWST ON T_MWST.ID = ANGEBOT_HOLZ.ID_T_MWST" &
                            " LEFT JOIN ANGEBOT_HOLZ_ABSCHLAG ON ANGEBOT_HOLZ_ABSCHLAG.ID = ANGEBOT_HOLZ.ID_ANGEBOT_HOLZ_ABSCHLAG" &
                            " WHERE ANGEBOT_HOLZ.SUBTOTAL = 0 AND ANGEBOT_HOLZ.ID_ANGEBOT_KOPF = " & IdItem & " ORDER BY ANGEBOT_HOLZ.ID")
        ' Trims the wood table to the columns that have a name. With COLUMN_NAME3 set to "Dm" and
        ' COLUMN_NAME4 NULL, COL3 gets the caption "Dm" and COL4 is removed from the table.
        For n As Int32 = 1 To 12
            ' Columns are looked up by name, not index, so removing an earlier COLn in this loop
            ' does not shift the later lookups.
            Dim c As DataColumn = dtTable.Columns("COL" & n)
            ' Columns(name) returns Nothing for a name the table lacks, and such names are
            ' skipped.
            If c IsNot Nothing Then
                ' Both an empty string and DBNull count as "no name", because DBNull.ToString
                ' returns "".
                If dr("COLUMN_NAME" & n).ToString() = "" Then
                    ' Removing the column drops its data from the preview entirely instead of
                    ' showing an unlabeled column.
                    dtTable.Columns.Remove(c)
                Else
                    ' Only Caption changes. The ColumnName stays COLn, so anything reading the
                    ' column by name still finds it.
                    c.Caption = dr("COLUMN_NAME" & n).ToString()
                End If
            End If
        Next
        ' Added only after trimming, so generateHTML sees just the named columns plus quantity,
        ' unit, VAT and prices.
        ds.Tables.Add(dtTable)

        ' The goods lines are ordered by ORDNUNG. The WHERE on ANGEBOT_KOPF.ID after the LEFT JOIN
        ' keeps only lines of this offer. The deductions table that follows reads ANGEBOT_ABSCHLAG
        ' by ID_ANGEBOT_KOPF with no ORDER BY, and the closing RTF text comes from ZUS_TEXT_RTF2.
        ds.Tables.Add(C_Data.Table($"SELECT  '{grTypTABLE}' [GROUP] , '{locCaption("839").ToString().Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]	
						 , ANGEBOT_WAREN.ORDNUNG [752] , ANGEBOT_WAREN.NUMMER [3798]
		                    ,ISNULL( ANGEBOT_WAREN.LANG,ANGEBOT_WAREN.KURZ) [735]
		                    ,ISNULL(T_WAREN_GR.LANG,T_WAREN_GR.NUMMER) [681]
		                    ,ANGEBOT_WAREN.BEZEICHNUNG [683]
		                    ,AUFTRAG_KOPF.NAME [1557]
		                    ,ANGEBOT_WAREN.PREIS_EINH [724]
		                    ,ANGEBOT_WAREN.MENGE [575]
		                    ,T_ME.KURZ  [723]					
                       FROM ANGEBOT_WAREN
		                    LEFT JOIN ANGEBOT_KOPF ON ANGEBOT_KOPF.ID = ANGEBOT_WAREN.ID_ANGEBOT_KOPF
	                       LEFT JOIN WARENKATALOG ON ANGEBOT_WAREN.ID_WARENKATALOG_NUR_INFO = WARENKATALOG.ID
	                       LEFT JOIN T_WAREN_GR ON ANGEBOT_WAREN.ID_T_WAREN_GR = T_WAREN_GR.ID
	                       LEFT JOIN T_ME ON ANGEBOT_WAREN.ID_T_ME = T_ME.ID 
	                       LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = ANGEBOT_WAREN.ID_AUFTRAG_KOPF
	                       WHERE ANGEBOT_KOPF.ID ={IdItem}
	                       ORDER BY ANGEBOT_WAREN.ORDNUNG"))

        'Abschlag
        ds.Tables.Add(C_Data.Table($"SELECT  '{grTypTABLE}' [GROUP] , '{locCaption("800").ToString().Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]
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
			                            from ANGEBOT_ABSCHLAG TBL
			                            LEFT JOIN T_ABSCHLAG ON T_ABSCHLAG.ID = TBL.ID_T_ABSCHLAG
			                            LEFT JOIN T_MWST ON T_MWST.ID = TBL.ID_T_MWST
						where TBL.ID_ANGEBOT_KOPF =0{IdItem} "))
        ''End Text 
        ds.Tables.Add(C_Data.Table($"SELECT '{grTypRTF}' [GROUP] ,'Zustext 2' [GROUP_CAPTION]
			,ZUS_TEXT_RTF2 [GROUP_VALUE]
			from ANGEBOT_KOPF where ANGEBOT_KOPF.ID = {IdItem}"))

        ' The whole DataSet, in the order built above, is turned into the returned HTML string.
        Return generateHTML(ds)

    End Function

    ''' <summary>
    ''' Collects the preview tables for the HAB_KOPF record with ID IdItem and returns
    ''' generateHTML's result. Lookup values come from a lot row (HAB_LOS_KOPF with ID_ADR_WB set)
    ''' and fall back through ISNULL to the HAB_KOPF_DEF defaults.
    ''' </summary>
    Private Function generateHTML_HAB(ByVal IdItem As Integer) As String
        ' Keys listed here are the only ones that may be read from locCaption in this method.
        Dim locCaption As Collection = C_Loc.LoadColString(1, "578,581,582,579,1032", "")

        ' Tables are appended in order: header, general fields, free fields, linked categories,
        ' piles, then the wood summary.
        Dim ds As New DataSet
        ' The value is NAME followed by the DATUM_HAB date as dd.mm.yyyy (style 104) in
        ' parentheses. When the date is NULL, the concatenation inside ISNULL becomes NULL and
        ' only the name remains. When NAME is NULL, the whole value is NULL.
        ds.Tables.Add(C_Data.Table($"SELECT '{grTypHEADER}' [GROUP] ,null [GROUP_CAPTION]
			,HAB_KOPF.NAME  + isnull(' (' +  CONVERT(nvarchar(10), HAB_KOPF.DATUM_HAB,104) + ' )','') [GROUP_VALUE]
			from HAB_KOPF where HAB_KOPF.ID = {IdItem}"))
        ' Each lookup id prefers the lot value and falls back to the default when it is NULL. Only
        ' lots with a buyer address take part, and TOP 1 keeps a single row when several lots
        ' match, with no ORDER BY deciding which one.
        ds.Tables.Add(C_Data.Table($"SELECT top 1  '{grTypFIELD}' [GROUP] , '{locCaption("578").ToString().Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]
			           , ADR.KURZBEZEICHNUNG  [519]
						,HAB_KOPF.NAME [432]
						,HAB_KOPF.DATUM_DU [433] 
						, HAB_KOPF.DATUM_HAB [434]
						, T_FWJ.KURZ [446]
						,T_ZUGANGSART.KURZ  [447]
						, T_LIEFERART_VK.KURZ  [451]
						, T_LIEFERART_EK.KURZ  [455]
						, T_EINSCHLAGSART.KURZ  [459]
						, T_RUECKEART.KURZ [463]
						, T_ABFUHR.LANG [467]
						, T_PROJEKT.KURZ  [471]
						, T_OBJEKT.KURZ [477]

						from HAB_KOPF
						LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID
						LEFT JOIN HAB_LOS_KOPF on HAB_LOS_KOPF.ID_HAB_KOPF = HAB_KOPF.ID AND HAB_LOS_KOPF.ID_ADR_WB IS NOT NULL
						LEFT JOIN T_FWJ on T_FWJ.ID = HAB_KOPF.ID_T_FWJ
						LEFT JOIN ADR ON  ADR.ID = ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB)
						LEFT JOIN T_ZUGANGSART ON T_ZUGANGSART.ID =  ISNULL(HAB_LOS_KOPF.ID_T_ZUGANGSART,HAB_KOPF_DEF.ID_T_ZUGANGSART) 
						LEFT JOIN T_LIEFERART T_LIEFERART_VK ON T_LIEFERART_VK.ID =  ISNULL(HAB_LOS_KOPF.ID_T_LIEFERART_VK,HAB_KOPF_DEF.ID_T_LIEFERART_VK) 
						LEFT JOIN T_LIEFERART T_LIEFERART_EK ON T_LIEFERART_EK.ID =  ISNULL(HAB_LOS_KOPF.ID_T_LIEFERART_EK,HAB_KOPF_DEF.ID_T_LIEFERART_EK)
						LEFT JOIN T_EINSCHLAGSART ON T_EINSCHLAGSART.ID =  ISNULL(HAB_LOS_KOPF.ID_T_EINSCHLAGSART,HAB_KOPF_DEF.ID_T_EINSCHLAGSART) 
						LEFT JOIN T_RUECKEART ON T_RUECKEART.ID =  ISNULL(HAB_LOS_KOPF.ID_T_RUECKEART,HAB_KOPF_DEF.ID_T_RUECKEART) 
						LEFT JOIN T_ABFUHR ON T_ABFUHR.ID =   ISNULL(HAB_LOS_KOPF.ID_T_ABFUHR,HAB_KOPF_DEF.ID_T_ABFUHR)
						LEFT JOIN T_PROJEKT ON T_PROJEKT.ID =  ISNULL(HAB_LOS_KOPF.ID_T_PROJEKT,HAB_KOPF_DEF.ID_T_PROJEKT)
						LEFT JOIN T_OBJEKT ON T_OBJEKT.ID =  ISNULL(HAB_LOS_KOPF.ID_T_OBJEKT,HAB_KOPF_DEF.ID_T_OBJEKT) 
						where HAB_KOPF.ID =0{IdItem} "))
        ' Free relation, text, number and date fields follow the same lot-then-default fallback
        ' and the same TOP 1 choice as the general fields.
        ds.Tables.Add(C_Data.Table($"SELECT top 1   '{grTypFIELD}' [GROUP] , '{locCaption("579").ToString().Replace("'", "''")}' [GROUP_CAPTION]		, null [GROUP_VALUE]	         
						, T_RELTABLE1.KURZ AS [522]
						, T_RELTABLE2.KURZ AS [523]
						, T_RELTABLE3.KURZ AS [524]
						, T_RELTABLE4.KURZ AS [525]
						, T_RELTABLE5.KURZ AS [526]
						, ISNULL(HAB_LOS_KOPF.FREITEXT1,HAB_KOPF_DEF.FREITEXT1) [532]
						, ISNULL(HAB_LOS_KOPF.FREITEXT2,HAB_KOPF_DEF.FREITEXT2) [533]
						, ISNULL(HAB_LOS_KOPF.FREITEXT3,HAB_KOPF_DEF.FREITEXT3) [534]
						, ISNULL(HAB_LOS_KOPF.FREITEXT4,HAB_KOPF_DEF.FREITEXT4) [535]
						, ISNULL(HAB_LOS_KOPF.FREITEXT5,HAB_KOPF_DEF.FREITEXT5) [536]
						, ISNULL(HAB_LOS_KOPF.FREINUM1,HAB_KOPF_DEF.FREINUM1) [537]
						, ISNULL(HAB_LOS_KOPF.FREINUM2,HAB_KOPF_DEF.FREINUM2) [538]
						, ISNULL(HAB_LOS_KOPF.FREINUM3,HAB_KOPF_DEF.FREINUM3) [539]
						, ISNULL(HAB_LOS_KOPF.FREINUM4,HAB_KOPF_DEF.FREINUM4) [540]
						, ISNULL(HAB_LOS_KOPF.FREINUM5,HAB_KOPF_DEF.FREINUM5) [541]
						, ISNULL(HAB_LOS_KOPF.FREIDATUM1,HAB_KOPF_DEF.FREIDATUM1) [527]
						, ISNULL(HAB_LOS_KOPF.FREIDATUM2,HAB_KOPF_DEF.FREIDATUM2) [528]
						, ISNULL(HAB_LOS_KOPF.FREIDATUM3,HAB_KOPF_DEF.FREIDATUM3) [529]
						, ISNULL(HAB_LOS_KOPF.FREIDATUM4,HAB_KOPF_DEF.FREIDATUM4) [530]
						, ISNULL(HAB_LOS_KOPF.FREIDATUM5,HAB_KOPF_DEF.FREIDATUM5) [531]
						from HAB_KOPF
						LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID
						LEFT JOIN HAB_LOS_KOPF on HAB_LOS_KOPF.ID_HAB_KOPF = HAB_KOPF.ID AND HAB_LOS_KOPF.ID_ADR_WB IS NOT NULL
						LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = ISNULL(HAB_LOS_KOPF.ID_T_RELTABLE1,HAB_KOPF_DEF.ID_T_RELTABLE1)
						LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = ISNULL(HAB_LOS_KOPF.ID_T_RELTABLE2,HAB_KOPF_DEF.ID_T_RELTABLE2)
						LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = ISNULL(HAB_LOS_KOPF.ID_T_RELTABLE3,HAB_KOPF_DEF.ID_T_RELTABLE3)
						LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = ISNULL(HAB_LOS_KOPF.ID_T_RELTABLE4,HAB_KOPF_DEF.ID_T_RELTABLE4)
						LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = ISNULL(HAB_LOS_KOPF.ID_T_RELTABLE5,HAB_KOPF_DEF.ID_T_RELTABLE5)
						where HAB_KOPF.ID ={IdItem} "))
        'Linked tables
        ds.Tables.Add(C_Data.Table($"SELECT '{grTypCARD}' [GROUP] , '{locCaption("1032").ToString().Replace("'", "''")}' [GROUP_CAPTION]	, null [GROUP_VALUE]
						, ISNULL(T_KAT_ADRESS.LANG,T_KAT_ADRESS.KURZ) [727]
						, ISNULL(T_HABART.LANG,T_HABART.KURZ) [431]
						FROM HAB_KOPF_KAT_ADRESS_HABART H
						INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = H.ID_T_KAT_ADRESS
						INNER JOIN T_HABART ON T_HABART.ID = H.ID_T_HABART
						where H.ID_HAB_KOPF ={IdItem}"))

        ''Poltern
        ds.Tables.Add(C_Data.Table($"SELECT  '{grTypTABLE}' [GROUP] , '{locCaption("581").ToString().Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]	
						 , POLTER.NUMMER [563]
						 , Convert( date, POLTER.DATUM_POLTER,104) [1374]
						 , POLTER.LAGERPLATZ [1375] 
						 ,  H.KUB [576] , H.STK [573]
                          FROM POLTER 
                          LEFT JOIN (SELECT HAB.ID_POLTER, SUM(HAB.KUBATUR) KUB, SUM(HAB.STK) STK FROM HAB WHERE HAB.ID_HAB_KOPF ={IdItem} GROUP BY HAB.ID_POLTER) H ON H.ID_POLTER = POLTER.ID
                          WHERE POLTER.ID_HAB_KOPF = {IdItem}"))
        ''Hab		
        ds.Tables.Add(C_Data.Table($"SELECT  '{grTypTABLE}' [GROUP] , '{locCaption("582").ToString().Replace("'", "''")}' [GROUP_CAPTION] ,null [GROUP_VALUE]	
						 , T_HOLZSORTE.KURZ [491]
						 , T_HOLZART.KURZ [487]
						 , T_GKL.KURZ [495]
						 , HAB.LAENGE [571]
						 , sum(HAB.KUBATUR) [576]
                         FROM HAB  
                          left join T_HOLZSORTE on T_HOLZSORTE.ID =HAB.ID_T_HOLZSORTE 
                          left join T_HOLZART on T_HOLZART.ID =HAB.ID_T_HOLZART 
                          left join T_GKL on T_GKL.ID =HAB.ID_T_GKL 
                          WHERE HAB.ID_HAB_KOPF = {IdItem}
                          GROUP BY  T_HOLZSORTE.KURZ, T_HOLZART.KURZ,  T_GKL.KURZ, HAB.LAENGE 
                          ORDER BY  T_HOLZSORTE.KURZ, T_HOLZART.KURZ,  T_GKL.KURZ, HAB.LAENGE"))

        ' The remaining tables are the following. Category/type pairs come from inner joins, so a
        ' pair whose lookup row is missing is left out. Piles show per-pile sums of volume and
        ' pieces from HAB, and those sums are NULL for a pile with no HAB rows. HAB volume is
        ' summed per sort, kind, class and length and sorted by the same keys. The DataSet goes to
        ' generateHTML in that order.
        Return generateHTML(ds)

    End Function

End Class
