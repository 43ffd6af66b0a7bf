' Builds the header part of an XML file for a record under the WPV root, and optionally user
' links, by editing a file that already exists on disk. Each method ignores the XDocument it is
' passed. It reloads the document from _PathFileName, inserts its elements and saves back to the
' same path, so the file must already hold WPV/DATA (and WPV/DATA_BINARY for binary columns).
' Calls must come in order: a WPV_KOPF method must run before CreateXMLWPV_USERS, which adds under
' the first WPV_KOPF.
Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml.Linq

Partial Public Class C_XML

#Region "Methods"

#Region "WPV_KOPF"

    ''' <summary>
    ''' Writes a fixed set of header fields as children of a new WPV_KOPF element, in the order of
    ''' the Add calls below, which differs from the parameter order. _index is not read. Because
    ''' WPV_KOPF is inserted with AddFirst into the first DATA, the (0) lookup on every following
    ''' line finds the new element even if that DATA already held a WPV_KOPF.
    ''' </summary>
    Public Shared Sub CreateXMLWPV_KOPF_old(ByVal _DokumentXML As XDocument, _
                                            ByVal _PathFileName As String, _
                                            ByVal _index As Integer, _
                                            ByVal ID As String, _
                                            ByVal GUID As String, _
                                            ByVal NUMMER As String, _
                                            ByVal FWJ As String, _
                                            ByVal DATUM As String, _
                                            ByVal DATUM_AND As String, _
                                            ByVal KURZBEZEICHNUNG As String, _
                                            ByVal NAME As String, _
                                            ByVal VORNAME As String, _
                                            ByVal STRASSE As String, _
                                            ByVal PLZ As String, _
                                            ByVal ORT As String, _
                                            ByVal FIRMA As String, _
                                            ByVal ADR_GUID As String, _
                                            ByVal WPV_BEMERKUNG As String)

        ' Reloading replaces only the local copy of the parameter, so the caller's XDocument is
        ' left unchanged and only the saved file carries the result.
        _DokumentXML = XDocument.Load(_PathFileName)

        'WPV_KOPF
        _DokumentXML.Elements("WPV").Elements("DATA").Select(Function(WPV) WPV)(0).AddFirst(New XElement("WPV_KOPF", ""))

        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("ID_LOCAL", ID))
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("GUID_LOCAL", GUID))
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("NUMMER", NUMMER))
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("FWJ", FWJ))

        ' A non-empty date string is parsed with CDate, which uses the current culture, and
        ' rewritten as day.month.year with 24-hour time, so 2024-03-05 14:07 becomes "05.03.2024
        ' 14:07:09" with its seconds. An empty string is written as an empty element. A string
        ' CDate cannot parse throws before the file is saved.
        If DATUM <> "" Then
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("DATUM", Format(CDate(DATUM), "dd.MM.yyyy HH:mm:ss")))
        Else
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("DATUM", DATUM))
        End If

        If DATUM_AND <> "" Then
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("DATUM_ANDERUNG", Format(CDate(DATUM_AND), "dd.MM.yyyy HH:mm:ss")))
        Else
            _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("DATUM_ANDERUNG", DATUM_AND))
        End If

        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("BEMERKUNG", WPV_BEMERKUNG))

        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("KURZ", KURZBEZEICHNUNG))

        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("NAME", NAME))

        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("VORNAME", VORNAME))

        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("ADR_GUID", ADR_GUID))

        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("STRASSE", STRASSE))

        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("PLZ", PLZ))

        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("ORT", ORT))

        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement("FIRMA", FIRMA))

        _DokumentXML.Save(_PathFileName)

    End Sub

    ''' <summary>
    ''' Writes the first row of _dt into a new WPV_KOPF, one child element per column, named after
    ''' the column and in column order; _index is not read. The row must exist and every column name
    ''' must be a valid XML name, or the call throws before saving.
    ''' </summary>
    Public Shared Sub CreateXMLWPV_KOPF(ByVal _DokumentXML As XDocument, _
                                        ByVal _PathFileName As String, _
                                        ByVal _index As Integer, _
                                        ByVal _dt As DataTable)

        _DokumentXML = XDocument.Load(_PathFileName)

        'WPV_KOPF
        _DokumentXML.Elements("WPV").Elements("DATA").Select(Function(WPV) WPV)(0).AddFirst(New XElement("WPV_KOPF", ""))

        ' Holds the GUID column's value for any binary record written later in the loop. A Byte[]
        ' column placed before the GUID column gets an empty GUID.
        Dim GUID As String = ""
        With _dt.Rows(0)
            For datacolumncounter As Integer = 0 To _dt.Columns.Count - 1
                'brauchen wir wohl doch
                Dim _columnname As String = _dt.Columns.Item(datacolumncounter).ColumnName

                ' GEO_POSITION is added as the raw cell object rather than its ToString text, so
                ' XElement decides how to render it. An empty cell still gives an empty element.
                If _dt.Columns.Item(datacolumncounter).ColumnName = "GEO_POSITION" Then
                    _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement(_dt.Columns.Item(datacolumncounter).ColumnName.ToString, _
                                                                                                                                                       IIf(.Item(datacolumncounter).ToString = "", String.Empty, .Item(datacolumncounter))))

                Else

                    If _dt.Columns.Item(datacolumncounter).ColumnName = "GUID" Then
                        GUID = .Item(datacolumncounter).ToString
                    End If

                    ' Empty values, including DBNull, are written first as empty elements, so the
                    ' date and binary branches below only see values that are present.
                    If .Item(datacolumncounter).ToString = "" Then
                        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement(_dt.Columns.Item(datacolumncounter).ColumnName.ToString, String.Empty))


                    ElseIf _dt.Columns.Item(datacolumncounter).DataType.Name = "DateTime" Then
                        ' Uses the same date pattern as the fixed-field method, but formats the
                        ' DateTime value directly, so no culture-based string parsing is involved
                        ' here.
                        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement(_dt.Columns.Item(datacolumncounter).ColumnName.ToString, _
                                                                                                                                                   IIf(.Item(datacolumncounter).ToString = "", String.Empty, Format(.Item(datacolumncounter), "dd.MM.yyyy HH:mm:ss"))))
                    ElseIf _dt.Columns.Item(datacolumncounter).DataType.Name = "Byte[]" Then
                        ' Each Byte[] column creates its own WPV_KOPF_BINARY under the first
                        ' DATA_BINARY. Because AddFirst puts it at the front, foo(0) below is
                        ' always the element just created. The binary data does not go into
                        ' WPV_KOPF at all.
                        _DokumentXML.Elements("WPV").Elements("DATA_BINARY").Select(Function(WPV) WPV)(0).AddFirst(New XElement("WPV_KOPF_BINARY", ""))
                        ' Base64 keeps the bytes as plain element text. For example, the bytes 1,
                        ' 2, 3 become "AQID".
                        Dim xmlfile As Object = Convert.ToBase64String(CType(.Item(datacolumncounter), Byte()))

                        ' The GUID and the data go into the first WPV_KOPF_BINARY under
                        ' WPV/DATA_BINARY, so DATA_BINARY must already exist.
                        Dim foo As IEnumerable(Of XElement) = _DokumentXML.Elements("WPV").Elements("DATA_BINARY").Elements("WPV_KOPF_BINARY").Select(Function(ADR) ADR)
                        foo(0).Add(New XElement("GUID", GUID))
                        foo(0).Add(New XElement(_dt.Columns.Item(datacolumncounter).ColumnName.ToString, _
                                                                                                                                                       IIf(.Item(datacolumncounter).ToString = "", String.Empty, xmlfile.ToString)))
                    Else

                        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV_KOPF) WPV_KOPF)(0).Add(New XElement(_dt.Columns.Item(datacolumncounter).ColumnName.ToString, _
                                                                                                                                                       IIf(.Item(datacolumncounter).ToString = "", String.Empty, .Item(datacolumncounter).ToString)))

                    End If

                End If

            Next
        End With
        ' Saving only after the loop means a failure on any column leaves the file on disk
        ' untouched.
        _DokumentXML.Save(_PathFileName)

    End Sub

#End Region

#Region "wpv user"

    ''' <summary>
    ''' Adds one ADR element to the end of the first WPV_KOPF, then sets ASPNET_USERID on the ADR at
    ''' position _index among all ADR elements found under every WPV_KOPF.
    ''' </summary>
    Public Shared Sub CreateXMLWPV_USERS(ByVal _DokumentXML As XDocument, _
                                            ByVal _PathFileName As String, _
                                            ByVal _index As Integer, _
                                            ByVal GUID As String)

        _DokumentXML = XDocument.Load(_PathFileName)

        'ASPNET_USERID
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV) WPV)(0).Add(New XElement("ADR", ""))
        ' _index must equal the number of ADR elements that already existed for the new one to be
        ' chosen. For example, the first call passes 0, and a second call on the same file passes
        ' 1. A smaller value adds a second ASPNET_USERID to an older ADR and leaves the new one
        ' empty.
        _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("ADR").Select(Function(ADR) ADR)(_index).Add(New XElement("ASPNET_USERID", GUID))

        ' The ADR is saved even when it stays empty, so a failed lookup above is the only path
        ' that leaves the file unchanged.
        _DokumentXML.Save(_PathFileName)

    End Sub


#End Region

#End Region


End Class
