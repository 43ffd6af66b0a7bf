' Copies address data from DataTables into an XML file on disk. Each method reloads the file, adds
' one new empty section (ADR_WB, ADR_FREE, ADR_KAT or ADR_QUASATOR) under the first
' ADRESSES/DATA/ADR element, fills the section at position _index with one child element per table
' column, and saves over the file. The file is the only state shared between calls. For the new
' section to be the one filled, _index must equal the number of same-named sections already in the
' file before the call.
Imports System.Xml


Partial Public Class C_XML

    Public Shared Sub CreateXMLAdressesWB(ByVal _DokumentXML As System.Xml.Linq.XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)

        ' _DokumentXML is passed ByVal, so loading into it here never reaches the caller's
        ' variable. The file must already hold at least one ADRESSES/DATA/ADR element, or a(0)
        ' fails.
        _DokumentXML = Xml.Linq.XDocument.Load(_PathFileName)
        Dim a = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR")
                Select ADRESSES

        ' The new section always goes under the first ADR, whatever _index is.
        a(0).Add(New Xml.Linq.XElement("ADR_WB", ""))
        ' b is a deferred query, so each b(_index) below searches the live tree again, and it
        ' includes the section just added. Sections under every ADR are counted, in document
        ' order.
        Dim b = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_WB")
                Select ADRESSES

        Dim dr As DataRow
        ' Unlike KAT and Quasator, this always takes row 0 whatever _index is.
        dr = _dt.Rows(0)


        For i As Integer = 0 To _dt.Columns.Count - 1

            ' And evaluates both sides, but only a DateTime column with a non-empty value takes
            ' this branch. DBNull gives an empty ToString, so nulls end up as empty elements in
            ' the Else branch.
            If _dt.Columns(i).DataType.Name = "DateTime" And dr.Item(i).ToString <> "" Then
                b(_index).Add(New Xml.Linq.XElement(_dt.Columns(i).ColumnName.ToString, IIf(dr.Item(i).ToString = "", String.Empty, Format(dr.Item(i), "dd.MM.yyyy HH:mm:ss"))))

            Else
                ' Non-date values use their default ToString, so numbers follow the current
                ' culture's formatting.
                b(_index).Add(New Xml.Linq.XElement(_dt.Columns(i).ColumnName.ToString, IIf(dr.Item(i).ToString = "", String.Empty, dr.Item(i).ToString)))
            End If

        Next

        _DokumentXML.Save(_PathFileName)


    End Sub

    ''' <summary>
    ''' Works like CreateXMLAdressesWB and also always reads table row 0, only into an ADR_FREE
    ''' section.
    ''' </summary>
    Public Shared Sub CreateXMLAdressesFree(ByVal _DokumentXML As System.Xml.Linq.XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)

        _DokumentXML = Xml.Linq.XDocument.Load(_PathFileName)
        Dim a = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR")
                Select ADRESSES

        a(0).Add(New Xml.Linq.XElement("ADR_FREE", ""))
        Dim b = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_FREE")
                Select ADRESSES

        Dim dr As DataRow
        dr = _dt.Rows(0)

        For i As Integer = 0 To _dt.Columns.Count - 1

            If _dt.Columns(i).DataType.Name = "DateTime" And dr.Item(i).ToString <> "" Then
                b(_index).Add(New Xml.Linq.XElement(_dt.Columns(i).ColumnName.ToString, IIf(dr.Item(i).ToString = "", String.Empty, Format(dr.Item(i), "dd.MM.yyyy HH:mm:ss"))))

            Else
                b(_index).Add(New Xml.Linq.XElement(_dt.Columns(i).ColumnName.ToString, IIf(dr.Item(i).ToString = "", String.Empty, dr.Item(i).ToString)))
            End If

        Next

        _DokumentXML.Save(_PathFileName)

    End Sub

    ''' <summary>
    ''' Here _index picks both the table row and the ADR_KAT section, so the table needs at least
    ''' _index + 1 rows.
    ''' </summary>
    Public Shared Sub CreateXMLAdressesKAT(ByVal _DokumentXML As System.Xml.Linq.XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)

        _DokumentXML = Xml.Linq.XDocument.Load(_PathFileName)
        Dim a = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR")
                Select ADRESSES

        a(0).Add(New Xml.Linq.XElement("ADR_KAT", ""))
        Dim b = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_KAT")
                Select ADRESSES

        Dim dr As DataRow
        dr = _dt.Rows(_index)

        For i As Integer = 0 To _dt.Columns.Count - 1

            If _dt.Columns(i).DataType.Name = "DateTime" And dr.Item(i).ToString <> "" Then
                b(_index).Add(New Xml.Linq.XElement(_dt.Columns(i).ColumnName.ToString, IIf(dr.Item(i).ToString = "", String.Empty, Format(dr.Item(i), "dd.MM.yyyy HH:mm:ss"))))

            Else
                b(_index).Add(New Xml.Linq.XElement(_dt.Columns(i).ColumnName.ToString, IIf(dr.Item(i).ToString = "", String.Empty, dr.Item(i).ToString)))
            End If

        Next

        _DokumentXML.Save(_PathFileName)

    End Sub

    ''' <summary>
    ''' Columns are checked in this order: empty value first, then DateTime, then SqlGeometry, then
    ''' everything else. The optional dtGeo adds one QUASATOR_GEO child per row.
    ''' </summary>
    Public Shared Sub CreateXMLAdressesQuasator(ByVal _DokumentXML As System.Xml.Linq.XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable, ByVal dtGeo As DataTable)

        _DokumentXML = Xml.Linq.XDocument.Load(_PathFileName)
        Dim a = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR")
                Select ADRESSES

        a(0).Add(New Xml.Linq.XElement("ADR_QUASATOR", ""))
        Dim b = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_QUASATOR")
                Select ADRESSES

        Dim dr As DataRow
        ' Like KAT, the row comes from _index rather than always row 0.
        dr = _dt.Rows(_index)

        For i As Integer = 0 To _dt.Columns.Count - 1
            ' DBNull and empty strings stop here, so the branches below only see values with text.
            If dr.Item(i).ToString = "" Then
                b(_index).Add(New Xml.Linq.XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
            ElseIf _dt.Columns(i).DataType.Name = "DateTime" Then
                b(_index).Add(New Xml.Linq.XElement(_dt.Columns(i).ColumnName.ToString, IIf(dr.Item(i).ToString = "", String.Empty, Format(dr.Item(i), "dd.MM.yyyy HH:mm:ss"))))
            ElseIf _dt.Columns(i).DataType.Name = "SqlGeometry" Then
                ' isNull and STSrid are late-bound calls on the SqlGeometry value.
                If dr.Item(i).isNull Then
                    b(_index).Add(New Xml.Linq.XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
                Else
                    ' Geometry is written as its quoted text, a comma, then the SRID. For example,
                    ' text POINT (1 2) with SRID 4326 gives 'POINT (1 2)',4326.
                    b(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, "'" & dr.Item(i).ToString & "'," & dr.Item(i).STSrid.ToString))
                End If

            Else
                b(_index).Add(New Xml.Linq.XElement(_dt.Columns(i).ColumnName.ToString, IIf(dr.Item(i).ToString = "", String.Empty, dr.Item(i).ToString)))
            End If

        Next

        ' Nothing or an empty dtGeo skips the geo part, and the section keeps only the column
        ' elements.
        If dtGeo IsNot Nothing Then
            If dtGeo.Rows.Count > 0 Then
                For i As Integer = 0 To dtGeo.Rows.Count - 1

                    b(_index).Add(New Xml.Linq.XElement("QUASATOR_GEO", ""))

                    ' geo(i) is the element added in this pass only if b(_index) had no
                    ' QUASATOR_GEO before the loop.
                    Dim geo = From g In b(_index).Elements("QUASATOR_GEO")
                              Select g

                    ' dtGeo needs the columns ID_T_QUASATOR, TYP, INFO, GEO_TEXT and SRID. GEO_TEXT
                    ' is written as GEO.
                    geo(i).Add(New Xml.Linq.XElement("ID_T_QUASATOR", dtGeo.Rows(i).Item("ID_T_QUASATOR").ToString))
                    geo(i).Add(New Xml.Linq.XElement("TYP", dtGeo.Rows(i).Item("TYP").ToString))
                    geo(i).Add(New Xml.Linq.XElement("INFO", dtGeo.Rows(i).Item("INFO").ToString))
                    geo(i).Add(New Xml.Linq.XElement("GEO", dtGeo.Rows(i).Item("GEO_TEXT").ToString))
                    geo(i).Add(New Xml.Linq.XElement("SRID", dtGeo.Rows(i).Item("SRID").ToString))

                Next

            End If
        End If


        ' One Save after all additions, so a failure before this point leaves the file unchanged.
        _DokumentXML.Save(_PathFileName)

    End Sub


    ''' <summary>
    ''' Overload with no geo table: it forwards Nothing, so no QUASATOR_GEO elements are written.
    ''' </summary>
    Public Shared Sub CreateXMLAdressesQuasator(ByVal _DokumentXML As System.Xml.Linq.XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)
        CreateXMLAdressesQuasator(_DokumentXML, _PathFileName, _index, _dt, Nothing)
    End Sub

    Public Shared Sub CreateXMLAdressesGemarkung(ByVal _DokumentXML As System.Xml.Linq.XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)
        ' Forwards to the five-argument CreateXMLAdressesGemarkung with Nothing as the last
        ' argument.
        CreateXMLAdressesGemarkung(_DokumentXML, _PathFileName, _index, _dt, Nothing)
    End Sub


End Class
