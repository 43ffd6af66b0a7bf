' Builds the app configuration XML for one configuration header id. Header flags come from a
' single data row. Field definitions for each record type (TO, TDN, SIN, VERTRAG) come from one
' parameterised SQL template, queried once for filter fields and once for normal fields.
' GenerateConfixXML drives the flow: it gets the template from getSQL_ConfgigSource, passes each
' query result to its Fill_* builder, and uses Fill_Transpormittel for the two transport lists.
' The result is a MIDETOR root holding flag elements, a CONFIG block with the sections, then goods
' and localisation elements. The field strFilePathExport is filled from the header only while it
' is empty, so it keeps its first value across calls.
Imports System.Xml.Linq
Imports SoltaRo.DALLogistik

Partial Public Class C_LogistikAppConfig

    ''' <summary>
    ''' Returns a new XDocument without saving it; the only state it changes here is
    ''' strFilePathExport. Every header value is read from row 0 of the header table, so that table
    ''' must hold at least one row or Rows(0) throws.
    ''' </summary>
    Public Function GenerateConfixXML(KopfID As Integer) As XDocument


        Dim tbl As DataTable = getConfigKopfData(KopfID)
        ' The template is loaded once and then formatted per section, with the type code in {0}
        ' and the filter flag in {1}.
        Dim strSQlFelder As String = getSQL_ConfgigSource(KopfID)

        ' For example, Format(template, "TO", "1") yields a WHERE clause of TYP like '%TO%' AND
        ' ISNULL(IST_FILTER,0) = 1. FIELD_SORT then ranks TYP 'TO' as 0, 'TO_ADR' rows by their
        ' address-type id, and other matches as 99.
        Dim xFilter As XElement = Fill_TO_Filter(C_Data.Table(String.Format(strSQlFelder, "TO", "1")))
        Dim xFilterSIN As XElement = Fill_SIN_Filter(C_Data.Table(String.Format(strSQlFelder, "SIN", "1")))
        ' FILTER collects filter-field definitions for TO and SIN only. Each part is added only if
        ' it has child elements, so an empty sub-filter leaves no empty tag, and FILTER itself
        ' stays childless when both are empty.
        Dim xFILTERElement As New XElement("FILTER")
        If xFilter IsNot Nothing AndAlso xFilter.HasElements Then
            xFILTERElement.Add(xFilter)
        End If
        If xFilterSIN IsNot Nothing AndAlso xFilterSIN.HasElements Then
            xFILTERElement.Add(xFilterSIN)
        End If

        ' These are the normal (non-filter) sections, queried with flag 0. Only Fill_TO also
        ' receives the header table.
        Dim xTO As XElement = Fill_TO(tbl, C_Data.Table(String.Format(strSQlFelder, "TO", "0")))
        Dim xTDN As XElement = Fill_TDN(C_Data.Table(String.Format(strSQlFelder, "TDN", "0")))
        Dim xSIN As XElement = Fill_SIN(C_Data.Table(String.Format(strSQlFelder, "SIN", "0")))
        Dim xVERTRAG As XElement = Fill_Vertrag(C_Data.Table(String.Format(strSQlFelder, "VERTRAG", "0")))
        ' TDN is nested inside the TO element rather than written as its own CONFIG child, and
        ' only when it has children.
        If xTDN IsNot Nothing AndAlso xTDN.HasElements Then
            xTO.Add(xTDN)
        End If

        ' The header's EXPORTPFAD is used only when no export path has been set yet. A value
        ' already present, including one left from an earlier call for another header, wins.
        If strFilePathExport = "" Then strFilePathExport = tbl.Rows(0)("EXPORTPFAD").ToString

        ' create the xml output
        Dim d As New XDocument(New XDeclaration("1.0", "utf-8", Nothing))
        d.Add(New XElement(XName.Get("MIDETOR", "")))

        ' Each value becomes a child of MIDETOR in call order, so the element order in the output
        ' follows the order of these Add calls. CONFIG_VERSION is fixed text; most flags pass
        ' through FormatToInt.
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("CONFIG_VERSION", ""),
             "1.0")
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_NEU", ""),
                FormatToInt(tbl.Rows(0)("TO_NEU")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_EDIT", ""),
                FormatToInt(tbl.Rows(0)("TO_EDIT")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_LAGERORT", ""),
                FormatToInt(tbl.Rows(0)("TO_LAGERORT")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("SIN_NEU", ""),
                FormatToInt(tbl.Rows(0)("SIN_NEU")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("SIN_EDIT", ""),
                FormatToInt(tbl.Rows(0)("SIN_EDIT")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("SIN_ASSISTENT", ""),
                FormatToInt(tbl.Rows(0)("SIN_ASSISTENT")))
            )
        ' TO_SCAN_FELD is written as text via ToString instead of FormatToInt; a DBNull column
        ' gives an empty element.
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_SCAN_FELD", ""),
                tbl.Rows(0)("TO_SCAN_FELD").ToString)
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("SIN_GALERIE", ""),
             FormatToInt(tbl.Rows(0)("SIN_GALERIE")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_GALERIE", ""),
             FormatToInt(tbl.Rows(0)("TO_GALERIE")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TDN_GALERIE", ""),
             FormatToInt(tbl.Rows(0)("TDN_GALERIE")))
            )
        d.Element("MIDETOR").Add(
                New XElement(XName.Get("KARTE_GEO", ""),
                 FormatToInt(tbl.Rows(0)("KARTE_GEO")))
                )
        d.Element("MIDETOR").Add(
                New XElement(XName.Get("LFS_PROJECT_ADD_DELETE", ""),
                 FormatToInt(tbl.Rows(0)("LFS_PROJECT_ADD_DELETE")))
                )
        d.Element("MIDETOR").Add(
                New XElement(XName.Get("TA_PROJECT_ADD_DELETE", ""),
                 FormatToInt(tbl.Rows(0)("TA_PROJECT_ADD_DELETE")))
                )
        d.Element("MIDETOR").Add(
                New XElement(XName.Get("TDN_GPS_MANUAL", ""),
                 FormatToInt(tbl.Rows(0)("TDN_GPS_MANUAL")))
                )
        d.Element("MIDETOR").Add(
                New XElement(XName.Get("TDN_REST_CALC", ""),
                 FormatToInt(tbl.Rows(0)("TDN_REST_CALC")))
                )
        d.Element("MIDETOR").Add(
                New XElement(XName.Get("TO_AUFTRAGSENDE_AUTO", ""),
                 FormatToInt(tbl.Rows(0)("TO_AUFTRAGSENDE_AUTO")))
                )
        d.Element("MIDETOR").Add(
                New XElement(XName.Get("TO_ZULADEN_FILTER", ""),
                 FormatToInt(tbl.Rows(0)("TO_ZULADEN_FILTER")))
                )
        d.Element("MIDETOR").Add(
                New XElement(XName.Get("TDN_BLANKO_DECLINE", ""),
                 FormatToInt(tbl.Rows(0)("TDN_BLANKO_DECLINE")))
                )
        d.Element("MIDETOR").Add(
                New XElement(XName.Get("TDN_STORNO_DECLINE", ""),
                 FormatToInt(tbl.Rows(0)("TDN_STORNO_DECLINE")))
                )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("SIN_SPEICHERN_BTN", ""),
                 FormatToInt(tbl.Rows(0)("SIN_SPEICHERN_BTN")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("SIN_LOESCHEN_BTN", ""),
                 FormatToInt(tbl.Rows(0)("SIN_LOESCHEN_BTN")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_LOESCHEN_BTN", ""),
                 FormatToInt(tbl.Rows(0)("TO_LOESCHEN_BTN")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_SPEICHERN_BTN", ""),
                 FormatToInt(tbl.Rows(0)("TO_SPEICHERN_BTN")))
            )

        d.Element("MIDETOR").Add(New XElement(XName.Get("TDN_GPS_FORCE", ""), FormatToInt(tbl.Rows(0)("TDN_GPS_FORCE"))))
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("NEWS_ANZEIGEN", ""),
                 FormatToInt(tbl.Rows(0)("NEWS_ANZEIGEN")))
            )
        ' The element name INFOS_ANZEIGEN differs from the column INFO_ANZEIGEN it reads, so
        ' renaming either side must keep this mapping.
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("INFOS_ANZEIGEN", ""),
                 FormatToInt(tbl.Rows(0)("INFO_ANZEIGEN")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_VALID", ""),
                 FormatToInt(tbl.Rows(0)("TO_VALID")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("STAPEL_EDIT", ""),
                 FormatToInt(tbl.Rows(0)("STAPEL_EDIT")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("SIN_CERT_EDIT", ""),
                 FormatToInt(tbl.Rows(0)("SIN_CERT_EDIT")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("SIN_CERT_ADD_DELETE", ""),
                 FormatToInt(tbl.Rows(0)("SIN_CERT_ADD_DELETE")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_CERT_EDIT", ""),
                 FormatToInt(tbl.Rows(0)("TO_CERT_EDIT")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_CERT_ADD_DELETE", ""),
                 FormatToInt(tbl.Rows(0)("TO_CERT_ADD_DELETE")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TDN_CERT_EDIT", ""),
                 FormatToInt(tbl.Rows(0)("TDN_CERT_EDIT")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TDN_CERT_ADD_DELETE", ""),
                 FormatToInt(tbl.Rows(0)("TDN_CERT_ADD_DELETE")))
            )
        ' XML names are case-sensitive. These two elements are written in mixed case although
        ' their columns are uppercase, so readers must match TO_single_TDN and TDN_number_central
        ' exactly.
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_single_TDN", ""),
                 FormatToInt(tbl.Rows(0)("TO_SINGLE_TDN")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TDN_number_central", ""),
                 FormatToInt(tbl.Rows(0)("TDN_NUMBER_CENTRAL")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TDN_INHERIT", ""),
                 FormatToInt(tbl.Rows(0)("TDN_INHERIT")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TO_ARTICLE_EDIT", ""),
                 FormatToInt(tbl.Rows(0)("TO_ARTICLE_EDIT")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TDN_ARTICLE_EDIT", ""),
                 FormatToInt(tbl.Rows(0)("TDN_ARTICLE_EDIT")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("TDN_ZULADEN_DECLINE", ""),
                 FormatToInt(tbl.Rows(0)("TDN_ZULADEN_DECLINE")))
            )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("PRETRANSP_TO_MENGE_IN_TDN", ""),
                 FormatToInt(tbl.Rows(0)("PRETRANSP_TO_MENGE_IN_TDN")))
             )
        d.Element("MIDETOR").Add(
             New XElement(XName.Get("TDN_KENNZEICHEN_SLIDER", ""),
                  FormatToInt(tbl.Rows(0)("TDN_KENNZEICHEN_SLIDER")))
             )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("CNT_VIEW", ""),
             FormatToInt(tbl.Rows(0)("CNT_VIEW")))
        )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("CNT_EDIT", ""),
             FormatToInt(tbl.Rows(0)("CNT_EDIT")))
        )
        d.Element("MIDETOR").Add(
            New XElement(XName.Get("CNT_COPY", ""),
             FormatToInt(tbl.Rows(0)("CNT_COPY")))
        )
        ' From here on, the values (a field name, colours, language, logo) are text and go through
        ' ToString without conversion.
        d.Element("MIDETOR").Add(
             New XElement(XName.Get("TDN_FELD_GEPRUEFT", ""),
                 tbl.Rows(0)("TDN_FELD_GEPRUEFT").ToString)
             )
        d.Element("MIDETOR").Add(
             New XElement(XName.Get("FARBE_HAUPT", ""),
                 tbl.Rows(0)("FARBE_HAUPT").ToString)
             )
        d.Element("MIDETOR").Add(
             New XElement(XName.Get("FARBE_HAUPT_TEXT", ""),
                 tbl.Rows(0)("FARBE_HAUPT_TEXT").ToString)
             )
        d.Element("MIDETOR").Add(
             New XElement(XName.Get("FARBE_HINTERGRUND", ""),
                 tbl.Rows(0)("FARBE_HINTERGRUND").ToString)
             )
        d.Element("MIDETOR").Add(
             New XElement(XName.Get("LANGUAGE", ""),
                 tbl.Rows(0)("LANGUAGE").ToString)
             )
        d.Element("MIDETOR").Add(
             New XElement(XName.Get("LOGO_NAME", ""),
                 tbl.Rows(0)("LOGO_NAME").ToString)
             )


        ' LINQ to XML ignores null content passed to an XElement constructor. A section returned
        ' as Nothing, or replaced by Nothing in the If expressions when empty, therefore just does
        ' not appear in CONFIG. xTO has no such check and goes in as Fill_TO returned it. CBool
        ' needs both mandatory columns to hold a value convertible to Boolean; DBNull raises an
        ' InvalidCastException.
        d.Element("MIDETOR").Add(
          New XElement(XName.Get("CONFIG", ""),
             Fill_Transpormittel(tbl.Rows(0)("TRANSPORTMITTEL_1").ToString, CBool(tbl.Rows(0)("TRANSPORTMITTEL_1_MANDATORY")), "Transport1"),
             Fill_Transpormittel(tbl.Rows(0)("TRANSPORTMITTEL_2").ToString, CBool(tbl.Rows(0)("TRANSPORTMITTEL_2_MANDATORY")), "Transport2"),
             If(xFILTERElement IsNot Nothing AndAlso xFILTERElement.HasElements, xFILTERElement, Nothing),
             xTO,
             Fill_TO_Multiply(tbl),
             If(xSIN IsNot Nothing AndAlso xSIN.HasElements, xSIN, Nothing),
             If(xVERTRAG IsNot Nothing AndAlso xVERTRAG.HasElements, xVERTRAG, Nothing))
            )
        ' Goods and localisation follow CONFIG as siblings under MIDETOR. Localisation receives
        ' the same LANGUAGE value already written above.
        d.Element("MIDETOR").Add(Fill_Waren(KopfID))

        d.Element("MIDETOR").Add(Fill_Localisation(KopfID, tbl.Rows(0)("LANGUAGE").ToString))
        Return d

    End Function


    ''' <summary>
    ''' Returns a SQL template, not a runnable query: String.Format must replace {0} with a field
    ''' type code and {1} with 0 or 1 for the filter flag. Only pIdKonfig is concatenated in
    ''' directly. The id follows a literal 0, so 15 gives = 015, which SQL Server reads as 15.
    ''' </summary>
    Private Shared Function getSQL_ConfgigSource(pIdKonfig As Integer) As String

        ' Fields from T_JALVEVIA_FELDER are left-joined to this header's configuration, so every
        ' field whose type contains the code is returned even without a configuration row. Such a
        ' field gets IS_USED 0, READONLY 1, BARCODE and USER_EDIT 0, and a BEZEICHNUNG falling
        ' back to LANG, then FELD_NAME. Its IST_FILTER counts as 0, so it appears in normal
        ' sections but never in FILTER. IS_USED is 1 when any of the three row numbers is set.
        ' Because LIKE '%{0}%' matches substrings, unrelated types containing the code also
        ' appear, sorted last with FIELD_SORT 99; ties are ordered by field ID.
        Return "SELECT T_JALVEVIA_FELDER.ID," _
        & "T_JALVEVIA_FELDER.TYP, " _
        & " T_JALVEVIA_FELDER.FELD_NAME AS JALVEVIA_FIELD, " _
        & " FIELD_SORT = CASE WHEN TYP ='{0}' then 0" & vbTab & vbTab & "when TYP ='{0}_ADR' and  A.ID IS NOT NULL then A.ID" & vbTab & vbTab & "else    99 end, " _
        & "  A.TYP_ENG , " _
        & " ISNULL(CASE WHEN JALVEVIA_APP_KONFIG.ROWNUMBER_DETAIL IS NULL AND JALVEVIA_APP_KONFIG.ROWNUMBER_OVERVIEW IS NULL AND JALVEVIA_APP_KONFIG.ROWNUMBER_MAP_TOOLTIP IS NULL THEN 0 ELSE 1 END,0) IS_USED , " _
        & "ISNULL(JALVEVIA_APP_KONFIG.DATATYPE , T_JALVEVIA_FELDER.DATATYPE ) DATATYPE , " _
        & " ISNULL(JALVEVIA_APP_KONFIG.BEZEICHNUNG , ISNULL(T_JALVEVIA_FELDER.LANG, T_JALVEVIA_FELDER.FELD_NAME) ) BEZEICHNUNG , " _
        & " ISNULL(JALVEVIA_APP_KONFIG.READONLY,1)  READONLY, " _
        & " JALVEVIA_APP_KONFIG.MANDATORY_STATUS, " _
        & " ISNULL(JALVEVIA_APP_KONFIG.BARCODE,0)  BARCODE, " _
        & " ISNULL(JALVEVIA_APP_KONFIG.USER_EDIT,0)  USER_EDIT, " _
        & " JALVEVIA_APP_KONFIG.DEFAULT_VALUE,  " _
        & " JALVEVIA_APP_KONFIG.SQL_VALUE, JALVEVIA_APP_KONFIG.VALUE_DISPLAY, " _
        & " JALVEVIA_APP_KONFIG.SQL, " _
        & " JALVEVIA_APP_KONFIG.ROWNUMBER_DETAIL, " _
        & " JALVEVIA_APP_KONFIG.ROWNUMBER_OVERVIEW,   JALVEVIA_APP_KONFIG.ROWNUMBER_MAP_TOOLTIP, " _
        & " JALVEVIA_APP_KONFIG.ZEILENUMBRUCH_DETAIL, JALVEVIA_APP_KONFIG.ZEILENUMBRUCH_OVERVIEW, JALVEVIA_APP_KONFIG.ZEILENUMBRUCH_MAP_TOOLTIP , " _
        & " JALVEVIA_APP_KONFIG_KOPF.ANZAHL_PHOTOS, JALVEVIA_APP_KONFIG_KOPF.EXPORTPFAD  " _
    & " FROM T_JALVEVIA_FELDER " _
    & " LEFT JOIN T_JALVEVIA_ADRESS_TYP A ON A.ID = T_JALVEVIA_FELDER.ID_T_JALVEVIA_ADRESS_TYP " _
    & " LEFT JOIN JALVEVIA_APP_KONFIG ON JALVEVIA_APP_KONFIG.ID_T_JALVEVIA_FELDER =T_JALVEVIA_FELDER.ID AND  JALVEVIA_APP_KONFIG.ID_JALVEVIA_APP_KONFIG_KOPF = 0" & pIdKonfig & " " _
    & "LEFT JOIN JALVEVIA_APP_KONFIG_KOPF on JALVEVIA_APP_KONFIG_KOPF.ID = JALVEVIA_APP_KONFIG.ID_JALVEVIA_APP_KONFIG_KOPF " _
  & "  WHERE ( T_JALVEVIA_FELDER.TYP like '%{0}%' AND ISNULL(JALVEVIA_APP_KONFIG.IST_FILTER,0) = {1}  ) " _
   & " ORDER BY   FIELD_SORT ,T_JALVEVIA_FELDER.ID "


    End Function

    ''' <summary>
    ''' Turns a semicolon-separated list into a transport element: MANDATORY as 1 or 0, then one
    ''' DATA per non-blank trimmed entry. For example, "A; ;B;" gives DATA A and DATA B. An empty
    ''' string, or one holding only separators such as ";;", returns Nothing, which the CONFIG
    ''' constructor then skips.
    ''' </summary>
    Private Function Fill_Transpormittel(pValue As String, pRequired As Boolean, pNodeName As String) As XElement

        Dim xNode As New XElement(pNodeName)

        ' Empty input returns before anything is added, and the node created above is discarded.
        If pValue = "" Then
            Return Nothing
        End If

        ' MANDATORY is added before the loop so it precedes the DATA items in the output.
        xNode.Add(New XElement(XName.Get("MANDATORY", ""), If(pRequired, 1, 0)))

        Dim arr = Split(pValue, ";")
        For i = 0 To arr.Length - 1
            ' Entries are trimmed both for the blank test and for the stored value, so " A " is
            ' written as A.
            If Trim(arr(i)) <> "" Then
                xNode.Add(New XElement(XName.Get("DATA", ""), Trim(arr(i))))
            End If

        Next

        ' MANDATORY alone does not count. Without at least one DATA child the node is dropped.
        If xNode.Elements(XName.Get("DATA", "")).Any Then
            Return xNode
        End If

        Return Nothing

    End Function

End Class
