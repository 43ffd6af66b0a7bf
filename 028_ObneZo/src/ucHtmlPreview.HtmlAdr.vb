' Builds the HTML preview for one address record. generateHTML_ADR reads the main ADR row and then
' a fixed series of related result sets for the same ID. For each set it gives the columns
' localized captions, sorts the values into field strings or keeps them as a table, and wraps them
' with the htmlContent_* helpers. Every section follows the same order: query, load captions, set
' captions (and in most card and table sections drop every column without a caption case), then
' append a separator and the section only when data came back. The accumulated body finally
' replaces the [CONTENT] marker in the frame htmlContent_Main builds around the header line, and
' gHTML_TableTitleColor is class state the generator sets before any helper runs.
Imports DevExpress.Utils.Behaviors.Common
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DorlaVex
Imports WfpLocCore
Imports LanviVo

Partial Public Class ucHtmlPreview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>The colour of the section titles (htmlContent_AddTitle); a generator sets it before it runs the helpers, "" keeps the style sheet's.</summary>
    Private gHTML_TableTitleColor As String = ""

#Region "HTML Generatoren pro Tabelle"


    'ADR Tabelle
    Private Function generateHTML_ADR(ByVal IdItem As Integer) As String
        ' Assigned before the first helper call so that every section title of this preview uses
        ' this colour. As a class field it keeps the value after the function returns, until
        ' another generator assigns its own, so a generator that relies on the style sheet's
        ' colour must reset it to "" itself.
        gHTML_TableTitleColor = "#d00b0c"
        ' Collects the body HTML. Sections are appended strictly in the order of the blocks below,
        ' so moving a block moves its section in the preview. At the end the whole string replaces
        ' the [CONTENT] marker in the htmlContent_Main output; VB's Replace substitutes every
        ' occurrence of the marker in one pass, and if the marker is absent the body is not shown
        ' at all.
        Dim tendhtml As String = ""

        ' Reused for every result set in this function; each section reassigns it with a fresh
        ' DataTable, so a section must finish all its work on the table before the next query
        ' overwrites the variable.
        Dim MyTable As DataTable
        ' Every join is a LEFT JOIN, so the address row comes back even when a lookup row or the
        ' ADR_FREE row is missing; those columns are then DBNull and turn into "" through ToString
        ' later. ISNULL(LANG, KURZ) and similar pairs fall back to the short code or number when
        ' the long text is NULL. The WHERE clause appends IdItem after a literal 0: IdItem 42
        ' gives "ADR.ID =042", which SQL Server reads as 42, and -7 gives "=0-7", which evaluates
        ' to -7.
        MyTable = C_Data.Table("
                        SELECT ADR.ID, ADR.NUMMER,
			ADR.MATCHCODE,
			ADR.KURZBEZEICHNUNG,
			ADR.FIRMA,
			ADR.ANREDE,
			ADR.AKADEMISCHER_TITEL,
			ADR.VORNAME,
			ADR.NAMENSZUSATZ,
			ADR.NAME,
			ADR.ORTTEIL, ADR.STRASSE, ADR.PLZ, ADR.ORT,
			ISNULL(T_NATIONEN.LANG,T_NATIONEN.KURZ_NATIO) AS T_NATIONENLANG,
			ISNULL(T_BUNDESLAND.LANG,T_BUNDESLAND.KURZ ) AS T_BUNDESLANDLANG,
			ISNULL(T_LANDKREIS.LANG,T_LANDKREIS.NUMMER ) AS T_LANDKREISLANG,
			ISNULL(T_GEMEINDE.LANG,T_GEMEINDE.NUMMER) AS T_GEMEINDE_LANG,
			GP.GEO.STY as LATITUDE, GP.GEO.STX AS LONGITUDE,
			ADR.TELEFON, ADR.TELEFON_PRIVAT, ADR.TELEFON_GESCH, ADR.TELEFAX, ADR.MOBIL, ADR.MOBIL_PRIVAT, ADR.MOBIL_GESCH, ADR.EMAIL,
			ADR.TECH_EMAIL,
            ADR.RECHNUNG_EMAIL,
			ISNULL(ACL_ORG.LANG,ACL_ORG.KURZ) AS ACL_ORGLANG,
			ADR.UNZULASSIG,
			ADR.BEMERKUNG,
			ADR_FREE.FREIDATUM1, ADR_FREE.FREIDATUM2, ADR_FREE.FREIDATUM3, ADR_FREE.FREIDATUM4, ADR_FREE.FREIDATUM5,
			ADR_FREE.FREITEXT1, ADR_FREE.FREITEXT2, ADR_FREE.FREITEXT3, ADR_FREE.FREITEXT4, ADR_FREE.FREITEXT5,
			ADR_FREE.FREINUM1, ADR_FREE.FREINUM2, ADR_FREE.FREINUM3, ADR_FREE.FREINUM4, ADR_FREE.FREINUM5,
			
			ISNULL(T_RELTABLE1.LANG, T_RELTABLE1.KURZ) AS T_RELTABLE1_LANG,
			ISNULL(T_RELTABLE2.LANG, T_RELTABLE2.KURZ) AS T_RELTABLE2_LANG,
			ISNULL(T_RELTABLE3.LANG,T_RELTABLE3.KURZ) AS T_RELTABLE3_LANG,
			ISNULL(T_RELTABLE4.LANG,T_RELTABLE4.KURZ) AS T_RELTABLE4_LANG,
			ISNULL(T_RELTABLE5.LANG,T_RELTABLE5.KURZ) AS T_RELTABLE5_LANG,
			ISNULL(T_UNZULASSIG_GRUND.LANG,T_UNZULASSIG_GRUND.KURZ) T_UNZULASSIG_GRUND_LANG,
			ISNULL(T_WAEHRUNG.LANG,T_WAEHRUNG.KURZ) T_WAEHRUNG_LANG


			 FROM ADR 
			LEFT JOIN ACL ON ADR.ID_ACL = ACL.ID 
			LEFT JOIN ACL ACL_ORG ON ADR.ID_ACL_ORG = ACL_ORG.ID 
			LEFT JOIN USERS ON USERS.ID = ADR.ID_USERS 
			LEFT JOIN USERS USERS_AND ON USERS_AND.ID = ADR.ID_USERS_ANDERUNG 
			LEFT JOIN T_NATIONEN ON T_NATIONEN.ID =  ADR.ID_T_NATIONEN
			LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = ADR.ID_T_BUNDESLAND 
			LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = ADR.ID_T_LANDKREIS 
			LEFT JOIN T_GEMEINDE ON T_GEMEINDE.ID = ADR.ID_T_GEMEINDE 
			LEFT JOIN T_NATIONEN T_NATIONEN_LI ON T_NATIONEN_LI.ID =  ADR.ID_T_NATIONEN_LI 
			LEFT JOIN T_KONTO KONTO_DEBITOR ON KONTO_DEBITOR.ID = ADR.ID_KONTO_DEBITOR 
			LEFT JOIN T_KONTO KONTO_KREDITOR ON KONTO_KREDITOR.ID = ADR.ID_KONTO_KREDITOR
			LEFT JOIN T_MWST ON T_MWST.ID = ADR.ID_T_MWST
			LEFT JOIN T_ZAHLART T_ZAHLART_AUSGANGSRECH ON T_ZAHLART_AUSGANGSRECH.ID = ADR.ID_T_ZAHLART_AUSGANGSRECH
			LEFT JOIN T_ZAHLART T_ZAHLART_EINGANGSRECH ON T_ZAHLART_EINGANGSRECH.ID = ADR.ID_T_ZAHLART_EINGANGSRECH
			LEFT JOIN T_KAT_PREISE ON T_KAT_PREISE.ID = ADR.ID_T_KAT_PREISE
			LEFT JOIN T_WAEHRUNG ON T_WAEHRUNG.ID= ADR.ID_T_WAEHRUNG
			LEFT JOIN GEO_POSITION GP ON GP.ID = ADR.ID_GEO_POSITION
			LEFT JOIN ADR_FREE ON ADR_FREE.ID_ADR = ADR.ID
			LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = ADR_FREE.ID_T_RELTABLE1
			LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = ADR_FREE.ID_T_RELTABLE2
			LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = ADR_FREE.ID_T_RELTABLE3
			LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = ADR_FREE.ID_T_RELTABLE4
			LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = ADR_FREE.ID_T_RELTABLE5
			LEFT JOIN T_UNZULASSIG_GRUND ON T_UNZULASSIG_GRUND.ID= ADR.ID_T_UNZULASSIG_GRUND 
           WHERE ADR.ID =0" & IdItem)

        ' Without the main row nothing else is rendered: the function returns "" before any
        ' related section runs, even if contacts, bank data or other related rows exist for that
        ' ID.
        If MyTable.Rows.Count = 0 Then Return ""

        ' Key list handed to LoadColString for lcollKONTROLLMELDUNGEN. Each key the code below
        ' reads from that collection, including the section titles 170, 1372, 19, 359, 24 and 26
        ' and the certification captions 33, 34 and 196, is present in this list. A new lookup key
        ' belongs here too, because reading a key the Collection does not hold raises an error.
        Dim lstr_KONTROLLMELDUNGEN_MODULE As String =
                " 6, 19, 24, 26, 27, 33, 34,  46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63," &
                "66, 67, 68, 70,71, 86, 87, 88, 89, 90, 91, 97, 98, 99, 100, 101, 102, 103, 104, 106, 107, 108, 109, 110, 111, 113, 114, 115, 116, 118, 119, 120, 121, 122, 128, 129, 130, 131, 132, 133, 165, 166, 167, 168, 170, 172, 173, 174, 176, 177, 196, 197, 198, 199, 200, 240, 242, 243, 244, 245, 246, 247, 248, 301, 302, 303, 304, 305, 306, 307, 308, 309, 310, 314, 315, 316, 317, 318, 319, 320, 321, 322, 324, 325, 328, 329, 330, 339, 358, 359, 361, 362, 363, 364, 602, 603, 604, 612, 616, 617, 618, 619, 620, 623, 710, 711, 712, 842, 869, 922, 923, 924, 925,987, 992, 993, 994, 995, 1000, 1001, 1002, 1003, 1004, 1005, 1006, 1007, 1008, 1009, 1010, 1011, 1012, 1013, 1342, 1343, 1344, 1345, 1346, 1347, 1348, 1349, 1350, 1351, 1352, 1353, 1354, 1355, 1356, 1357, 1358, 1359, 1360, 1361, 1362, 1363, 1364, 1365, 1366, 1367, 1368, 1369, 1370, 1371, 1372, " & _
                " 1473, 1474,1476,1969, 1585, 1586, 1587, 1588, 1589, 1590, 1591, 1592, 1593, 1594, 1595, 1596, 1597, 1598, 1599, 1600, 1601, 1602, 1603, 1604, 1605, 1606, 1607, 1608, 1609, 1610, 1611, 1613, 1614, 1615, 1616, 1617, 1618, 1619, 1620, 1621, 1622, 1671, 1672, 1763, 1764, 1765, 1794, 1795, 1796, 1845, 1846, 1874, 1875, 1876, 1877, 2123, 2124, 2125, 2126, 2127, 2128, 2129, 2130, 2131, 2132, 2133, 2134, 2135, 2136, 2137, 2143, 2145, 2144, 2146, 2147, 2148, 2151, 2271, 2357, 2358, 2359, 2360, 2361, 2362, 2363, 2417, 2762, 2763, 2764, 2765, 2766,2816,2817,2875,2931,3222,3223,3312,1968, 1070,1071,2768,2798,2799,2800,2801,2802,3177,152,3983,3984,3985,3986,3157,295,4027,2679,4276"

        ' Indexing the returned Collection with a string such as "1000" is a key lookup through
        ' Collection.Item(String), which throws an ArgumentException for an unknown key. Every
        ' caption assignment and title in this function depends on the key being in the list
        ' passed to the matching LoadColString call.
        Dim lcollKONTROLLMELDUNGEN As Collection = C_Loc.LoadColString(1, lstr_KONTROLLMELDUNGEN_MODULE, "")

        ' Select Case matches the exact column names or aliases produced by the query above, so
        ' renaming an alias in the SQL silently drops its caption here and its placement in the
        ' rendering loop. A column with no case keeps the default DataColumn caption, which is its
        ' ColumnName; T_GEMEINDE_LANG, for example, is labelled by its raw name.
        For i As Integer = 0 To MyTable.Columns.Count - 1 Step 1
            Select Case MyTable.Columns(i).ColumnName
                ' Captions are stored on the DataColumn itself, so the rendering loop below can
                ' read them with Columns(i).Caption without a second lookup.
                Case "NUMMER" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1000")
                Case "MATCHCODE" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1002")
                Case "FIRMA" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1004")
                Case "ANREDE" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1005")
                Case "AKADEMISCHER_TITEL" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1763")
                Case "VORNAME" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1006")
                Case "NAMENSZUSATZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1764")
                Case "NAME" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1007")
                Case "ORTTEIL" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("869")
                Case "STRASSE" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1008")
                Case "PLZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1009")
                Case "ORT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1010")
                Case "T_NATIONENLANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1011")
                Case "T_BUNDESLANDLANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1012")
                Case "T_LANDKREISLANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1013")
                Case "LATITUDE" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1874")
                Case "LONGITUDE" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1875")
                Case "TELEFON" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("97")
                Case "TELEFON_PRIVAT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("992")
                Case "TELEFON_GESCH" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("993")
                Case "TELEFAX" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("98")
                Case "MOBIL" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("99")
                Case "MOBIL_PRIVAT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("994")
                Case "MOBIL_GESCH" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("995")
                Case "EMAIL" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("100")
                Case "TECH_EMAIL" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("2271")
                Case "RECHNUNG_EMAIL" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("2679")
                Case "UNZULASSIG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("165")
                Case "T_WAEHRUNG_LANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("3312")
                Case "T_UNZULASSIG_GRUND_LANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("3222")
                Case "ACL_ORGLANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("91")
                Case "T_RELTABLE1_LANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("2798")
                Case "T_RELTABLE2_LANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("2799")
                Case "T_RELTABLE3_LANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("2800")
                Case "T_RELTABLE4_LANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("2801")
                Case "T_RELTABLE5_LANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("2802")

                Case "FREIDATUM1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1342")
                Case "FREIDATUM2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1343")
                Case "FREIDATUM3" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1344")
                Case "FREIDATUM4" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1345")
                Case "FREIDATUM5" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1346")

                Case "FREITEXT1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1357")
                Case "FREITEXT2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1358")
                Case "FREITEXT3" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1359")
                Case "FREITEXT4" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1360")
                Case "FREITEXT5" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1361")

                Case "FREINUM1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1347")
                Case "FREINUM2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1348")
                Case "FREINUM3" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1349")
                Case "FREINUM4" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1350")
                Case "FREINUM5" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("1351")
            End Select
        Next

        ' Four buckets split the main row's fields: TitleBEMERKUNG gets identity, address and geo
        ' fields, rest gets contact channels plus every column without an explicit case, rest2
        ' gets relation lookups and free dates, and TitleFREITEXT gets free texts and free
        ' numbers. The first two form the main area; the last two form the free-field area added
        ' further down.
        Dim TitleBEMERKUNG As String = ""
        Dim TitleFREITEXT As String = ""
        Dim rest As String = ""
        Dim rest2 As String = ""
        Dim content As String = ""
        ' Header line handed to htmlContent_Main at the end, built from the first row only. A row
        ' with NAME "X", VORNAME "Y", NUMMER "17" and KURZBEZEICHNUNG "XY" yields "X Y (17 - XY)".
        ' DBNull parts become "", so an empty VORNAME leaves two spaces between the name and the
        ' bracket.
        content = MyTable.Rows(0)("NAME").ToString & " " & MyTable.Rows(0)("VORNAME").ToString & " (" & MyTable.Rows(0)("NUMMER").ToString & " - " & MyTable.Rows(0)("KURZBEZEICHNUNG").ToString & ")"
        ' Walks every returned row, although the header and BEMERKUNG use row 0 only. If the
        ' ADR_FREE join ever returned several rows for one ID, the fields of each row would be
        ' appended one after another into the same buckets.
        For i2 = 0 To MyTable.Rows.Count - 1 Step 1
            ' Column order of the query decides field order inside each bucket, not the order of
            ' the Case lines: LATITUDE precedes LONGITUDE in the SELECT, so it is emitted first
            ' even though its case comes second.
            For i As Integer = 0 To MyTable.Columns.Count - 1 Step 1
                Select Case MyTable.Columns(i).ColumnName
                    ' ID is the internal key and is not shown, KURZBEZEICHNUNG already appears in
                    ' the header line, and BEMERKUNG is rendered on its own as free text after the
                    ' main area.
                    Case "ID" : Continue For
                    Case "KURZBEZEICHNUNG" : Continue For
                    Case "BEMERKUNG" : Continue For
                    ' Texts of the five relation lookups go into rest2, together with the free
                    ' dates, forming the first half of the free-field area.
                    Case "T_RELTABLE1_LANG" : rest2 = rest2 & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "T_RELTABLE2_LANG" : rest2 = rest2 & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "T_RELTABLE3_LANG" : rest2 = rest2 & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "T_RELTABLE4_LANG" : rest2 = rest2 & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "T_RELTABLE5_LANG" : rest2 = rest2 & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    ' Each free date goes through TryParse of the cell's text. A DBNull cell gives
                    ' "", TryParse fails and sets DateTime.MinValue, which equals Nothing for a
                    ' DateTime, so an empty string is shown instead of a MinValue date. A parsed
                    ' value is shown as a short date in the current culture with no time part. A
                    ' stored value equal to DateTime.MinValue would also show as empty.
                    Case "FREIDATUM1" : Dim DatumWert1 As DateTime : DateTime.TryParse(MyTable.Rows(i2)(i).ToString, DatumWert1) : rest2 = rest2 & htmlContent_AddField(MyTable.Columns(i).Caption, If(DatumWert1 = Nothing, "", DatumWert1.ToShortDateString), True) : Continue For
                    Case "FREIDATUM2" : Dim DatumWert2 As DateTime : DateTime.TryParse(MyTable.Rows(i2)(i).ToString, DatumWert2) : rest2 = rest2 & htmlContent_AddField(MyTable.Columns(i).Caption, If(DatumWert2 = Nothing, "", DatumWert2.ToShortDateString), True) : Continue For
                    Case "FREIDATUM3" : Dim DatumWert3 As DateTime : DateTime.TryParse(MyTable.Rows(i2)(i).ToString, DatumWert3) : rest2 = rest2 & htmlContent_AddField(MyTable.Columns(i).Caption, If(DatumWert3 = Nothing, "", DatumWert3.ToShortDateString), True) : Continue For
                    Case "FREIDATUM4" : Dim DatumWert4 As DateTime : DateTime.TryParse(MyTable.Rows(i2)(i).ToString, DatumWert4) : rest2 = rest2 & htmlContent_AddField(MyTable.Columns(i).Caption, If(DatumWert4 = Nothing, "", DatumWert4.ToShortDateString), True) : Continue For
                    Case "FREIDATUM5" : Dim DatumWert5 As DateTime : DateTime.TryParse(MyTable.Rows(i2)(i).ToString, DatumWert5) : rest2 = rest2 & htmlContent_AddField(MyTable.Columns(i).Caption, If(DatumWert5 = Nothing, "", DatumWert5.ToShortDateString), True) : Continue For
                    ' Free texts and free numbers go into TitleFREITEXT, the second half of the
                    ' free-field area. Numbers are written with plain ToString, so their decimal
                    ' separator follows the current culture and no fixed number of decimals is
                    ' applied.
                    Case "FREITEXT1" : TitleFREITEXT = TitleFREITEXT & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "FREITEXT2" : TitleFREITEXT = TitleFREITEXT & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "FREITEXT3" : TitleFREITEXT = TitleFREITEXT & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "FREITEXT4" : TitleFREITEXT = TitleFREITEXT & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "FREITEXT5" : TitleFREITEXT = TitleFREITEXT & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "FREINUM1" : TitleFREITEXT = TitleFREITEXT & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "FREINUM2" : TitleFREITEXT = TitleFREITEXT & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "FREINUM3" : TitleFREITEXT = TitleFREITEXT & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "FREINUM4" : TitleFREITEXT = TitleFREITEXT & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "FREINUM5" : TitleFREITEXT = TitleFREITEXT & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    ' Identity, postal address, region lookups and coordinates go into
                    ' TitleBEMERKUNG, the first argument of the main field area.
                    Case "NUMMER" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "MATCHCODE" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "FIRMA" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "ANREDE" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "AKADEMISCHER_TITEL" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "VORNAME" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "NAME" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "STRASSE" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "ORTTEIL" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "PLZ" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "ORT" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "T_NATIONENLANG" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "T_BUNDESLANDLANG" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "T_LANDKREISLANG" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "T_GEMEINDE_LANG" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "LONGITUDE" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "LATITUDE" : TitleBEMERKUNG = TitleBEMERKUNG & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    ' Phone and mobile numbers go through htmlContent_AddFieldPhone and mail
                    ' addresses through htmlContent_AddFieldMail instead of the plain field
                    ' helper. TELEFAX has no case in this group, so it falls to Case Else and is
                    ' rendered as a plain field.
                    Case "TELEFON" : rest = rest & htmlContent_AddFieldPhone(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "TELEFON_PRIVAT" : rest = rest & htmlContent_AddFieldPhone(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "TELEFON_GESCH" : rest = rest & htmlContent_AddFieldPhone(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "MOBIL" : rest = rest & htmlContent_AddFieldPhone(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "MOBIL_PRIVAT" : rest = rest & htmlContent_AddFieldPhone(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "MOBIL_GESCH" : rest = rest & htmlContent_AddFieldPhone(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    ' The three mail columns share one helper; a new mail column needs its own
                    ' case here or it is rendered through Case Else as an ordinary field.
                    Case "EMAIL" : rest = rest & htmlContent_AddFieldMail(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "TECH_EMAIL" : rest = rest & htmlContent_AddFieldMail(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    Case "RECHNUNG_EMAIL" : rest = rest & htmlContent_AddFieldMail(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                    ' Catches every column not named above: NAMENSZUSATZ, TELEFAX, ACL_ORGLANG,
                    ' UNZULASSIG, T_UNZULASSIG_GRUND_LANG and T_WAEHRUNG_LANG. A column newly
                    ' added to the SELECT lands here automatically, labelled by its caption or,
                    ' without a caption case, by its column name.
                    Case Else : rest = rest & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For
                End Select
            Next
        Next

        ' The main area is always added once the address row exists, with no emptiness check and
        ' no separator before it, so it is the first part of the body. The title comes from key
        ' 170, TitleBEMERKUNG is the second argument and rest the third.
        tendhtml = htmlContent_AddFieldArea(lcollKONTROLLMELDUNGEN("170"), TitleBEMERKUNG, rest, "")
        ' The remark is added below the main area as free text and taken from row 0 only; a DBNull
        ' remark is passed as "".
        tendhtml = tendhtml & htmlContent_AddText(MyTable.Rows(0)("BEMERKUNG").ToString, True)


        ' *******************************************************************************************
        ' ADR_SEL, Adressen Zusaztinformationen
        ' *******************************************************************************************
        ' *******************************************************************************************

        MyTable = C_Data.Table("wfp_ADR_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))

        ' Caption collection for the additional address data returned by wfp_ADR_SEL; it also
        ' holds key 169, the title of that section.
        Dim lcollKONTROLLMELDUNGEN2 As Collection = C_Loc.LoadColString(1,
                "1001, 86, 87, 88, 89, 101, 102, 103, 104, 110, 111, 113, 114, 115, 116, 118, 119, 120, 121, 122, 169, 710, 711, 712, 842, 1473, 1474, 1880, 3312, 4276", "")

        ' Only columns named here get captions. Columns the procedure returns beyond these keep
        ' their names as captions but are never rendered, since the rendering loop below has no
        ' Case Else.
        For i As Integer = 0 To MyTable.Columns.Count - 1 Step 1
            Select Case MyTable.Columns(i).ColumnName
                ' Namensbezeichnungen Loginwerte Erfassung VCM
                Case "STRASSE_LI" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("86")              ' Adresse, Straße
                Case "PLZ_LI" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("87")                 ' Adresse, PLZ
                Case "ORT_LI" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("88")                 ' Adresse, Ort
                Case "T_NATIONEN_LILANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("89")      ' Adresse, Nation

                Case "INTERNET" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("101")              ' Adresse, Internet
                Case "SOCIALMEDIA" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("102")           ' Adresse, Social Media
                Case "VOIP" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("103")                  ' Adresse, Tel. Internet
                Case "GEBURTSDATUM" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("104")          ' Adresse, Geburtsdatum

                Case "T_ZAHLART_AUSGANGSRECH_KURZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("1473") ' Adresse, Zahlart Ausgang
                Case "T_ZAHLART_EINGANGSRECH_KURZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("1474") ' Adresse, Zahlart Eingang

                Case "IST_KLEINMENGEN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("110")       ' Adresse, Kleinmengen
                Case "NL_GUID_WEBFIRMA" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("111")      ' Adresse, WebIntegration GuiID
                Case "NL_ID_WEBFIRMA" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("1880")        ' Adresse, WebIntegration WebID

                Case "KONTO_DEBITORLANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("113")     ' Adresse, Kontonummer Debitor
                Case "KONTO_KREDITORLANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("114")     ' Adresse, Kontonummer Kreditor
                Case "FIBU_DEBITORKONTO" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("115")      ' Adresse, FiBu ID Debitor
                Case "FIBU_KREDITORKONTO" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("116")     ' Adresse, FiBu ID Kreditor
                Case "SKONTOTAGE1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("118")            ' Adresse, Skontotage 1
                Case "SKONTO1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("119")                ' Adresse, Skonto 1
                Case "SKONTOTAGE2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("120")           ' Adresse, Skontotage 2
                Case "SKONTO2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("121")               ' Adresse, Skonto 2
                Case "NETTOTAGE" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("122")             ' Adresse, Nettotage

                Case "STEUERNUMMER" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("710")          ' Adresse, Steuernummer
                Case "UID_NUMMER" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("711")            ' Adresse, UID Nummer
                Case "DUNS_NUMMER" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("4276")          ' Adresse, D-U-N-S Nummer

                Case "T_MWST_KURZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("712")           ' Adresse, Ausgewiesene MwSt-Kurz
                Case "T_KAT_PREISE_KURZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("842")     ' Adresse, Preiskategorie Kurz
                Case "T_WAEHRUNG_KURZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN2("3312")       ' Adresse, Währung
            End Select
        Next

        ' Two buckets for the additional data: TitleADR_SEL holds the second address, web and
        ' payment-type fields, and restADR_SEL holds accounting, tax and pricing fields.
        Dim TitleADR_SEL As String = ""
        Dim restADR_SEL As String = ""
        ' Every returned row is appended into the same two buckets, so several rows from the
        ' procedure end up as one area with repeated fields rather than separate areas. Columns
        ' without a case are skipped.
        For i2 = 0 To MyTable.Rows.Count - 1 Step 1
            For i As Integer = 0 To MyTable.Columns.Count - 1 Step 1
                Select Case MyTable.Columns(i).ColumnName

                    ' The second address block (street, postcode, town, nation) is placed in the
                    ' title bucket ahead of the internet and payment-type fields, following the
                    ' procedure's column order.
                    Case "STRASSE_LI" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For      ' 86 Adresse, Straße
                    Case "PLZ_LI" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For         ' 87 Adresse, PLZ
                    Case "ORT_LI" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For         ' 88 Adresse, Ort
                    Case "T_NATIONEN_LILANG" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For      ' 89 Adresse, Nation

                    Case "INTERNET" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For                 ' 101 Adresse, Internet
                    Case "SOCIALMEDIA" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For              ' 102 Adresse, Social Media
                    Case "VOIP" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For                     ' 103 Adresse, Tel. Internet
                    Case "GEBURTSDATUM" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For             ' 104 Adresse, Geburtsdatum

                    Case "T_ZAHLART_AUSGANGSRECH_KURZ" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For ' 1473 Adresse, Zahlart Ausgang
                    Case "T_ZAHLART_EINGANGSRECH_KURZ" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For ' 1474 Adresse, Zahlart Eingang

                    Case "IST_KLEINMENGEN" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For          ' 110 Adresse, Kleinmengen
                    Case "NL_GUID_WEBFIRMA" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For         ' 111 Adresse, WebIntegration GuiID
                    Case "NL_ID_WEBFIRMA" : TitleADR_SEL = TitleADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For           ' 1880 Adresse, WebIntegration WebID

                    ' Debtor and creditor accounts, discount terms and net days go into the second
                    ' bucket, the third argument of the field area.
                    Case "KONTO_DEBITORLANG" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For        ' 113 Adresse, Kontonummer Debitor
                    Case "KONTO_KREDITORLANG" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For        ' 114 Adresse, Kontonummer Kreditor
                    Case "FIBU_DEBITORKONTO" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For         ' 115 Adresse, FiBu ID Debitor
                    Case "FIBU_KREDITORKONTO" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For        ' 116 Adresse, FiBu ID Kreditor
                    Case "SKONTOTAGE1" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For              ' 118 Adresse, Skontotage 1
                    Case "SKONTO1" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For                  ' 119 Adresse, Skonto 1
                    Case "SKONTOTAGE2" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For              ' 120 Adresse, Skontotage 2
                    Case "SKONTO2" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For                  ' 121 Adresse, Skonto 2
                    Case "NETTOTAGE" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For                ' 122 Adresse, Nettotage

                    ' Tax identifiers sit in the same bucket as the accounting fields, so they
                    ' appear in the same column of the area.
                    Case "STEUERNUMMER" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For             ' 710 Adresse, Steuernummer
                    Case "UID_NUMMER" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For               ' 711 Adresse, USTID Nummer
                    Case "DUNS_NUMMER" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For             ' 4276 Adresse, D-U-N-S Nummer

                    Case "T_MWST_KURZ" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For              ' 712 Adresse, Ausgewiesene MwSt-Kurz
                    Case "T_KAT_PREISE_KURZ" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For      ' 842 Adresse, Preiskategorie Kurz
                    Case "T_WAEHRUNG_KURZ" : restADR_SEL = restADR_SEL & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For          ' 3312 Adresse, Währung
                End Select
            Next
        Next

        ' The section and its separator are added only when at least one of the two buckets holds
        ' text; when the procedure returns no rows, both stay "" and nothing is added.
        If Not (TitleADR_SEL & restADR_SEL) = "" Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddFieldArea(lcollKONTROLLMELDUNGEN2("169"), TitleADR_SEL, restADR_SEL, "")
        End If

        ' The free-field area is placed after the additional address data although its buckets
        ' were filled while reading the main row. Its title uses key 1372 from the first
        ' collection, with rest2 (relations and free dates) as the second argument and
        ' TitleFREITEXT (free texts and numbers) as the third.
        If Not (rest2 & TitleFREITEXT) = "" Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddFieldArea(lcollKONTROLLMELDUNGEN("1372"), rest2, TitleFREITEXT, "")
        End If


        ' *******************************************************************************************
        ' wfp_VW_ADR_ANSPRECH (Ansprechpartner)
        ' *******************************************************************************************
        ' *******************************************************************************************
        MyTable = C_Data.Table("wfp_ADR_ANSPRECH_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))


        ' Caption collection for the contact persons. The section title uses key 19 from the first
        ' collection, even though this list contains 19 as well.
        Dim lcollKONTROLLMELDUNGEN3 As Collection = C_Loc.LoadColString(1,
                  "19, 73, 97, 99, 100, 166, 1006, 1007, 3789", "")

        ' Iterates from the last column down because columns are removed inside the loop. The loop
        ' bound is fixed when the loop starts: with columns NUMMER, X, VORNAME, a forward pass
        ' that removes X at index 1 would shift VORNAME to index 1 and then fail reading index 2;
        ' going downward, each removal only affects indexes already visited.
        For i As Integer = MyTable.Columns.Count - 1 To 0 Step -1
            ' The column reference is taken before a possible Remove, so the caption assignments
            ' work on the same object the Select Case tested.
            Dim column = MyTable.Columns(i)
            Select Case column.ColumnName

                ' Namensbezeichnungen Loginwerte Ansprechpartner VCM
                Case "NUMMER" : column.Caption = lcollKONTROLLMELDUNGEN3("73")
                Case "VORNAME" : column.Caption = lcollKONTROLLMELDUNGEN3("1006")
                Case "Name" : column.Caption = lcollKONTROLLMELDUNGEN3("1007")
                Case "TELEFON" : column.Caption = lcollKONTROLLMELDUNGEN3("97")
                Case "TELEFAX" : column.Caption = lcollKONTROLLMELDUNGEN3("3789")
                Case "MOBIL" : column.Caption = lcollKONTROLLMELDUNGEN3("99")
                Case "EMAIL" : column.Caption = lcollKONTROLLMELDUNGEN3("100")
                Case "BEMERKUNG" : column.Caption = lcollKONTROLLMELDUNGEN3("166")
                ' Every column without a caption case is removed, so the card shows only the
                ' listed contact fields; a new field needs a case here or it is dropped before
                ' rendering.
                Case Else : MyTable.Columns.Remove(column.ColumnName)
            End Select
        Next

        ' The card receives the pruned table itself, so both its columns and their captions come
        ' from the steps above. No separator or card is added when the procedure returns no rows.
        If Not MyTable.Rows.Count = 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddCard(lcollKONTROLLMELDUNGEN("19"), MyTable)
        End If


        ' *******************************************************************************************
        ' wfp_VW_ADR_ZUGEORDADR (Zugeordnete Adressen)
        ' *******************************************************************************************
        ' *******************************************************************************************
        MyTable = C_Data.Table("wfp_ADR_ZUGEORDADR_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))

        ' Caption collection for the assigned addresses; key 1021 serves as the section title and
        ' keys 2357 to 2363 label the contact columns, which differ from the contact-person
        ' captions used above.
        Dim lcollKONTROLLMELDUNGEN4 As Collection = C_Loc.LoadColString(1,
                  "1000, 1003, 1021, 2357, 2358, 2359, 2360, 2361, 2362, 2363", "")

        ' Same downward prune as the contact section: only the listed columns survive into the
        ' card.
        For i As Integer = MyTable.Columns.Count - 1 To 0 Step -1
            Dim column = MyTable.Columns(i)
            Select Case column.ColumnName
                ' Namensbezeichnungen Loginwerte Zugeordnete Adressen VCM
                Case "NUMMER" : column.Caption = lcollKONTROLLMELDUNGEN4("1000")
                Case "KURZBEZEICHNUNG" : column.Caption = lcollKONTROLLMELDUNGEN4("1003")
                Case "VORNAME" : column.Caption = lcollKONTROLLMELDUNGEN4("2357")
                Case "NAME" : column.Caption = lcollKONTROLLMELDUNGEN4("2358")
                Case "TELEFON" : column.Caption = lcollKONTROLLMELDUNGEN4("2359")
                Case "TELEFAX" : column.Caption = lcollKONTROLLMELDUNGEN4("2360")
                Case "MOBIL" : column.Caption = lcollKONTROLLMELDUNGEN4("2361")
                Case "EMAIL" : column.Caption = lcollKONTROLLMELDUNGEN4("2362")
                Case "BEMERKUNG" : column.Caption = lcollKONTROLLMELDUNGEN4("2363")
                Case Else : MyTable.Columns.Remove(column.ColumnName)
            End Select
        Next

        ' The title comes from lcollKONTROLLMELDUNGEN4, unlike the contact section, which takes
        ' its title from the first collection.
        If Not MyTable.Rows.Count = 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddCard(lcollKONTROLLMELDUNGEN4("1021"), MyTable)
        End If


        ' *******************************************************************************************
        ' wfp_ADR_BANK_SEL ()
        ' *******************************************************************************************
        ' *******************************************************************************************

        MyTable = C_Data.Table("wfp_ADR_BANK_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))

        ' Caption collection for bank connections; key 20 is the card title and 172 and 173 label
        ' the formatted validity dates.
        Dim lcollKONTROLLMELDUNGEN5 As Collection =
            C_Loc.LoadColString(1, " 20, 66, 67, 68, 70, 172, 173, 174, 176, 177, 987, 1476", "")

        ' Text columns for the validity dates. They are appended after every column the procedure
        ' returned, so in the table's column order they come last.
        Dim DateFormat_T_ADR_ANSPRECH_DAT_VON As DataColumn = New DataColumn("Formatted_DAT_VON", GetType(String))
        Dim DateFormat_T_ADR_ANSPRECH_DAT_BIS As DataColumn = New DataColumn("Formatted_DAT_BIS", GetType(String))

        ' Added before the pruning loop so that loop sees them and keeps them through their
        ' caption cases, while the original DAT_VON and DAT_BIS columns fall to Case Else and are
        ' removed.
        MyTable.Columns.Add(DateFormat_T_ADR_ANSPRECH_DAT_VON)
        MyTable.Columns.Add(DateFormat_T_ADR_ANSPRECH_DAT_BIS)

        ' Copies each date as a short date string in the current culture. A DBNull date leaves the
        ' formatted cell DBNull as well. The procedure must return DAT_VON and DAT_BIS, since
        ' reading a missing column by name throws an ArgumentException.
        For Each MyTableRowADR_WORKFLOW As DataRow In MyTable.Rows
            If Not MyTableRowADR_WORKFLOW("DAT_VON") Is DBNull.Value Then
                MyTableRowADR_WORKFLOW("Formatted_DAT_VON") = CType(MyTableRowADR_WORKFLOW("DAT_VON"), Date).ToShortDateString()
            End If
            If Not MyTableRowADR_WORKFLOW("DAT_BIS") Is DBNull.Value Then
                MyTableRowADR_WORKFLOW("Formatted_DAT_BIS") = CType(MyTableRowADR_WORKFLOW("DAT_BIS"), Date).ToShortDateString()
            End If
        Next

        ' Runs after the formatting loop on purpose: it removes DAT_VON and DAT_BIS, so swapping
        ' the two loops would make the formatting read columns that no longer exist.
        For i As Integer = MyTable.Columns.Count - 1 To 0 Step -1
            Dim column = MyTable.Columns(i)
            Select Case column.ColumnName

                ' Namensbezeichnungen Loginwerte Bankverbindungen VCM
                Case "T_BLZNUMMER" : column.Caption = lcollKONTROLLMELDUNGEN5("177")
                Case "T_BLZLANG" : column.Caption = lcollKONTROLLMELDUNGEN5("176")
                Case "BIC" : column.Caption = lcollKONTROLLMELDUNGEN5("66")
                Case "KONTO" : column.Caption = lcollKONTROLLMELDUNGEN5("67")
                Case "IBAN" : column.Caption = lcollKONTROLLMELDUNGEN5("68")
                Case "BEMERKUNG" : column.Caption = lcollKONTROLLMELDUNGEN5("174")
                Case "KONTOINHABER" : column.Caption = lcollKONTROLLMELDUNGEN5("70")
                Case "MANDAT_NR" : column.Caption = lcollKONTROLLMELDUNGEN5("987")
                Case "GLAUBIGER_ID" : column.Caption = lcollKONTROLLMELDUNGEN5("1476")
                Case "Formatted_DAT_VON" : column.Caption = lcollKONTROLLMELDUNGEN5("172")
                Case "Formatted_DAT_BIS" : column.Caption = lcollKONTROLLMELDUNGEN5("173")
                ' Uses the DataColumn overload of Remove; the other sections pass the column name,
                ' and both forms drop the same column.
                Case Else : MyTable.Columns.Remove(MyTable.Columns(i))
            End Select
        Next

        ' The bank card is added only when the procedure returned at least one row.
        If Not MyTable.Rows.Count = 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddCard(lcollKONTROLLMELDUNGEN5("20"), MyTable)
        End If

        ' *******************************************************************************************
        ' wfp_T_ADR_ANSPRECH (Kategorien)
        ' *******************************************************************************************
        ' *******************************************************************************************

        Dim KategorienListe As New List(Of String)

        ' Collects the LANG text of the categories returned for this address. Rows whose ADR_KATID
        ' is DBNull are skipped, so only rows with a category ID contribute to the list.
        For Each ADR_KATEGORIE_row As DataRow In C_Data.Table("wfp_T_KAT_ADRESS_SEL", C_Data.ParBindInt32("ID_ADR", IdItem)).Rows
            If Not IsDBNull(ADR_KATEGORIE_row("ADR_KATID")) Then
                ' ToString turns a DBNull LANG into "", so a category without a long text adds an
                ' empty entry rather than being skipped.
                KategorienListe.Add(ADR_KATEGORIE_row("LANG").ToString)
            End If
        Next

        ' The category list is added with the title from key 359 of the first collection, and only
        ' when at least one entry was collected.
        If KategorienListe.Count > 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddTextArray(lcollKONTROLLMELDUNGEN("359"), KategorienListe)
        End If

        ' *******************************************************************************************
        ' wfp_ADR_WB_SEL
        ' *******************************************************************************************
        ' *******************************************************************************************

        Dim lcollKONTROLLMELDUNGEN_WB As Collection =
                C_Loc.LoadColString(1,
                "22, 44, 46, 47, 48, 49, 50, 51, 52, 53, 106, 107, 301, 302, 303, 304, 305, 306, 307, 308, 309, 310, 620, 2815", "")

        ' Two buckets for the association data: ADR_WB_TitleADR_WB holds area, membership, place
        ' and responsibility fields, and ADR_WB_rest holds board, distribution, funding
        ' eligibility and contribution billing fields.
        Dim ADR_WB_TitleADR_WB As String = ""
        Dim ADR_WB_rest As String = ""


        ' The caption collection was loaded before this query; the order of the two does not
        ' matter, since captions are applied only after both exist.
        MyTable = C_Data.Table("wfp_ADR_WB_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))

        ' DATUM_EINTRITT, DATUM_AUSTRITT and BEMERKUNG get captions here, but the rendering loop
        ' below has no case for them, so only the columns named there appear in the area.
        For i As Integer = 0 To MyTable.Columns.Count - 1 Step 1
            Select Case MyTable.Columns(i).ColumnName
                ' Namensbezeichnungen Loginwerte WBV
                Case "DATUM_EINTRITT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("301")          ' Adresse, WBV/Eintritt
                Case "DATUM_AUSTRITT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("302")          ' Adresse, WBV/Austritt
                Case "FLAECHE_WALD" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("303")           ' Adresse, Waldfläche
                Case "FLAECHE_GESAMT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("304")         ' Adresse, Gesamtfläche
                Case "HAUSNAME" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("305")               ' Adresse, Mitglied/Hausname
                Case "ORTSVERBAND" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("306")            ' Adresse, Ortsverband
                Case "T_MITGLIEDSARTKURZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("307")     ' Adresse, Mitgliedsart
                Case "AUSTRITTSGRUND" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("308")          ' Adresse, Austrittsgrund
                Case "T_EIGENTUMSARTKURZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("309")     ' Adresse, Eigentumsart
                Case "ADR_WBFBGNR" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("44")
                Case "T_ORTSVERBAND_WBV_KURZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("2815")
                Case "BEMERKUNG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("310")              ' Adresse, Wieviel Eigentümer
                Case "ZUS_FORSTAMT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("46")           ' Adresse, Zuständigkeit Forstamt
                Case "ZUS_REVIER" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("47")             ' Adresse, Zuständigkeit Revier
                Case "OBMANN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("48")                 ' Adresse, Vorstand Obmann
                Case "OBMANN_STV" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("49")             ' Adresse, Vorstand Obmann Stv
                Case "VORSTAND" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("50")               ' Adresse, Vorstand Vorstand
                Case "VERTEILER1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("51")             ' Adresse, Verteiler
                Case "VERTEILER2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("52")             ' Adresse, Verteiler 2
                Case "VERTEILER3" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("53")             ' Adresse, Verteiler 3
                Case "FOERDERFAEHIG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("620")         ' Adresse, Förderfähig
                Case "IST_BANKEINZUG_BEITRAG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("106") ' Adresse, Bankeinzug Beitrag 
                Case "IST_RECHNUNG_BEITRAG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_WB("107")  ' Adresse, Rechnung Beitrag 
            End Select
        Next
        ' No Continue For is needed here because the Select Case ends the iteration anyway. As in
        ' the other field areas, every row's values are appended into the same two buckets.
        For i2 = 0 To MyTable.Rows.Count - 1 Step 1
            For i As Integer = 0 To MyTable.Columns.Count - 1 Step 1
                Select Case MyTable.Columns(i).ColumnName
                    ' Namensbezeichnungen Loginwerte WBV
                    Case "FLAECHE_WALD" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "FLAECHE_GESAMT" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "HAUSNAME" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) ' Adresse, Mitglied/Hausname
                    Case "ORTSVERBAND" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "T_MITGLIEDSARTKURZ" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "AUSTRITTSGRUND" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "T_EIGENTUMSARTKURZ" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "ADR_WBFBGNR" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "T_ORTSVERBAND_WBV_KURZ" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "ZUS_FORSTAMT" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "ZUS_REVIER" : ADR_WB_TitleADR_WB = ADR_WB_TitleADR_WB & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    ' Board positions, distribution lists, funding eligibility and contribution
                    ' billing flags form the second column. Boolean values appear as their
                    ' ToString text, for example True or False.
                    Case "OBMANN" : ADR_WB_rest = ADR_WB_rest & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "OBMANN_STV" : ADR_WB_rest = ADR_WB_rest & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "VORSTAND" : ADR_WB_rest = ADR_WB_rest & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "VERTEILER1" : ADR_WB_rest = ADR_WB_rest & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "VERTEILER2" : ADR_WB_rest = ADR_WB_rest & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "VERTEILER3" : ADR_WB_rest = ADR_WB_rest & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "FOERDERFAEHIG" : ADR_WB_rest = ADR_WB_rest & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "IST_BANKEINZUG_BEITRAG" : ADR_WB_rest = ADR_WB_rest & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                    Case "IST_RECHNUNG_BEITRAG" : ADR_WB_rest = ADR_WB_rest & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                End Select
            Next
        Next

        ' The association area and its separator are added only when at least one bucket holds
        ' text; its title uses key 22 of lcollKONTROLLMELDUNGEN_WB.
        If Not (ADR_WB_TitleADR_WB & ADR_WB_rest) = "" Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddFieldArea(lcollKONTROLLMELDUNGEN_WB("22"), ADR_WB_TitleADR_WB, ADR_WB_rest, "")
        End If

        ' *******************************************************************************************
        ' Zertifizierung 
        ' *******************************************************************************************
        ' *******************************************************************************************
        MyTable = C_Data.Table("SELECT ISNULL(ADR_ZERT.NUMMER,'') NUMMER ,  ISNULL(CONVERT( NVARCHAR(50),ADR_ZERT.DAT_VON),'') DAT_VON , ISNULL(T_ZERT_ART.KURZ,T_ZERT_ART.LANG) ART FROM ADR_ZERT " &
                " left join T_ZERT_ART on T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
                " WHERE  ADR_ZERT.ID_ADR =0" & IdItem)

        C_Loc.LoadColString(1, " 33, 34, 196", "")

        ' Captions come from lcollKONTROLLMELDUNGEN, loaded at the top, whose list contains 33,
        ' 34, 196 and the title key 24. The query already wraps NUMMER and DAT_VON in ISNULL, so
        ' both show "" instead of DBNull. DAT_VON is converted to text on the server, so it
        ' follows SQL Server's default conversion format rather than ToShortDateString. ART
        ' prefers KURZ over LANG, unlike the other lookups here.
        For i As Integer = 0 To MyTable.Columns.Count - 1 Step 1
            Select Case MyTable.Columns(i).ColumnName
                ' Namensbezeichnungen Loginwerte Zertifizierungen
                Case "NUMMER" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("34")    ' Zertifizierungen, Nummer
                Case "DAT_VON" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("196")  ' Zertifizierungen, Datum von
                Case "ART" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN("33")       ' Zertifizierungen, Art
            End Select
        Next

        ' No columns are removed in this section, so the card shows exactly the three columns of
        ' the SELECT.
        If Not MyTable.Rows.Count = 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddCard(lcollKONTROLLMELDUNGEN("24"), MyTable)
        End If

        ' *******************************************************************************************
        ' wfp_ADR_BEITRAEGE_SEL  Beitraege
        ' *******************************************************************************************
        ' *******************************************************************************************

        MyTable = C_Data.Table("wfp_ADR_BEITRAEGE_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))

        ' Caption collection for contributions; key 25 is the card title and 2875 and 627 label
        ' the formatted minimum and total amounts.
        Dim lcollBEITRAEGE As Collection =
                C_Loc.LoadColString(1, " 25, 128, 129, 130, 131, 132, 133, 303, 627, 2875 ", "")

        ' Text columns for the two amounts; they are added before pruning so their caption cases
        ' keep them, while MIN_BEITRAG and SUM_BEITRAG themselves are dropped by Case Else.
        MyTable.Columns.Add(New DataColumn("Formatted_MIN_BEITRAG", GetType(String)))
        MyTable.Columns.Add(New DataColumn("Formatted_SUM_BEITRAG", GetType(String)))

        ' Formats each amount with exactly two decimals in the current culture: 7.1 becomes
        ' "7.10", 1234.567 becomes "1234.57", and under a culture with a comma separator 7.1
        ' becomes "7,10". A DBNull amount leaves the formatted cell DBNull.
        For Each dtRow As DataRow In MyTable.Rows
            If Not dtRow("MIN_BEITRAG") Is DBNull.Value Then
                ' DirectCast needs the cell to hold a Decimal; a column returned as Double or
                ' Integer would throw an InvalidCastException here instead of being converted.
                dtRow("Formatted_MIN_BEITRAG") = DirectCast(dtRow("MIN_BEITRAG"), Decimal).ToString("0.00")
            End If

            If Not dtRow("SUM_BEITRAG") Is DBNull.Value Then
                dtRow("Formatted_SUM_BEITRAG") = DirectCast(dtRow("SUM_BEITRAG"), Decimal).ToString("0.00")
            End If
        Next

        ' Downward prune as in the other card sections. All columns except the seven source
        ' columns and the two formatted amounts are removed, so the raw amounts never reach the
        ' card.
        With MyTable
            For i As Integer = .Columns.Count - 1 To 0 Step -1
                Dim column = .Columns(i).ColumnName
                Select Case column

                    ' Namensbezeichnungen Loginwerte Beiträge
                    Case "FIXBEITRAG" : MyTable.Columns(i).Caption = lcollBEITRAEGE("128")        ' Beitraege, Fixum
                    Case "FLAECHE_WALD" : MyTable.Columns(i).Caption = lcollBEITRAEGE("303")      ' Beitraege, Waldfläche
                    Case "FLACHE" : MyTable.Columns(i).Caption = lcollBEITRAEGE("129")            ' Beitraege, Fläche
                    Case "WEITERE" : MyTable.Columns(i).Caption = lcollBEITRAEGE("130")           ' Beitraege, Minimum
                    Case "ANGEFANGENE" : MyTable.Columns(i).Caption = lcollBEITRAEGE("131")       ' Beitraege, ha
                    Case "FLACHENBEIRTRAG" : MyTable.Columns(i).Caption = lcollBEITRAEGE("132")   ' Beitraege, je ha
                    Case "BEITRAG_TYPLANG" : MyTable.Columns(i).Caption = lcollBEITRAEGE("133")   ' Beitraege, Summe Beitraege 
                    Case "Formatted_MIN_BEITRAG" : MyTable.Columns(i).Caption = lcollBEITRAEGE("2875")
                    Case "Formatted_SUM_BEITRAG" : MyTable.Columns(i).Caption = lcollBEITRAEGE("627")
                    Case Else : MyTable.Columns.Remove(.Columns(i))
                End Select
            Next
        End With

        ' The contribution card is added only when the procedure returned rows.
        If MyTable.Rows.Count > 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddCard(lcollBEITRAEGE("25"), MyTable)
        End If


        ' *******************************************************************************************
        ' wfp_VW_ADR_GEBUEHREN_FBG    Gebuehren FBG
        ' *******************************************************************************************
        ' *******************************************************************************************

        MyTable = C_Data.Table("wfp_ADR_GEBUHREN_FBG_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))

        ' Caption collection for fees; key 171 is the card title and 198 to 200 label the three
        ' kept columns.
        Dim lcollKONTROLLMELDUNGEN_GEBUEHREN_FBG As Collection =
                C_Loc.LoadColString(1, " 171, 198, 199, 200 ", "")

        ' Keeps only NAME, WERT and KENNZEICHEN. WERT is passed unformatted, so its digits and
        ' separator follow the cell's ToString rather than the two-decimal format used for
        ' contributions.
        With MyTable
            For i As Integer = .Columns.Count - 1 To 0 Step -1
                Dim column = .Columns(i).ColumnName
                Select Case column
                    ' Namensbezeichnungen Loginwerte Gebühr FBG
                    Case "NAME" : .Columns(i).Caption = lcollKONTROLLMELDUNGEN_GEBUEHREN_FBG("198")      ' Gebühr FBG, Name
                    Case "WERT" : .Columns(i).Caption = lcollKONTROLLMELDUNGEN_GEBUEHREN_FBG("199")      ' Gebühr FBG, Wert
                    Case "KENNZEICHEN" : .Columns(i).Caption = lcollKONTROLLMELDUNGEN_GEBUEHREN_FBG("200")      ' Gebühr FBG, Kennzeichen

                    Case Else : MyTable.Columns.Remove(.Columns(i))
                End Select
            Next
        End With

        ' The fee card is added only when rows exist.
        If MyTable.Rows.Count > 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddCard(lcollKONTROLLMELDUNGEN_GEBUEHREN_FBG("171"), MyTable)
        End If


        ' *******************************************************************************************
        ' wfp_VW_ADR_JOURNAL (Aktivitäten)         'beide übernommen
        ' *******************************************************************************************
        ' *******************************************************************************************
        MyTable = C_Data.Table("select isnull(T_KAT_JOURNAL.LANG,T_KAT_JOURNAL.KURZ) KATEGORIE , left(ADR_JOURNAL.BETREFF,50) BETREFF , ADR_JOURNAL.TIME_FROM, ADR_JOURNAL.TIME_TO" &
                               " from ADR_JOURNAL  " &
                               " left join T_KAT_JOURNAL on T_KAT_JOURNAL.ID = ADR_JOURNAL.ID_T_KAT_JOURNAL " &
                               " WHERE ADR_JOURNAL.ID_ADR = 0" & IdItem)

        ' The journal query cuts BETREFF to its first 50 characters on the server. Its WHERE
        ' clause uses the same "0" prefix as the main query, so IdItem 42 becomes "= 042".
        ' Captions for the four columns come from this collection, while the table title uses key
        ' 26 of the first collection.
        Dim lcollKONTROLLMELDUNGEN6 As Collection =
            C_Loc.LoadColString(1, "54, 55, 56, 59", "")

        ' No column is removed here, since the SELECT returns only these four. TIME_FROM and
        ' TIME_TO keep their original type and are not converted to short-date strings.
        For i As Integer = 0 To MyTable.Columns.Count - 1 Step 1
            Dim column = MyTable.Columns(i).ColumnName
            Select Case column

                ' Namensbezeichnungen Loginwerte Journal
                Case "KATEGORIE" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN6("59")         ' Journal, Kategorie
                Case "BETREFF" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN6("56")           ' Journal, Bezeichnung
                Case "TIME_FROM" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN6("54")         ' Journal, von
                Case "TIME_TO" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN6("55")           ' Journl, bis
            End Select
        Next

        ' Rendered through htmlContent_AddTable rather than htmlContent_AddCard, as are the
        ' workflow documents, parcel and quasator sections.
        If Not MyTable.Rows.Count = 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddTable(lcollKONTROLLMELDUNGEN("26"), MyTable)
        End If

        ' *******************************************************************************************
        ' 2.4.2.8.  wfp_ADR_DOKUMENTE_SEL ()
        ' *******************************************************************************************
        ' *******************************************************************************************
        MyTable = C_Data.Table("wfp_ADR_DOKUMENTE_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))

        ' Two collections are loaded for the same key 27, with first argument 1 and 2: the one
        ' from 2 supplies the column header and the one from 1 supplies the card title.
        Dim lcollKONTROLLMELDUNGEN_DOKUMENTE As Collection =
                 C_Loc.LoadColString(1,
                "27", "")

        Dim lcollKONTROLLMELDUNGEN_DOKUMENTE_UEBERSCHRIFT As Collection =
             C_Loc.LoadColString(2,
            "27", "")

        ' Only the DOKUMENT column survives, so the card lists one value per row.
        For i As Integer = MyTable.Columns.Count - 1 To 0 Step -1
            Dim column = MyTable.Columns(i)
            Select Case column.ColumnName
                ' Namensbezeichnungen Loginwerte Dokumente VCM
                Case "DOKUMENT" : column.Caption = lcollKONTROLLMELDUNGEN_DOKUMENTE_UEBERSCHRIFT("27")  ' Dokumente, Dokumente
                Case Else : MyTable.Columns.Remove(column.ColumnName)
            End Select
        Next

        ' The document card is added only when rows exist.
        If MyTable.Rows.Count > 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddCard(lcollKONTROLLMELDUNGEN_DOKUMENTE("27"), MyTable)
        End If

        ' *******************************************************************************************
        ' wfp_VW_ADR_DOCUMENTS, Vertrag Dokumente und Verweise (Workflow Dokumente)
        ' *******************************************************************************************
        ' *******************************************************************************************
        Dim SQLspAdrDokumente As String = C_Optionen.GetText("SQLspAdrDokumente")
        ' The procedure name comes from an option value; an empty option falls back to
        ' wfp_ADR_WFP32_DOCUMENTE_SEL. Any procedure named there must accept ID_ADR and
        ' ID_ACL_USER and return the date columns read below, or the formatting loop throws when
        ' it reads a missing column.
        If SQLspAdrDokumente = "" Then SQLspAdrDokumente = "wfp_ADR_WFP32_DOCUMENTE_SEL"

        ' Besides the address ID, the current user's ACL ID from C_SharedData is bound, so the
        ' rows returned depend on who is logged in.
        MyTable = C_Data.Table(SQLspAdrDokumente, C_Data.ParBindInt32("ID_ADR", IdItem), C_Data.ParBindInt32("ID_ACL_USER", C_SharedData.ID_ACL))

        Dim lcollKONTROLLMELDUNGEN_Workflow_Dokumente As Collection =
                C_Loc.LoadColString(1,
               "28, 314, 315, 316, 358, 602, 603, 612, 4154, 4155, 4156, 4157", "")

        ' Four text columns receive the formatted dates; they sit after the procedure's own
        ' columns and are kept by their caption cases, while the raw date columns are pruned.
        Dim DateFormat_ADR_WORKFLOW_DATUM As DataColumn = New DataColumn("Formatted_DATUM", GetType(String))
        Dim DateFormat_ADR_WORKFLOW_NETTOZAHLDATUM As DataColumn = New DataColumn("Formatted_NETTOZAHLDATUM", GetType(String))
        Dim DateFormat_ADR_WORKFLOW_ERSTES_ZAHLDATUM As DataColumn = New DataColumn("Formatted_ERSTES_ZAHLDATUM", GetType(String))
        Dim DateFormat_ADR_WORKFLOW_LETZTES_ZAHLDATUM As DataColumn = New DataColumn("Formatted_LETZTES_ZAHLDATUM", GetType(String))

        MyTable.Columns.Add(DateFormat_ADR_WORKFLOW_DATUM)
        MyTable.Columns.Add(DateFormat_ADR_WORKFLOW_NETTOZAHLDATUM)
        MyTable.Columns.Add(DateFormat_ADR_WORKFLOW_ERSTES_ZAHLDATUM)
        MyTable.Columns.Add(DateFormat_ADR_WORKFLOW_LETZTES_ZAHLDATUM)

        ' Converts each non-null date to a short date string in the current culture, leaving
        ' DBNull where the source is DBNull. This must run before the pruning loop, which removes
        ' DATUM, NETTOZAHLDATUM, ERSTES_ZAHLDATUM and LETZTES_ZAHLDATUM.
        For Each MyTableRowADR_WORKFLOW As DataRow In MyTable.Rows
            If Not MyTableRowADR_WORKFLOW("DATUM") Is DBNull.Value Then
                MyTableRowADR_WORKFLOW("Formatted_DATUM") = CType(MyTableRowADR_WORKFLOW("DATUM"), Date).ToShortDateString()
            End If
            If Not MyTableRowADR_WORKFLOW("NETTOZAHLDATUM") Is DBNull.Value Then
                MyTableRowADR_WORKFLOW("Formatted_NETTOZAHLDATUM") = CType(MyTableRowADR_WORKFLOW("NETTOZAHLDATUM"), Date).ToShortDateString()
            End If
            If Not MyTableRowADR_WORKFLOW("ERSTES_ZAHLDATUM") Is DBNull.Value Then
                MyTableRowADR_WORKFLOW("Formatted_ERSTES_ZAHLDATUM") = CType(MyTableRowADR_WORKFLOW("ERSTES_ZAHLDATUM"), Date).ToShortDateString()
            End If
            If Not MyTableRowADR_WORKFLOW("LETZTES_ZAHLDATUM") Is DBNull.Value Then
                MyTableRowADR_WORKFLOW("Formatted_LETZTES_ZAHLDATUM") = CType(MyTableRowADR_WORKFLOW("LETZTES_ZAHLDATUM"), Date).ToShortDateString()
            End If
        Next

        ' Keeps type, formatted date, number, remark, contract, file name, the two amounts and the
        ' three payment dates; every other column is removed before the table is rendered.
        For i As Integer = MyTable.Columns.Count - 1 To 0 Step -1
            Dim column = MyTable.Columns(i)
            Select Case column.ColumnName
                ' Namensbezeichnungen Loginwerte Workflow allgemein VCM
                Case "ART" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("314")                ' Workflow allgemein, Art
                Case "Formatted_DATUM" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("315")    ' Workflow allgemein, Datum
                Case "DOC_NUMMER" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("316")         ' Workflow allgemein, Nummer
                Case "BEMERKUNG" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("358")          ' Workflow allgemein, Bezeichnung
                Case "VERTRAG" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("602")            ' Dokumente, Vertrag
                Case "DOC_FILENAME" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("612")       ' Dokumente, Pfad
                ' Namensbezeichnungen Loginwerte Workflow (allgemein Belege)
                Case "BRUTTOZAHLBETRAG" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("4154")   ' Workflow allgemein, Zahlbetrag
                Case "Formatted_NETTOZAHLDATUM" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("4155") ' Workflow allgemein, Fällig am
                Case "ZAHLBETRAG" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("603")         ' Workflow allgemein, Netto ohne Skonto
                Case "Formatted_ERSTES_ZAHLDATUM" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("4156")               ' Workflow allgemein, Erste Zahlung
                Case "Formatted_LETZTES_ZAHLDATUM" : column.Caption = lcollKONTROLLMELDUNGEN_Workflow_Dokumente("4157")               ' Workflow allgemein, Letzte Zahlung

                Case Else : MyTable.Columns.Remove(MyTable.Columns(i))
            End Select
        Next

        ' The title comes from key 28 and the section is added only when the procedure returned
        ' rows.
        If MyTable.Rows.Count > 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddTable(lcollKONTROLLMELDUNGEN_Workflow_Dokumente("28"), MyTable)
        End If

        ' *******************************************************************************************
        ' wfp_VW_ADR_T_GEMARKUNG (Gemarkungen)                                     'Übernommen
        ' *******************************************************************************************
        ' *******************************************************************************************
        MyTable = C_Data.Table("wfp_ADR_GEMARKUNGEN_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))

        ' Caption collection for parcel data; key 366 is the table title.
        Dim lcollKONTROLLMELDUNGEN_GEMARKUNGEN As Collection =
               C_Loc.LoadColString(1, "6, 165, 324, 325, 328, 329, 330, 366, 611, 616, 617, 618, 619, 922, 923, 924, 925, 2930, 2931, 3177", "")

        ' Keeps the owner, share, administrative and land-registry columns listed below and
        ' removes the rest. ANTEIL_PERCENT and HEKTAR are passed with their original values, with
        ' no formatting applied here.
        For i As Integer = MyTable.Columns.Count - 1 To 0 Step -1
            Dim column = MyTable.Columns(i)
            Select Case column.ColumnName
                ' Namensbezeichnungen Loginwerte Gemarkungen VCM
                Case "WALDBESITZER" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("611")     ' Gemarkungsdaten, Waldbesitzer
                Case "ANTEIL_REST" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("2930")        ' Gemarkungsdaten, Anteil Rest
                Case "ANTEIL_PERCENT" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("2931")     ' Gemarkungsdaten, Anteil Prozent
                Case "ACL_KURZ" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("6")              ' Gemarkungsdaten, Verband
                Case "T_NATIONEN_KURZ" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("618")          ' Gemarkungsdaten, Nation
                Case "T_BUNDESLAND_KURZ" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("616")        ' Gemarkungsdaten, Bundesland
                Case "T_LANDKREIS_NUMMER" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("617")       ' Gemarkungsdaten, Landkreis Nr
                Case "GEMEINDESCHLUESSEL" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("924")       ' Gemarkungsdaten, Gemeindeschlüssel
                Case "GEMEINDE" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("619")          ' Gemarkungsdaten, Gemeinde
                Case "GEMARKUNGSKENNZAHL" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("925")    ' Gemarkungsdaten, Gemarkungsznr
                Case "GEMARKUNG" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("328")         ' Gemarkungsdaten, Gemarkung
                Case "FLUR" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("3177")                 ' Gemarkungsdaten, Flur
                Case "ZAEHLER" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("922")           ' Gemarkungsdaten, Zähler
                Case "NENNER" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("923")              ' Gemarkungsdaten, Nenner
                Case "FLURSTUECK" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("329")     ' Gemarkungsdaten, Flurstück
                Case "PARZELLE" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("330")              ' Gemarkungsdaten, Parzelle
                Case "ORTSNAME" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("324")     ' Gemarkungsdaten, Ortsname
                Case "HEKTAR" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("325")    ' Gemarkungsdaten,  Hektar
                Case "UNZULASSIG" : column.Caption = lcollKONTROLLMELDUNGEN_GEMARKUNGEN("165")          ' Gemarkungsdaten, Unzulässig
                Case Else : MyTable.Columns.Remove(column.ColumnName)
            End Select
        Next
        ' The parcel table is added only when rows exist.
        If Not MyTable.Rows.Count = 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddTable(lcollKONTROLLMELDUNGEN_GEMARKUNGEN("366"), MyTable)
        End If
        ' *******************************************************************************************
        ' wfp_VW_ADR_T_QUASATOR                                                     'Übernommen
        ' *******************************************************************************************
        ' *******************************************************************************************
        MyTable = C_Data.Table("wfp_ADR_T_QUASATOR_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))

        ' This collection is loaded with first argument 2 instead of 1 and supplies both the
        ' captions and the table title, key 23.
        Dim lcollKONTROLLMELDUNGEN7 As Collection =
       C_Loc.LoadColString(2, "6,23,165,317,318,319,320,321,322,323,324,325,339", "")

        ' Here column holds the name string, so Remove uses the name overload; both overloads drop
        ' the same column, and the downward loop keeps the remaining indexes valid.
        For i As Integer = MyTable.Columns.Count - 1 To 0 Step -1
            Dim column = MyTable.Columns(i).ColumnName
            Select Case column
                ' Namensbezeichnungen Loginwerte Quasatore
                Case "ACL_KURZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("6")       ' Quasatore, Verband
                Case "WO1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("317")            ' Quasatore, Teilort 1
                Case "WO2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("318")            ' Quasatore, Teilort 2
                Case "WO3" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("319")            ' Quasatore, Teilort 3
                Case "WO4" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("320")            ' Quasatore, Teilort 4
                Case "WO5" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("321")            ' Quasatore, Teilort 5
                Case "WO6" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("322")            ' Quasatore, Teilort 6
                Case "ORTSNAME" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("324")   ' Quasatore, Ortsname
                Case "LANG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("323")            ' Quasatore, Bezeichnung
                Case "HEKTAR" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("325")  ' Quasatore, Ha
                Case "UNZULASSIG" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN7("165") ' Gemarkungsdaten, Unzulässig
                Case Else : MyTable.Columns.Remove(column)
            End Select
        Next

        ' The quasator table is added only when rows exist.
        If Not MyTable.Rows.Count = 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddTable(lcollKONTROLLMELDUNGEN7("23"), MyTable)
        End If

        ' *******************************************************************************************
        ' ADR_ARB_LOHN (ARBEITSLOHN)                                              'Übernommen
        ' *******************************************************************************************
        ' *******************************************************************************************

        MyTable = C_Data.Table("wfp_ADR_ARB_LOHN_SEL",
                               C_Data.ParBindInt32("ID_ADR", IdItem),
                               C_Data.ParBindDate("BuchungsDatum", Now.Date))

        ' Wage data is requested with today's date as BuchungsDatum, so the rows returned are
        ' evaluated against the day the preview is built. Key 1612 from this collection is the
        ' section title.
        Dim lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN As Collection =
            C_Loc.LoadColString(1, "1612, 1610, 1611, 1585, 1586, 1587, 1588, 1589, 1600, 1601, 1602, 1603, 1604, 1590, 1591, 1592, 1593, 1594, 1595, 1596, 1597, 1598, 1599, 1605, 1606, 1607, 1608, 1609, 1876, 1659, 1613, 1624, 1614, 1615, 1616, 1617, 1618, 418, 1625, 1619, 1672, 1671, 1620, 1621, 1622, 4094, 4093", "")

        ' FBGArbeitsloehneZeigenTitle collects single fields (dates, free fields, time group,
        ' check-in mode), and FBGArbeitsloehneZeigen collects grouped blocks of a value with its
        ' dates, each followed by a separator.
        Dim FBGArbeitsloehneZeigenTitle As String = ""
        Dim FBGArbeitsloehneZeigen As String = ""

        ' Several date columns share one caption: every balance date uses key 1624, every start
        ' date 418 and every end date 1625. The grouped blocks below read these captions by column
        ' name, so each date column needs a case here or its default column name becomes the
        ' label.
        For i As Integer = 0 To MyTable.Columns.Count - 1 Step 1
            Select Case MyTable.Columns(i).ColumnName
                ' Namensbezeichnungen Loginwerte Arbeitslohn Daten
                Case "DATUM_EINTRITT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1610")
                Case "DATUM_AUSTRITT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1611")
                Case "FREIDATUM1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1585")
                Case "FREIDATUM2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1586")
                Case "FREIDATUM3" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1587")
                Case "FREIDATUM4" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1588")
                Case "FREIDATUM5" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1589")
                Case "FREITEXT1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1600")
                Case "FREITEXT2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1601")
                Case "FREITEXT3" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1602")
                Case "FREITEXT4" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1603")
                Case "FREITEXT5" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1604")
                Case "FREINUM1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1590")
                Case "FREINUM2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1591")
                Case "FREINUM3" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1592")
                Case "FREINUM4" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1593")
                Case "FREINUM5" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1594")
                Case "FREINUM6" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1595")
                Case "FREINUM7" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1596")
                Case "FREINUM8" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1597")
                Case "FREINUM9" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1598")
                Case "FREINUM10" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1599")
                Case "FREIBIT1" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1605")
                Case "FREIBIT2" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1606")
                Case "FREIBIT3" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1607")
                Case "FREIBIT4" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1608")
                Case "FREIBIT5" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1609")
                Case "ACL_ZEITKURZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1876")
                Case "KOMMEN_GEHEN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1659")
                Case "ADR_ARB_LOHN_FERIENGUT_GUTHABEN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1613")
                Case "DATUM_FERIEN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1624")
                Case "ADR_ARB_LOHN_UEBERZEIT_GUTHABEN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1614")
                Case "DATUM_UEBERZEIT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1624")
                Case "ADR_ARB_LOHN_DIENSTALTGESCHENK_GUTHABEN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1615")
                Case "DATUM_DIENSTALTGESCHENK" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1624")
                Case "ADR_ARB_LOHN_FREI_GUTHABEN_1_GUTHABEN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1616")
                Case "ADR_ARB_LOHN_FREI_GUTHABEN_1_DATUM_FREI_GUTHABEN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1624")
                Case "ADR_ARB_LOHN_FREI_GUTHABEN_2_GUTHABEN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1617")
                Case "ADR_ARB_LOHN_FREI_GUTHABEN_2_DATUM_FREI_GUTHABEN" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1624")
                Case "FAKTOR" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1618")
                Case "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DATUM_VON" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("418")
                Case "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DATUM_BIS" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1625")
                Case "T_KLR_MITARBEIT_FUNKT_NUMMER" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1619")
                Case "ADR_ARB_LOHN_LOHNGRUPPE_DATUM_VON" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("418")
                Case "ADR_ARB_LOHN_LOHNGRUPPE_DATUM_BIS" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1625")
                Case "ADR_ARB_LOHN_LOHNGRUPPE_KOSTENSATZ" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1672")
                Case "WARENKATALOG_NUMMER" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1671")
                Case "ADR_ARB_LOHN_FREI_WERT_1_WERT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1620")
                Case "ADR_ARB_LOHN_FREI_WERT_1_DATUM_VON" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("418")
                Case "ADR_ARB_LOHN_FREI_WERT_1_DATUM_BIS" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1625")
                Case "ADR_ARB_LOHN_FREI_WERT_2_WERT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1621")
                Case "ADR_ARB_LOHN_FREI_WERT_2_DATUM_VON" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("418")
                Case "ADR_ARB_LOHN_FREI_WERT_2_DATUM_BIS" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1625")
                Case "ADR_ARB_LOHN_FREI_WERT_3_WERT" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1622")
                Case "ADR_ARB_LOHN_FREI_WERT_3_DATUM_VON" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("418")
                Case "ADR_ARB_LOHN_FREI_WERT_3_DATUM_BIS" : MyTable.Columns(i).Caption = lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1625")
            End Select
        Next

        ' Holds one grouped block at a time; each block case resets it before filling it, so a
        ' block never carries text from the previous one.
        Dim ArbeitslohnBlock As String = ""
        ' Blocks appear in the order their leading columns occur in the result. Date columns such
        ' as DATUM_FERIEN have no case of their own in this loop and are shown only inside their
        ' block.
        For i2 = 0 To MyTable.Rows.Count - 1 Step 1
            For i As Integer = 0 To MyTable.Columns.Count - 1 Step 1
                Select Case MyTable.Columns(i).ColumnName
                    ' Namensbezeichnungen Loginwerte Arbeitslohn Daten
                    Case "DATUM_EINTRITT" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Adresse, Eintritt
                    Case "DATUM_AUSTRITT" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For  ' Adresse, Austritt
                    Case "FREIDATUM1" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Datum1
                    Case "FREIDATUM2" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Datum2
                    Case "FREIDATUM3" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Datum3
                    Case "FREIDATUM4" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Datum4
                    Case "FREIDATUM5" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Datum5
                    Case "FREITEXT1" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Text1
                    Case "FREITEXT2" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Text2
                    Case "FREITEXT3" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Text3
                    Case "FREITEXT4" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Text4
                    Case "FREITEXT5" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Text5
                    Case "FREINUM1" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Zahlenwert1
                    Case "FREINUM2" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Zahlenwert2
                    Case "FREINUM3" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Zahlenwert3
                    Case "FREINUM4" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Zahlenwert4
                    Case "FREINUM5" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Zahlenwert5
                    Case "FREINUM6" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Zahlenwert6
                    Case "FREINUM7" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Zahlenwert7
                    Case "FREINUM8" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Zahlenwert8
                    Case "FREINUM9" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Zahlenwert9
                    Case "FREINUM10" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freier Zahlenwert10
                    Case "FREIBIT1" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freies Kennzeichen1
                    Case "FREIBIT2" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freies Kennzeichen2
                    Case "FREIBIT3" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freies Kennzeichen3
                    Case "FREIBIT4" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freies Kennzeichen4
                    Case "FREIBIT5" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For   ' Variante1, Freies Kennzeichen5

                    Case "ACL_ZEITKURZ" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For    ' Arbeitslohn Daten, Verband
                    Case "KOMMEN_GEHEN" : FBGArbeitsloehneZeigenTitle = FBGArbeitsloehneZeigenTitle & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True) : Continue For    ' Kommen/ Gehen/ Zeitgeber, Kommen/ Gehen

                    ' Each balance block writes the balance and then its date, reading the date by
                    ' column name from the same row. The companion column must exist in the
                    ' result, since indexing a DataRow or the Columns collection by a missing name
                    ' throws.
                    Case "ADR_ARB_LOHN_FERIENGUT_GUTHABEN"    ' Urlaubskonto, Ferienguthaben
                        ArbeitslohnBlock = ""
                        Dim DatumFerien As DateTime = Nothing
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                        ' A DBNull or unparsable date leaves MinValue, which equals Nothing, so
                        ' the block shows an empty date instead of the MinValue date.
                        DateTime.TryParse(MyTable.Rows(i2)("DATUM_FERIEN").ToString, DatumFerien)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("DATUM_FERIEN").Caption, If(DatumFerien = Nothing, "", DatumFerien.ToShortDateString), True)
                        FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & ArbeitslohnBlock
                        ' The separator follows whenever the block produced any text, so
                        ' consecutive blocks are visually divided and the last block also ends
                        ' with a separator.
                        If Not ArbeitslohnBlock = "" Then FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & htmlContent_AddSeparator()

                    Case "ADR_ARB_LOHN_UEBERZEIT_GUTHABEN"    ' Zeitkonto, Überzeit Guthaben
                        ArbeitslohnBlock = ""
                        Dim DatumUeberzeit As DateTime = Nothing
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                        DateTime.TryParse(MyTable.Rows(i2)("DATUM_UEBERZEIT").ToString, DatumUeberzeit)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("DATUM_UEBERZEIT").Caption, If(DatumUeberzeit = Nothing, "", DatumUeberzeit.ToShortDateString), True)
                        FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & ArbeitslohnBlock
                        If Not ArbeitslohnBlock = "" Then FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & htmlContent_AddSeparator()

                    Case "ADR_ARB_LOHN_DIENSTALTGESCHENK_GUTHABEN"    ' Zeitkonto, Dienstaltgeschenk Guthaben
                        ArbeitslohnBlock = ""
                        Dim DatumDienstaltgeschenk As DateTime = Nothing
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                        DateTime.TryParse(MyTable.Rows(i2)("DATUM_DIENSTALTGESCHENK").ToString, DatumDienstaltgeschenk)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("DATUM_DIENSTALTGESCHENK").Caption, If(DatumDienstaltgeschenk = Nothing, "", DatumDienstaltgeschenk.ToShortDateString), True)
                        FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & ArbeitslohnBlock
                        If Not ArbeitslohnBlock = "" Then FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & htmlContent_AddSeparator()

                    Case "ADR_ARB_LOHN_FREI_GUTHABEN_1_GUTHABEN"    ' Zeitkonto, Frei Guthaben Guthaben 1
                        ArbeitslohnBlock = ""
                        Dim DatumFreiGuthaben1 As DateTime = Nothing
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_FREI_GUTHABEN_1_DATUM_FREI_GUTHABEN").ToString, DatumFreiGuthaben1)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_FREI_GUTHABEN_1_DATUM_FREI_GUTHABEN").Caption, If(DatumFreiGuthaben1 = Nothing, "", DatumFreiGuthaben1.ToShortDateString), True)
                        FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & ArbeitslohnBlock
                        If Not ArbeitslohnBlock = "" Then FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & htmlContent_AddSeparator()

                    Case "ADR_ARB_LOHN_FREI_GUTHABEN_2_GUTHABEN"    ' Zeitkonto, Frei Guthaben Guthaben 2
                        ArbeitslohnBlock = ""
                        Dim DatumFreiGuthaben2 As DateTime = Nothing
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_FREI_GUTHABEN_2_DATUM_FREI_GUTHABEN").ToString, DatumFreiGuthaben2)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_FREI_GUTHABEN_2_DATUM_FREI_GUTHABEN").Caption, If(DatumFreiGuthaben2 = Nothing, "", DatumFreiGuthaben2.ToShortDateString), True)
                        FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & ArbeitslohnBlock
                        If Not ArbeitslohnBlock = "" Then FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & htmlContent_AddSeparator()

                    ' One variable serves both dates: TryParse overwrites it for the end date and
                    ' sets it to MinValue when parsing fails, so an empty end date shows "" rather
                    ' than repeating the start date.
                    Case "FAKTOR"    ' Arbeitslohn Daten, Faktor
                        ArbeitslohnBlock = ""
                        Dim DatumSollstunden As DateTime = Nothing
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DATUM_VON").ToString, DatumSollstunden)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DATUM_VON").Caption, If(DatumSollstunden = Nothing, "", DatumSollstunden.ToShortDateString), True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DATUM_BIS").ToString, DatumSollstunden)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_DATUM_BIS").Caption, If(DatumSollstunden = Nothing, "", DatumSollstunden.ToShortDateString), True)
                        FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & ArbeitslohnBlock
                        If Not ArbeitslohnBlock = "" Then FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & htmlContent_AddSeparator()

                    ' The function block writes the function number, the wage-group start and end
                    ' dates, the cost rate and the catalogue number, in that order. The cost rate
                    ' and catalogue number are written with plain ToString, and all five columns
                    ' must exist in the result.
                    Case "T_KLR_MITARBEIT_FUNKT_NUMMER"    ' Forstbetriebsführung, Funktion
                        ArbeitslohnBlock = ""
                        Dim DatumLohngruppe As DateTime = Nothing
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_LOHNGRUPPE_DATUM_VON").ToString, DatumLohngruppe)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_LOHNGRUPPE_DATUM_VON").Caption, If(DatumLohngruppe = Nothing, "", DatumLohngruppe.ToShortDateString), True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_LOHNGRUPPE_DATUM_BIS").ToString, DatumLohngruppe)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_LOHNGRUPPE_DATUM_BIS").Caption, If(DatumLohngruppe = Nothing, "", DatumLohngruppe.ToShortDateString), True)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_LOHNGRUPPE_KOSTENSATZ").Caption, MyTable.Rows(i2)("ADR_ARB_LOHN_LOHNGRUPPE_KOSTENSATZ").ToString, True)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("WARENKATALOG_NUMMER").Caption, MyTable.Rows(i2)("WARENKATALOG_NUMMER").ToString, True)
                        FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & ArbeitslohnBlock
                        If Not ArbeitslohnBlock = "" Then FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & htmlContent_AddSeparator()

                    ' Each free value block writes the value followed by its start and end dates;
                    ' the same TryParse pattern clears the shared variable between the two dates.
                    Case "ADR_ARB_LOHN_FREI_WERT_1_WERT"    ' Zeitkonto, Frei Wert Wert 1
                        ArbeitslohnBlock = ""
                        Dim DatumFreiWert1 As DateTime = Nothing
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_FREI_WERT_1_DATUM_VON").ToString, DatumFreiWert1)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_FREI_WERT_1_DATUM_VON").Caption, If(DatumFreiWert1 = Nothing, "", DatumFreiWert1.ToShortDateString), True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_FREI_WERT_1_DATUM_BIS").ToString, DatumFreiWert1)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_FREI_WERT_1_DATUM_BIS").Caption, If(DatumFreiWert1 = Nothing, "", DatumFreiWert1.ToShortDateString), True)
                        FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & ArbeitslohnBlock
                        If Not ArbeitslohnBlock = "" Then FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & htmlContent_AddSeparator()

                    Case "ADR_ARB_LOHN_FREI_WERT_2_WERT"    ' Zeitkonto, Frei Wert Wert 2
                        ArbeitslohnBlock = ""
                        Dim DatumFreiWert2 As DateTime = Nothing
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_FREI_WERT_2_DATUM_VON").ToString, DatumFreiWert2)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_FREI_WERT_2_DATUM_VON").Caption, If(DatumFreiWert2 = Nothing, "", DatumFreiWert2.ToShortDateString), True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_FREI_WERT_2_DATUM_BIS").ToString, DatumFreiWert2)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_FREI_WERT_2_DATUM_BIS").Caption, If(DatumFreiWert2 = Nothing, "", DatumFreiWert2.ToShortDateString), True)
                        FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & ArbeitslohnBlock
                        If Not ArbeitslohnBlock = "" Then FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & htmlContent_AddSeparator()

                    Case "ADR_ARB_LOHN_FREI_WERT_3_WERT"    ' Zeitkonto, Frei Wert Wert 3
                        ArbeitslohnBlock = ""
                        Dim DatumFreiWert3 As DateTime = Nothing
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns(i).Caption, MyTable.Rows(i2)(i).ToString, True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_FREI_WERT_3_DATUM_VON").ToString, DatumFreiWert3)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_FREI_WERT_3_DATUM_VON").Caption, If(DatumFreiWert3 = Nothing, "", DatumFreiWert3.ToShortDateString), True)
                        DateTime.TryParse(MyTable.Rows(i2)("ADR_ARB_LOHN_FREI_WERT_3_DATUM_BIS").ToString, DatumFreiWert3)
                        ArbeitslohnBlock = ArbeitslohnBlock & htmlContent_AddField(MyTable.Columns("ADR_ARB_LOHN_FREI_WERT_3_DATUM_BIS").Caption, If(DatumFreiWert3 = Nothing, "", DatumFreiWert3.ToShortDateString), True)
                        FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & ArbeitslohnBlock
                        If Not ArbeitslohnBlock = "" Then FBGArbeitsloehneZeigen = FBGArbeitsloehneZeigen & htmlContent_AddSeparator()
                End Select
            Next
        Next

        ' The wage area is added when either bucket holds text. The single fields go in as the
        ' second argument and the grouped blocks as the third.
        If Not (FBGArbeitsloehneZeigen & FBGArbeitsloehneZeigenTitle) = "" Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddFieldArea(lcollKONTROLLMELDUNGEN_ARBEITSLOHN_ADR_ARB_LOHN("1612"), FBGArbeitsloehneZeigenTitle, FBGArbeitsloehneZeigen, "")
        End If

        ' *******************************************************************************************
        ' wfp_VW_ADR_LAGER (Lager)                                                'Übernommen
        ' *******************************************************************************************
        ' *******************************************************************************************
        MyTable = C_Data.Table("wfp_ADR_LAGER_SEL", C_Data.ParBindInt32("ID_ADR", IdItem))

        ' Caption collection for storage locations; key 2142 is the card title.
        Dim lcollKONTROLLMELDUNGEN_LAGER As Collection =
                C_Loc.LoadColString(1, " 2142, 2143, 2144, 2145, 2146, 2147, 2148, 2151 ", "")

        ' Keeps name, street, postcode, town, nation, state and technical mail; every other column
        ' the procedure returns is removed before rendering.
        With MyTable
            For i As Integer = .Columns.Count - 1 To 0 Step -1
                Dim column = .Columns(i)
                Select Case column.ColumnName
                    ' Namensbezeichnungen Loginwerte Lager DATEN
                    Case "LAGERNAME" : .Columns(i).Caption = lcollKONTROLLMELDUNGEN_LAGER("2143")      ' Lager, Name
                    Case "STRASSE" : .Columns(i).Caption = lcollKONTROLLMELDUNGEN_LAGER("2144")      ' Lager, Strasse
                    Case "PLZ" : .Columns(i).Caption = lcollKONTROLLMELDUNGEN_LAGER("2145")      ' Lager, PLZ
                    Case "ORT" : .Columns(i).Caption = lcollKONTROLLMELDUNGEN_LAGER("2151")      ' Lager, Ort
                    Case "T_NATIONEN_KURZ" : .Columns(i).Caption = lcollKONTROLLMELDUNGEN_LAGER("2147")      ' Lager, Nation
                    Case "T_BUNDESLAND_KURZ" : .Columns(i).Caption = lcollKONTROLLMELDUNGEN_LAGER("2148")      ' Lager, Bundesland
                    Case "TECH_EMAIL" : .Columns(i).Caption = lcollKONTROLLMELDUNGEN_LAGER("2146")      ' Lager, E-Mail tech
                    Case Else : MyTable.Columns.Remove(column)
                End Select
            Next
        End With

        ' The storage card is added only when rows exist.
        If MyTable.Rows.Count > 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddCard(lcollKONTROLLMELDUNGEN_LAGER("2142"), MyTable)
        End If

        ' *******************************************************************************************
        ' wfp_VW_ADR_FOERDER (Förderungen)
        ' *******************************************************************************************
        ' *******************************************************************************************
        MyTable = C_Data.Table("" &
                               "SELECT ADR_FOERDER.ID," &
                               "ADR_FOERDER.ID_ADR_FOERDERSTELLE," &
                               "ADRF.NUMMER AS ADRFNUMMER," &
                               "ADRF.KURZBEZEICHNUNG AS ADRFKURZBEZEICHNUNG," &
                               "ADR_FOERDER.ZUWENDUNGSBESCHEID," &
                               "ADR_FOERDER.DATUM_VON," &
                               "ADR_FOERDER.DATUM_BIS," &
                               "ADR_FOERDER.PROZENT_FOERDERUNG," &
                               "ADR_FOERDER.FOERDERSUMME," &
                               "ADR_FOERDER.FREIGABE," &
                               "ADR_FOERDER.BEMERKUNG," &
                               "ADR_FOERDER.DOKUMENT," &
                               "ADR_FOERDER.ID_ADR_DIENSTLEISTER," &
                               "ADRD.NUMMER AS ADRDNUMMER," &
                               "ADRD.KURZBEZEICHNUNG AS ADRDKURZBEZEICHNUNG," &
                               "ADR_FOERDER.DIENSTLEISTER_SATZ," &
                               "ADR_FOERDER.ID_T_ME_DIENSTLEISTER," &
                               "T_ME.KURZ T_MEKURZ, " &
                               "T_ME.LANG AS T_MELANG," &
                               "ADR_FOERDER.ID_T_MWST_DIENSTLEISTER," &
                               "T_MWSTD.KURZ AS T_MWSTDKURZ," &
                               "T_MWSTD.LANG AS T_MWSTDLANG," &
                               "ADR_FOERDER.STANDARD," &
                               "ADR_FOERDER.PROZENT_ABWICKUNGSENTGELT," &
                               "ADR_FOERDER.ID_T_MWST_ABWICKLUNGSENTGELT," &
                               "T_MWSTA.KURZ AS T_MWSTAKURZ," &
                               "T_MWSTA.LANG AS T_MWSTALANG," &
                               "ADR_FOERDER.ABWICKLUNGSENTGELT_AUF_NICHT_FOEDERFAEHING," &
                               "ADR_FOERDER.DATUM_AUSSTELLUNGS " &
                               "FROM " &
                               "ADR_FOERDER " &
                               "LEFT JOIN " &
                               "ADR ADRF ON ADRF.ID = ADR_FOERDER.ID_ADR_FOERDERSTELLE " &
                               "LEFT JOIN " &
                               "ADR ADRD ON ADRD.ID = ADR_FOERDER.ID_ADR_DIENSTLEISTER " &
                               "LEFT JOIN " &
                               "T_ME ON T_ME.ID = ADR_FOERDER.ID_T_ME_DIENSTLEISTER " &
                               "LEFT JOIN " &
                               "T_MWST T_MWSTD ON T_MWSTD.ID = ADR_FOERDER.ID_T_MWST_DIENSTLEISTER " &
                               "LEFT JOIN " &
                               "T_MWST T_MWSTA ON T_MWSTA.ID = ADR_FOERDER.ID_T_MWST_ABWICKLUNGSENTGELT " &
                               "WHERE ADR_FOERDER.ID_ADR = " & IdItem)

        ' Captions for the funding query above, whose WHERE clause appends IdItem directly after
        ' "= " without the 0 prefix used elsewhere; for 42 it reads "= 42". Key 2976 is the card
        ' title.
        Dim lcollFOERDERUNG As Collection =
                C_Loc.LoadColString(1,
                                    "2976, 2979, 2980, 2981, 2982, 2983, 2984, 2988", "")

        ' Text columns for the formatted start and end dates, filled from DATUM_VON and DATUM_BIS,
        ' which pruning then removes.
        MyTable.Columns.Add(New DataColumn("Formatted_DAT_VON", GetType(String)))
        MyTable.Columns.Add(New DataColumn("Formatted_DAT_BIS", GetType(String)))

        ' DATUM_VON and DATUM_BIS are converted to short date strings in the current culture; a
        ' DBNull date leaves the formatted cell DBNull.
        For Each dtRow As DataRow In MyTable.Rows
            If Not dtRow("DATUM_VON") Is DBNull.Value Then
                dtRow("Formatted_DAT_VON") = CType(dtRow("DATUM_VON"), Date).ToShortDateString()
            End If
            If Not dtRow("DATUM_BIS") Is DBNull.Value Then
                dtRow("Formatted_DAT_BIS") = CType(dtRow("DATUM_BIS"), Date).ToShortDateString()
            End If
        Next

        ' Only seven columns survive: funding office short name, grant notice, the two formatted
        ' dates, funding percentage, funding sum and service provider short name. IDs, VAT fields
        ' and flags selected by the query are removed here.
        With MyTable
            For i As Integer = .Columns.Count - 1 To 0 Step -1
                Dim column = .Columns(i).ColumnName
                Select Case column

                    ' Namensbezeichnungen Loginwerte Förderungen
                    Case "ADRFKURZBEZEICHNUNG" : .Columns(i).Caption = lcollFOERDERUNG("2979")       ' Förderung, Förderstelle KurzBez
                    Case "ZUWENDUNGSBESCHEID" : .Columns(i).Caption = lcollFOERDERUNG("2980")       ' Förderung, Zuwendungsbescheid
                    Case "Formatted_DAT_VON" : .Columns(i).Caption = lcollFOERDERUNG("2981")       ' Förderung, Datum von
                    Case "Formatted_DAT_BIS" : .Columns(i).Caption = lcollFOERDERUNG("2982")       ' Förderung, Datum bis
                    Case "PROZENT_FOERDERUNG" : .Columns(i).Caption = lcollFOERDERUNG("2983")       ' Förderung, Fördersatz
                    Case "FOERDERSUMME" : .Columns(i).Caption = lcollFOERDERUNG("2984")       ' Förderung, Datum freigegeben
                    Case "ADRDKURZBEZEICHNUNG" : .Columns(i).Caption = lcollFOERDERUNG("2988")       ' Förderung, Driektzahler

                    Case Else : MyTable.Columns.Remove(.Columns(i))
                End Select
            Next
        End With

        ' The funding card is the last section; its separator and card are added only when rows
        ' exist, after which the body is placed into the frame built around the header line.
        If MyTable.Rows.Count > 0 Then
            tendhtml = tendhtml & htmlContent_AddSeparator()
            tendhtml = tendhtml & htmlContent_AddCard(lcollFOERDERUNG("2976"), MyTable)
        End If

        ' *******************************************************************************************
        ' END
        ' *******************************************************************************************
        ' *******************************************************************************************

        Return Replace(htmlContent_Main(content), "[CONTENT]", tendhtml)
    End Function

#End Region

End Class
