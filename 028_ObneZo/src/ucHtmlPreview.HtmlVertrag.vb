' Builds an HTML preview of one contract by running a fixed series of SQL queries, each of which
' becomes one DataTable in a DataSet that is handed to generateHTML. Every table starts with the
' columns GROUP (one of the grTyp markers), GROUP_CAPTION (a localized text from msgList) and
' GROUP_VALUE, and some tables add further columns. The contract id is spliced into each query as
' text. The customer address id is read first, because getAdrInfo needs it before the address
' table can be built.
Imports MidetorNGgen

Partial Public Class ucHtmlPreview
	Inherits DevExpress.XtraEditors.XtraUserControl

	''' <summary>
	''' Tables are added to ds in the order they are queried, so moving a block changes its position
	''' in ds.Tables. A contract id that matches nothing yields empty tables, except the address and
	''' caption-only rows, which have no FROM on the contract.
	''' </summary>
	Private Function generateHTML_Vertrag(ByVal IdItem As Integer) As String
		' Loads every caption this method uses in one call. Each later msgList("...") lookup uses
		' a key from this id string, so adding a section means adding its key here too; otherwise
		' the Collection indexer fails on the missing key.
		Dim msgList As Collection = MidetorLocCore.C_Loc.LoadColString(1, "24,728,797,799,798,2152,1146,1147,2138,800", "")

		Dim ds As DataSet = New DataSet

		' Header row with only the contract number as value. GROUP_CAPTION is null here, unlike
		' the other sections.
		ds.Tables.Add(DorlaVex.C_Data.Table($"SELECT '{grTypHEADER}' [GROUP] ,null [GROUP_CAPTION]
			,VERTRAG_KOPF.NUMMER  [GROUP_VALUE]
			from VERTRAG_KOPF where VERTRAG_KOPF.ID = {IdItem}"))

		' The leading "0" joined to the id keeps the SQL text numeric. For IdItem = 42 it reads
		' "ID =042", which SQL Server evaluates as 42.
		Dim idAdr As Integer = 0 : Dim dtTemp As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.ID_ADR_KU from VERTRAG_KOPF where VERTRAG_KOPF.ID =0" & IdItem)
		' Prefixing "0" turns a DBNull customer id (ToString gives "") into "0", so idAdr becomes
		' 0 instead of CInt throwing. "17" becomes "017", which is 17. With no row, idAdr keeps
		' its initial 0.
		If dtTemp.Rows.Count > 0 Then idAdr = CInt("0" & dtTemp.Rows(0)("ID_ADR_KU").ToString())
		dtTemp = Nothing

		' The caption and the getAdrInfo result are embedded as SQL string literals, so each
		' single quote is doubled first: a text like O'Neil becomes 'O''Neil'. Without a FROM
		' clause this row is produced even when idAdr is 0.
		ds.Tables.Add(DorlaVex.C_Data.Table($"SELECT top 1  '{grTypHTML}' [GROUP] , '{msgList("728").ToString.Replace("'", "''")}' [GROUP_CAPTION] , '{getAdrInfo(idAdr, 1).ToString.Replace("'", "''")}' [GROUP_VALUE]"))

		' Main field section: one row of contract header values, all joined with LEFT JOIN so
		' missing lookups give NULL columns rather than dropping the row. The lookups prefer the
		' long text over the short code through isnull. The FREIBIT columns map 0 to NULL, so an
		' unset flag looks like an empty value rather than a false one.
		ds.Tables.Add(DorlaVex.C_Data.Table($"SELECT top 1  '{grTypFIELD}' [GROUP] , '{msgList("797").ToString.Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]
			           		,VERTRAG_KOPF.NUMMER [762], VERTRAG_KOPF.VERTRAG_NR_EXTERN [2182]
		                        ,isnull(T_RECHNUNGSART.LANG,T_RECHNUNGSART.NUMMER) [763]
		                        ,VERTRAG_KOPF.DATUM_VERTRAG [764]
		                        ,isnull(T_HABART.LANG,T_HABART.KURZ) AS [1970]
		                        ,isnull(T_ERFUELLUNGSORT_TYP.LANG, T_ERFUELLUNGSORT_TYP.KURZ)  [2155]
		                        ,VERTRAG_KOPF.NETTOTAGE [122]
		                        ,VERTRAG_KOPF.SKONTOTAGE1 [118] 
		                        ,VERTRAG_KOPF.SKONTOTAGE2 [120] 
		                        ,isnull(T_LIEFERART.LANG,T_LIEFERART.KURZ) [1971]
		                        ,VERTRAG_KOPF.DATUM_LIEFER_VON [767], VERTRAG_KOPF.DATUM_LIEFER_BIS [768]
		                        ,ADR_ANSPP_KU.KURZBEZEICHNUNG [1972]
		                        ,ADR_ANSPP_WB.KURZBEZEICHNUNG [1973]
		                        ,isnull(ACL_ORG.LANG, ACL_ORG.KURZ) [91]
		                        ,ISNULL(T_RELTABLE1.LANG,T_RELTABLE1.KURZ) AS [778]
		                        ,ISNULL(T_RELTABLE2.LANG,T_RELTABLE2.KURZ) AS [779]
		                        ,ISNULL(T_RELTABLE3.LANG,T_RELTABLE3.KURZ) AS [780]
		                        ,ISNULL(T_RELTABLE4.LANG,T_RELTABLE4.KURZ) AS [4364]
		                        ,ISNULL(T_RELTABLE5.LANG,T_RELTABLE5.KURZ) AS [4365]
		                        ,VERTRAG_KOPF_FREE.FREIDATUM1 [769], VERTRAG_KOPF_FREE.FREIDATUM2 [770] , VERTRAG_KOPF_FREE.FREIDATUM3 [771]
		                        ,VERTRAG_KOPF_FREE.FREIDATUM4 [4358], VERTRAG_KOPF_FREE.FREIDATUM5 [4359]
		                        ,VERTRAG_KOPF_FREE.FREITEXT1 [772], VERTRAG_KOPF_FREE.FREITEXT2 [773], VERTRAG_KOPF_FREE.FREITEXT3 [774]
		                        ,VERTRAG_KOPF_FREE.FREITEXT4 [4360] ,VERTRAG_KOPF_FREE.FREITEXT5 [4361]
		                        ,VERTRAG_KOPF_FREE.FREINUM1 [775], VERTRAG_KOPF_FREE.FREINUM2 [776], VERTRAG_KOPF_FREE.FREINUM3 [777]
		                        ,VERTRAG_KOPF_FREE.FREINUM4 [4362], VERTRAG_KOPF_FREE.FREINUM5 [4363]
		                        ,case when VERTRAG_KOPF_FREE.FREIBIT1 = 0 then null else VERTRAG_KOPF_FREE.FREIBIT1 end [4366]
		                        ,case when VERTRAG_KOPF_FREE.FREIBIT2 = 0 then null else VERTRAG_KOPF_FREE.FREIBIT2 end [4367]
		                        ,case when VERTRAG_KOPF_FREE.FREIBIT3 = 0 then null else VERTRAG_KOPF_FREE.FREIBIT3 end [4368]
		                        ,case when VERTRAG_KOPF_FREE.FREIBIT4 = 0 then null else VERTRAG_KOPF_FREE.FREIBIT4 end [4369]
		                        ,case when VERTRAG_KOPF_FREE.FREIBIT5 = 0 then null else VERTRAG_KOPF_FREE.FREIBIT5 end [4370]
	                        FROM VERTRAG_KOPF
		                        LEFT JOIN T_RECHNUNGSART ON VERTRAG_KOPF.ID_T_RECHNUNGSART = T_RECHNUNGSART.ID
		                        LEFT JOIN VERTRAG_KOPF_FREE ON VERTRAG_KOPF_FREE.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID
		                        LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART
		                        LEFT JOIN T_HABART ON T_HABART.ID = VERTRAG_KOPF.ID_T_HABART
		                        LEFT JOIN ADR ADR_ANSPP_KU ON  ADR_ANSPP_KU.ID = VERTRAG_KOPF.ID_ADR_ANSPP_KU
		                        LEFT JOIN ADR ADR_ANSPP_WB ON  ADR_ANSPP_WB.ID = VERTRAG_KOPF.ID_ADR_ANSPP_WB
		                        LEFT JOIN ADR ADR_ES ON  ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES
		                        LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = VERTRAG_KOPF.ID_T_NATIONEN_ES
		                        LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = VERTRAG_KOPF.ID_T_BUNDESLAND_ES
		                        LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES
		                        LEFT JOIN T_ERFUELLUNGSORT_TYP ON T_ERFUELLUNGSORT_TYP.ID =VERTRAG_KOPF.ID_T_ERFUELLUNGSORT_TYP
		                        LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE1
		                        LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE2
		                        LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE3
		                        LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE4
		                        LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE5
		                        LEFT JOIN ACL ON ACL.ID = VERTRAG_KOPF.ID_ACL
		                        LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = VERTRAG_KOPF.ID_ACL_ORG
		                        LEFT JOIN T_WAEHRUNG ON T_WAEHRUNG.ID= VERTRAG_KOPF.ID_T_WAEHRUNG
		                        LEFT JOIN T_NETTOTAGE ON T_NETTOTAGE.ID = VERTRAG_KOPF.ID_T_NETTOTAGE 
						where VERTRAG_KOPF.ID =0{IdItem} "))
		' Place-of-fulfilment section, built from the same ES-suffixed header columns. GEO.STY and
		' GEO.STX read the two coordinates of the stored geography value into separate columns.
		ds.Tables.Add(DorlaVex.C_Data.Table($"SELECT top 1  '{grTypFIELD}' [GROUP] , '{msgList("2152").ToString.Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]
			           		,ADR_ES.KURZBEZEICHNUNG [2156]
		                    ,VERTRAG_KOPF.PLZ_ES [2160]
		                    ,VERTRAG_KOPF.ORT_ES [2161]
		                    ,isnull(T_BUNDESLAND.LANG, T_BUNDESLAND.KURZ) [2159]
		                    ,isnull(T_NATIONEN.LANG ,T_NATIONEN.KURZ_NATIO) [2158]
		                    ,GEO_POSITION.GEO.STY [2149] , GEO_POSITION.GEO.STX  [2150]
		                    FROM VERTRAG_KOPF
		                    LEFT JOIN ADR ADR_ES ON  ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES
		                    LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = VERTRAG_KOPF.ID_T_NATIONEN_ES
		                    LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = VERTRAG_KOPF.ID_T_BUNDESLAND_ES
		                    LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES
		                    LEFT JOIN T_ERFUELLUNGSORT_TYP ON T_ERFUELLUNGSORT_TYP.ID =VERTRAG_KOPF.ID_T_ERFUELLUNGSORT_TYP
						where VERTRAG_KOPF.ID =0{IdItem} "))
		' Filters VERTRAG_KOPF_KV on its ID_VERTRAG_KOPF_KV column equal to this contract. It then
		' shows the number, customer and address category of the contract referenced through
		' ID_VERTRAG_KOPF. TOP 1 keeps only one such link even if several exist.
		ds.Tables.Add(DorlaVex.C_Data.Table($"SELECT top 1  '{grTypCARD}' [GROUP] , '{msgList("2138").ToString.Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]
			           		,isnull(T_KAT_ADRESS.LANG,T_KAT_ADRESS.KURZ) [945]
		                    ,VERTRAG_KOPF.NUMMER [729]
		                    ,ADR.KURZBEZEICHNUNG [728]
		                    FROM VERTRAG_KOPF_KV
		                    LEFT JOIN VERTRAG_KOPF ON  VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF
		                    LEFT JOIN ADR ON  ADR.ID = VERTRAG_KOPF.ID_ADR_KU
		                    LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS
						where VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV =0{IdItem} "))

		' First rich-text block, taken from ZUS_TEXT_RTF1 as the group value. The second block is
		' added at the very end.
		ds.Tables.Add(DorlaVex.C_Data.Table($"SELECT '{grTypRTF}' [GROUP] ,'{msgList("1146").ToString.Replace("'", "''")}' [GROUP_CAPTION]
			,ZUS_TEXT_RTF1 [GROUP_VALUE]
			from VERTRAG_KOPF where VERTRAG_KOPF.ID = {IdItem}"))

		' The column map is fetched once and reused by cFlag for both the quantity table and the
		' price table below.
		Dim moduleColumns = C_Gen.FillModuleColumns("RECH_HDS", "")
		' cFlag looks up a stored SELEKTION_NG text in moduleColumns and returns whatever the map
		' holds for it.
		Dim cFlag = Function(value As String) moduleColumns(value)
		' Quantity lines of the contract, sorted by ORDNUNG. The two dbo functions compute a value
		' per line in the database. Both receive the shared ACL id, so the result depends on the
		' current LanviVo.C_SharedData.ID_ACL.
		Dim dtTemp2 As DataTable = DorlaVex.C_Data.Table($"SELECT  '{grTypTABLE}' [GROUP] , '{msgList("798").ToString.Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]	
						 , VERTRAG_MENGEN.ORDNUNG [752] , VERTRAG_MENGEN.BEZEICHNUNG [783]
		                 , VERTRAG_MENGEN.MENGE [786]
		                 , T_ME.KURZ  [367]	
                         , dbo.f_midetor_VERTRAG_MENGEN_OFFEN_ZUGEORDNET(VERTRAG_MENGEN.ID,{LanviVo.C_SharedData.ID_ACL}) [785]
                         , dbo.f_midetor_VERTRAG_MENGEN_OFFEN_VERRECHNET(VERTRAG_MENGEN.ID,{LanviVo.C_SharedData.ID_ACL}) [1797]
                         , VERTRAG_MENGEN.SELEKTION_NG [784]       
                       FROM VERTRAG_MENGEN
	                       LEFT JOIN T_ME ON VERTRAG_MENGEN.ID_T_ME = T_ME.ID 
	                       WHERE VERTRAG_MENGEN.ID_VERTRAG ={IdItem}
                           ORDER BY VERTRAG_MENGEN.ORDNUNG")
		' Replaces the raw SELEKTION_NG value in column 784 row by row through cFlag. This happens
		' before the table joins the DataSet, so generateHTML receives the mapped values. An empty
		' table simply skips the loop.
		For i As Integer = 0 To dtTemp2.Rows.Count - 1
			dtTemp2(i).Item("784") = cFlag(dtTemp2(i).Item("784").ToString())
		Next
		ds.Tables.Add(dtTemp2)

		' Price lines, built the same way as the quantity lines. ISNULL turns a missing
		' IST_ZU_ABSCHLAG into 0 here, where the header maps 0 to NULL instead.
		Dim dtTemp3 As DataTable = DorlaVex.C_Data.Table($"SELECT  '{grTypTABLE}' [GROUP] , '{msgList("799").ToString.Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]	
						 , VERTRAG_PREIS.ORDNUNG [752] , VERTRAG_PREIS.BEZEICHNUNG [783]
		                 , VERTRAG_PREIS.PREIS [725]
                         , ISNULL(VERTRAG_PREIS.IST_ZU_ABSCHLAG,0) [2260]
		                 , T_ME.KURZ  [367]	
                         , VERTRAG_PREIS.SELEKTION_NG  [784]                       
                       FROM VERTRAG_PREIS
	                       LEFT JOIN T_ME ON VERTRAG_PREIS.ID_T_ME = T_ME.ID 
	                       WHERE VERTRAG_PREIS.ID_VERTRAG ={IdItem}
                           ORDER BY VERTRAG_PREIS.ORDNUNG")
		' Same SELEKTION_NG mapping as for the quantities, applied to the price rows.
		For i As Integer = 0 To dtTemp3.Rows.Count - 1
			dtTemp3(i).Item("784") = cFlag(dtTemp3(i).Item("784").ToString())
		Next
		ds.Tables.Add(dtTemp3)

		' Certificate card. INNER JOIN drops contract certificate links with no matching ADR_ZERT
		' row, and TOP 1 shows at most one certificate. UNZULASSIG of 0 becomes NULL, like the
		' free flags.
		ds.Tables.Add(DorlaVex.C_Data.Table($"SELECT top 1  '{grTypCARD}' [GROUP] , '{msgList("24").ToString.Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]
			           		     ,isnull(T_ZERT_ART.LANG,T_ZERT_ART.KURZ) [33],
                                 ADR_ZERT.NUMMER [34],
                                 ADR_ZERT.DAT_VON [196],ADR_ZERT.DAT_BIS [197],
                                 VERTRAG_ZERT.PROZENT [1877],
                                 CASE WHEN ADR_ZERT.UNZULASSIG = 0 THEN NULL ELSE ADR_ZERT.UNZULASSIG END [165]
                             FROM VERTRAG_ZERT
                             INNER JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT
                             LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART
						where VERTRAG_ZERT.ID_VERTRAG_KOPF =0{IdItem} "))

		' Surcharge and discount lines ordered by LINE. Two columns carry the literal names "Wert
		' Von" and "Wert Bis" instead of numeric aliases, so they reach generateHTML under those
		' names.
		ds.Tables.Add(DorlaVex.C_Data.Table($"SELECT  '{grTypTABLE}' [GROUP] , '{msgList("800").ToString.Replace("'", "''")}' [GROUP_CAPTION] , null [GROUP_VALUE]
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
			                            from VERTRAG_ABSCHLAG TBL
			                            LEFT JOIN T_ABSCHLAG ON T_ABSCHLAG.ID = TBL.ID_T_ABSCHLAG
			                            LEFT JOIN T_MWST ON T_MWST.ID = TBL.ID_T_MWST
						where TBL.ID_VERTRAG_KOPF =0{IdItem}
                           ORDER BY TBL.LINE"))

		' Second rich-text block from ZUS_TEXT_RTF2, kept as the last table in the DataSet.
		ds.Tables.Add(DorlaVex.C_Data.Table($"SELECT '{grTypRTF}' [GROUP] ,'{msgList("1147").ToString.Replace("'", "''")}' [GROUP_CAPTION]
			,ZUS_TEXT_RTF2 [GROUP_VALUE]
			from VERTRAG_KOPF where VERTRAG_KOPF.ID = {IdItem}"))

		' All collected tables go to generateHTML in one call, which produces the returned string.
		Return generateHTML(ds)
	End Function

End Class
