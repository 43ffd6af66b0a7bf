''' <summary>
''' Exports one or more contracts as an XML file: each comma-separated ID becomes one Vertrag
''' element under the Daten root. For every ID, five private methods run one SQL query each and
''' append child elements in a fixed order: header, prices, quantities, certificates and deductions.
''' Every method converts rows the same way: one element per row, named after the table, and one
''' child element per column, named after the column alias. Values are converted per column, and
''' empty results are left out. All methods share only the XmlDocument reached through the parent
''' element's OwnerDocument.
''' </summary>
Public Class C_Vertrag_XML

    ''' <summary>
    ''' Builds the whole document in memory and writes it to FileName only after all IDs are done,
    ''' so a failing query or conversion throws before anything is saved. It returns True whenever
    ''' it returns at all, because errors propagate as exceptions rather than producing False.
    ''' </summary>
    Public Function Gen(IDs As String, FileName As String) As Boolean
        Dim ret As Boolean = False
        ' Split on commas only, so "3, 7" works because CInt trims the spaces. An empty IDs string
        ' gives one empty entry, and CInt throws on it.
        Dim a() As String = Split(IDs, ",")
        Dim doc As System.Xml.XmlDocument
        doc = New System.Xml.XmlDocument()
        ' The empty encoding argument leaves the encoding attribute out of the declaration, and
        ' "yes" marks the document as standalone.
        doc.AppendChild(doc.CreateXmlDeclaration("1.0", "", "yes"))
        Dim xmlRoot = doc.CreateElement("Daten")
        doc.AppendChild(xmlRoot)

        ' UBound gives the last index, so "3,7,9" yields indices 0 to 2 and three Vertrag elements
        ' in the same order as the IDs.
        For counter = 0 To UBound(a)
            Dim xmlVertrag = doc.CreateElement("Vertrag")
            xmlRoot.AppendChild(xmlVertrag)
            ' The call order fixes the order of the child groups inside each Vertrag element. A
            ' consumer reading by position depends on it.
            Kopf(xmlVertrag, CInt(a(counter)))
            Preis(xmlVertrag, CInt(a(counter)))
            Mengen(xmlVertrag, CInt(a(counter)))
            Zert(xmlVertrag, CInt(a(counter)))
            Absch(xmlVertrag, CInt(a(counter)))
        Next
        doc.Save(FileName)
        ret = True
        Return ret
    End Function

    ''' <summary>
    ''' Writes the contract header for one ID. The WHERE clause matches a single VERTRAG_KOPF.ID, so
    ''' the loop normally runs once or not at all. If the ID does not exist, the Vertrag element
    ''' stays empty. All lookups use LEFT JOIN, so a missing reference gives NULL columns instead of
    ''' dropping the row.
    ''' </summary>
    Private Sub Kopf(Parent As System.Xml.XmlElement, IdVertragKopf As Integer)
        Dim dt As DataTable = DorlaVex.C_Data.Table(" SELECT T_KAT_ADRESS.TYP,VERTRAG_KOPF.NUMMER,VERTRAG_KOPF.VERTRAG_NR_EXTERN,VERTRAG_KOPF.RAHMENVERTRAG," _
                                                    & "T_RECHNUNGSART.NUMMER AS RECHNUNGSART_NUMMER,VERTRAG_KOPF.DATUM_VERTRAG,VERTRAG_KOPF.SKONTO1,VERTRAG_KOPF.SKONTO2," _
                                                    & "VERTRAG_KOPF.DATUM_LIEFER_VON,VERTRAG_KOPF.DATUM_LIEFER_BIS,VERTRAG_KOPF.NETTOTAGE,VERTRAG_KOPF.SKONTOTAGE1,VERTRAG_KOPF.SKONTOTAGE2," _
                                                    & "T_LIEFERART.KURZ AS LIEFERART_KURZ,T_HABART.KURZ AS T_HABART_KURZ,ADR_KU.KURZBEZEICHNUNG KUNDE,ADR_ANSPP_KU.KURZBEZEICHNUNG AS ADR_ANSPP_KU_KURZ," _
                                                    & "ADR_ANSPP_WB.KURZBEZEICHNUNG AS ADR_ANSPP_WB_KURZ,VERTRAG_KOPF.BEMERKUNG_EXTERN, VERTRAG_KOPF.BEMERKUNG_INTERN,T_ERFUELLUNGSORT_TYP.KURZ T_ERFUELLUNGSORT_TYP_KURZ," _
                                                    & "ADR_ES.KURZBEZEICHNUNG AS ADR_ES_KURZBEZEICHNUNG,VERTRAG_KOPF.PLZ_ES,VERTRAG_KOPF.ORT_ES,T_NATIONEN.KURZ_NATIO AS T_NATIONENKURZ_NATIO," _
                                                    & "T_BUNDESLAND.KURZ AS T_BUNDESLANDKURZ,GEO_POSITION.GEO.STY As LATITUDE, GEO_POSITION.GEO.STX as LONGITUDE,GEO_POSITION.GEO.STSrid  AS SRID," _
                                                    & "VERTRAG_KOPF.ACL_EMPTY,T_WAEHRUNG.KURZ T_WAEHRUNG_KURZ,VERTRAG_KOPF.KURS,VERTRAG_KOPF.LANGUAGE,T_ME.KURZ T_MEKURZ,T_TRANSPORTMITTEL.KURZ T_TRANSPORTMITTELKURZ,VERTRAG_KOPF.CONFIG_WAREN," _
                                                    & "VERTRAG_KOPF.CONFIG_WAREN_2,VERTRAG_KOPF.IST_EINHEIT_ALS_VERRECH,VERTRAG_KOPF.IST_RAHMENVERTRAG,VERTRAG_KOPF.GUID FROM VERTRAG_KOPF " _
                                                    & "LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS LEFT JOIN T_RECHNUNGSART ON VERTRAG_KOPF.ID_T_RECHNUNGSART = T_RECHNUNGSART.ID" _
                                                    & "		 LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART LEFT JOIN T_HABART ON T_HABART.ID = VERTRAG_KOPF.ID_T_HABART LEFT JOIN ADR ADR_KU ON ADR_KU.ID =  VERTRAG_KOPF.ID_ADR_KU " _
                                                    & "LEFT JOIN ADR ADR_ANSPP_KU ON  ADR_ANSPP_KU.ID = VERTRAG_KOPF.ID_ADR_ANSPP_KU LEFT JOIN ADR ADR_ANSPP_WB ON  ADR_ANSPP_WB.ID = VERTRAG_KOPF.ID_ADR_ANSPP_WB LEFT JOIN ADR ADR_ES ON" _
                                                    & "  ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = VERTRAG_KOPF.ID_T_NATIONEN_ES LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = VERTRAG_KOPF.ID_T_BUNDESLAND_ES" _
                                                    & " LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES LEFT JOIN T_ERFUELLUNGSORT_TYP ON T_ERFUELLUNGSORT_TYP.ID =VERTRAG_KOPF.ID_T_ERFUELLUNGSORT_TYP" _
                                                    & "				 LEFT JOIN T_WAEHRUNG ON T_WAEHRUNG.ID= VERTRAG_KOPF.ID_T_WAEHRUNG		 LEFT JOIN T_ME ON T_ME.ID = VERTRAG_KOPF.ID_T_ME_TRANSPORT LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = VERTRAG_KOPF.ID_T_TRANSPORTMITTEL " _
                                                    & "WHERE VERTRAG_KOPF.ID = " & IdVertragKopf)

        ' One VERTRAG_KOPF element per returned row, appended before its children are filled.
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim xmlNode = Parent.OwnerDocument.CreateElement("VERTRAG_KOPF")
            Parent.AppendChild(xmlNode)
            Dim row As DataRow = dt.Rows(i)
            ' Column aliases in the SELECT become the XML tag names. Renaming an alias changes the
            ' output tag, and the new name must also be added to a Case below.
            For y As Integer = 0 To dt.Columns.Count - 1
                Dim sVal As String = ""
                Select Case dt.Columns(y).ColumnName
                    Case "SKONTO1", "SKONTO2", "KURS"
                        ' Decimal values are turned into text with the current culture, then any
                        ' comma is replaced by a point, so 2,5 becomes 2.5 regardless of the
                        ' regional setting.
                        sVal = row(y).ToString.Replace(",", ".")
                    Case "DATUM_VERTRAG", "DATUM_LIEFER_VON", "DATUM_LIEFER_BIS"
                        ' Dates are written as day.month.year, for example 31.12 followed by the
                        ' four-digit year.
                        sVal = CalbeTra.c_format.to_string(row(y), "dd.MM.yyyy")
                    Case "LATITUDE", "LONGITUDE", "SRID"
                        ' Coordinates and the SRID come from the spatial GEO column's Y, X and
                        ' SRID properties and get the same comma-to-point treatment as the other
                        ' decimals.
                        sVal = row(y).ToString.Replace(",", ".")
                    Case "ACL_EMPTY", "IST_EINHEIT_ALS_VERRECH", "IST_RAHMENVERTRAG"
                        ' Flags become "1" when true. False and NULL both become "", so the
                        ' element is left out entirely. A NULL gives an empty ToString, and
                        ' AndAlso then skips the comparison with True.
                        sVal = IIf(row(y).ToString <> "" AndAlso row(y) = True, 1, "")
                    Case "NETTOTAGE", "SKONTOTAGE1", "SKONTOTAGE2"
                        sVal = row(y).ToString
                    ' Text and code columns are copied unchanged. ToString of a NULL is "", so
                    ' NULL fields produce no element.
                    Case "TYP", "NUMMER", "VERTRAG_NR_EXTERN", "ACL_ORG_KURZ", "RECHNUNGSART_NUMMER", "LIEFERART_KURZ", "T_HABART_KURZ", "KUNDE", "ADR_ANSPP_KU_KURZ", "ADR_ANSPP_WB_KURZ", "BEMERKUNG_EXTERN", "BEMERKUNG_INTERN", "T_ERFUELLUNGSORT_TYP_KURZ", "ADR_ES_KURZBEZEICHNUNG", "PLZ_ES", "ORT_ES", "T_NATIONENKURZ_NATIO", "T_BUNDESLANDKURZ", "T_WAEHRUNG_KURZ", "RAHMENVERTRAG", "LANGUAGE", "T_MEKURZ", "T_TRANSPORTMITTELKURZ", "CONFIG_WAREN", "CONFIG_WAREN_2", "GUID"
                        sVal = row(y).ToString
                    Case Else
                        ' A selected column without a matching Case shows an error message box for
                        ' each row. Its value stays "" and is not written.
                        LanviVo.C_MssgBox.ucMssgBox("Error", LanviVo.ucMssgBoxTyp.OKOnly, "", "")
                End Select
                ' Only non-empty values produce an element, so consumers must treat a missing tag
                ' as empty or unset.
                If sVal <> "" Then
                    Dim xmlElem = Parent.OwnerDocument.CreateElement(dt.Columns(y).ColumnName)
                    xmlElem.InnerText = sVal
                    xmlNode.AppendChild(xmlElem)
                End If
            Next
        Next
        dt = Nothing
    End Sub


    ''' <summary>
    ''' Writes all price lines of the contract, sorted by ORDNUNG, so the XML keeps the display
    ''' order. No rows means no VERTRAG_PREIS elements.
    ''' </summary>
    Private Sub Preis(Parent As System.Xml.XmlElement, IdVertragKopf As Integer)
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_PREIS.ORDNUNG,VERTRAG_PREIS.BEZEICHNUNG,VERTRAG_PREIS.PREIS,T_ME.KURZ T_ME_KURZ," _
                                                    & "VERTRAG_PREIS.SELEKTION_NG,VERTRAG_PREIS.IST_ZU_ABSCHLAG,VERTRAG_PREIS.SUMPREIS,VERTRAG_PREIS.NICHT_DRUCKEN,T_MWST.KURZ T_MWST_KURZ,VERTRAG_PREIS.ZOPF_MIN," _
                                                    & "VERTRAG_PREIS.ZOPF_MAX,VERTRAG_PREIS.STOCK_MAX,VERTRAG_PREIS.UBERMASS,VERTRAG_PREIS.FREITEXT1,VERTRAG_PREIS.ARTIKEL_BESCHREIBUNG,VERTRAG_PREIS.GUID FROM VERTRAG_PREIS LEFT JOIN T_ME ON" _
                                                    & " T_ME.ID = VERTRAG_PREIS.ID_T_ME LEFT JOIN T_MWST ON T_MWST.ID = VERTRAG_PREIS.ID_T_MWST WHERE VERTRAG_PREIS.ID_VERTRAG = " & IdVertragKopf & " ORDER BY VERTRAG_PREIS.ORDNUNG")
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim xmlNode = Parent.OwnerDocument.CreateElement("VERTRAG_PREIS")
            Parent.AppendChild(xmlNode)
            Dim row As DataRow = dt.Rows(i)
            For y As Integer = 0 To dt.Columns.Count - 1
                Dim sVal As String = ""
                Select Case dt.Columns(y).ColumnName
                    Case "PREIS", "SUMPREIS"
                        ' PREIS and SUMPREIS get a point as decimal separator, for example 12,75
                        ' becomes 12.75.
                        sVal = row(y).ToString.Replace(",", ".")
                    Case "IST_ZU_ABSCHLAG", "NICHT_DRUCKEN"
                        ' Flag columns become "1" only when true. Otherwise the element is left
                        ' out.
                        sVal = IIf(row(y).ToString <> "" AndAlso row(y) = True, 1, "")
                    ' ZOPF_MIN, ZOPF_MAX, STOCK_MAX and UBERMASS are copied with ToString. Unlike
                    ' PREIS, they keep any culture-specific decimal comma.
                    Case "ORDNUNG", "BEZEICHNUNG", "T_ME_KURZ", "SELEKTION_NG", "T_MWST_KURZ", "ZOPF_MIN", "ZOPF_MAX", "STOCK_MAX", "UBERMASS", "FREITEXT1", "ARTIKEL_BESCHREIBUNG", "GUID"
                        sVal = row(y).ToString
                    Case Else
                        LanviVo.C_MssgBox.ucMssgBox("Error", LanviVo.ucMssgBoxTyp.OKOnly, "", "")
                End Select
                If sVal <> "" Then
                    Dim xmlElem = Parent.OwnerDocument.CreateElement(dt.Columns(y).ColumnName)
                    xmlElem.InnerText = sVal
                    xmlNode.AppendChild(xmlElem)
                End If
            Next
        Next
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Writes the quantity lines of the contract, sorted by ORDNUNG. T_RELTABLE is joined under the
    ''' alias T_RELTABLE1, which is also the prefix of the output tag T_RELTABLE1_KURZ.
    ''' </summary>
    Private Sub Mengen(Parent As System.Xml.XmlElement, IdVertragKopf As Integer)
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_MENGEN.ORDNUNG,VERTRAG_MENGEN.BEZEICHNUNG,VERTRAG_MENGEN.MENGE,T_ME.KURZ T_ME_KURZ,VERTRAG_MENGEN.SELEKTION_NG," _
                                                    & "VERTRAG_MENGEN.GUID,T_RELTABLE1.KURZ T_RELTABLE1_KURZ,T_HABART.KURZ T_HABART_KURZ,VERTRAG_MENGEN.ARTIKEL_BESCHREIBUNG FROM VERTRAG_MENGEN " _
                                                    & "LEFT JOIN T_ME ON T_ME.ID = VERTRAG_MENGEN.ID_T_ME LEFT JOIN T_HABART ON T_HABART.ID = VERTRAG_MENGEN.ID_T_HABART LEFT JOIN T_RELTABLE T_RELTABLE1 ON " _
                                                    & "T_RELTABLE1.ID = VERTRAG_MENGEN.ID_T_RELTABLE1 WHERE VERTRAG_MENGEN.ID_VERTRAG = " & IdVertragKopf & " ORDER BY VERTRAG_MENGEN.ORDNUNG")
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim xmlNode = Parent.OwnerDocument.CreateElement("VERTRAG_MENGEN")
            Parent.AppendChild(xmlNode)
            Dim row As DataRow = dt.Rows(i)
            For y As Integer = 0 To dt.Columns.Count - 1
                Dim sVal As String = ""
                Select Case dt.Columns(y).ColumnName
                    Case "ORDNUNG", "BEZEICHNUNG", "T_ME_KURZ", "SELEKTION_NG", "GUID", "T_RELTABLE1_KURZ", "T_HABART_KURZ", "ARTIKEL_BESCHREIBUNG"
                        sVal = row(y).ToString
                    Case "MENGE"
                        ' MENGE is the only numeric column here that has its decimal comma
                        ' replaced, so 1,5 becomes 1.5.
                        sVal = row(y).ToString.Replace(",", ".")
                    Case Else
                        LanviVo.C_MssgBox.ucMssgBox("Error", LanviVo.ucMssgBoxTyp.OKOnly, "", "")
                End Select
                If sVal <> "" Then
                    Dim xmlElem = Parent.OwnerDocument.CreateElement(dt.Columns(y).ColumnName)
                    xmlElem.InnerText = sVal
                    xmlNode.AppendChild(xmlElem)
                End If
            Next
        Next
        dt = Nothing
    End Sub


    ''' <summary>
    ''' Writes the certificates linked to the contract. This query filters on ID_VERTRAG_KOPF and
    ''' has no ORDER BY, so element order follows whatever order the database returns.
    ''' </summary>
    Private Sub Zert(Parent As System.Xml.XmlElement, IdVertragKopf As Integer)
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ADR.KURZBEZEICHNUNG ADR_KURZ,T_ZERT_ART.KURZ ZERT_ART_KURZ,ADR_ZERT.NUMMER,VERTRAG_ZERT.PROZENT " _
                                                    & "FROM VERTRAG_ZERT LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT LEFT JOIN ADR ON ADR.ID = ADR_ZERT.ID_ADR LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART WHERE VERTRAG_ZERT.ID_VERTRAG_KOPF = " & IdVertragKopf)
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim xmlNode = Parent.OwnerDocument.CreateElement("VERTRAG_ZERT")
            Parent.AppendChild(xmlNode)
            Dim row As DataRow = dt.Rows(i)
            For y As Integer = 0 To dt.Columns.Count - 1
                Dim sVal As String = ""
                Select Case dt.Columns(y).ColumnName
                    Case "ADR_KURZ", "ZERT_ART_KURZ", "NUMMER"
                        sVal = row(y).ToString
                    Case "PROZENT"
                        ' PROZENT keeps its value but uses a point as separator, for example 7,5
                        ' becomes 7.5.
                        sVal = row(y).ToString.Replace(",", ".")
                    Case Else
                        LanviVo.C_MssgBox.ucMssgBox("Error", LanviVo.ucMssgBoxTyp.OKOnly, "", "")
                End Select
                If sVal <> "" Then
                    Dim xmlElem = Parent.OwnerDocument.CreateElement(dt.Columns(y).ColumnName)
                    xmlElem.InnerText = sVal
                    xmlNode.AppendChild(xmlElem)
                End If
            Next
        Next
        dt = Nothing
    End Sub


    ''' <summary>
    ''' Writes the deduction lines of the contract, sorted by LINE. MENGE_AUS comes from the
    ''' deduction type, and the tax code comes from T_MWST.
    ''' </summary>
    Private Sub Absch(Parent As System.Xml.XmlElement, IdVertragKopf As Integer)
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT T_ABSCHLAG_TYP.MENGE_AUS,VERTRAG_ABSCHLAG.LINE,VERTRAG_ABSCHLAG.BEZEICHNUNG,VERTRAG_ABSCHLAG.WERT," _
                                                    & "VERTRAG_ABSCHLAG.BASISWERT_VON,VERTRAG_ABSCHLAG.BASISWERT_BIS,VERTRAG_ABSCHLAG.WERT_LINE,VERTRAG_ABSCHLAG.SUBSET_DEF,T_MWST.KURZ T_MWST_KURZ," _
                                                    & "VERTRAG_ABSCHLAG.MWST_WIE_HOLZ,VERTRAG_ABSCHLAG.SKONTO,VERTRAG_ABSCHLAG.WHEN_0_UNTERDRUCK,VERTRAG_ABSCHLAG.ERLOESRELEVANT FROM VERTRAG_ABSCHLAG " _
                                                    & "LEFT JOIN T_ABSCHLAG_TYP ON T_ABSCHLAG_TYP.ID = VERTRAG_ABSCHLAG.ID_T_ABSCHLAG_TYP LEFT JOIN T_MWST ON T_MWST.ID = VERTRAG_ABSCHLAG.ID_T_MWST WHERE VERTRAG_ABSCHLAG.ID_VERTRAG_KOPF = " & IdVertragKopf & " ORDER BY VERTRAG_ABSCHLAG.LINE")
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim xmlNode = Parent.OwnerDocument.CreateElement("VERTRAG_ABSCHLAG")
            Parent.AppendChild(xmlNode)
            Dim row As DataRow = dt.Rows(i)
            For y As Integer = 0 To dt.Columns.Count - 1
                Dim sVal As String = ""
                Select Case dt.Columns(y).ColumnName
                    Case "MENGE_AUS", "LINE", "BEZEICHNUNG", "WERT_LINE", "SUBSET_DEF", "T_MWST_KURZ"
                        sVal = row(y).ToString
                    Case "WERT", "BASISWERT_VON", "BASISWERT_BIS"
                        ' Amounts and the from/to base values get a point as decimal separator, so
                        ' 0,25 becomes 0.25.
                        sVal = row(y).ToString.Replace(",", ".")
                    Case "MWST_WIE_HOLZ", "SKONTO", "WHEN_0_UNTERDRUCK", "ERLOESRELEVANT"
                        ' Four flags map to "1" when true. False or NULL leaves the tag out, so a
                        ' consumer cannot tell false from NULL in the output.
                        sVal = IIf(row(y).ToString <> "" AndAlso row(y) = True, 1, "")
                    Case Else
                        LanviVo.C_MssgBox.ucMssgBox("Error", LanviVo.ucMssgBoxTyp.OKOnly, "", "")
                End Select
                If sVal <> "" Then
                    Dim xmlElem = Parent.OwnerDocument.CreateElement(dt.Columns(y).ColumnName)
                    xmlElem.InnerText = sVal
                    xmlNode.AppendChild(xmlElem)
                End If
            Next
        Next
        ' Drops the local reference to the table after all rows for this contract have been
        ' appended to the document.
        dt = Nothing
    End Sub


End Class
