' Appends one DataTable row at a time to an XML file on disk. Each method loads the file from the
' given path, inserts a new empty record element as the first child of a fixed container, fills it
' with one child element per column, named after that column, and saves the file back to the same
' path. CreateXMLAdresses writes address records under ADRESSES/DATA and writes each byte-array
' column as Base64 into a separate ADR_BINARY record under ADRESSES/DATA_BINARY, tagged with the
' row's GUID. The three deletion-log methods write to WPV/DATA_DEL or ADRESSES/DATA_DEL and have
' no binary branch. The file must already hold the expected root and container elements, since
' each method only adds to it.
Imports System.Xml
Imports System.Xml.Serialization

Partial Public Class C_XML

    ''' <summary>
    ''' Writes row 0 of _dt, whatever _index holds. The _DokumentXML argument is overwritten by a
    ''' fresh load from _PathFileName. Because it is passed ByVal, the caller's document object is
    ''' never replaced, so the result exists only in the saved file.
    ''' </summary>
    Public Shared Sub CreateXMLAdresses(ByVal _DokumentXML As XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)
        'XML neu erstellen
        _DokumentXML = XDocument.Load(_PathFileName)

        ' The root must be ADRESSES and hold at least one DATA element; otherwise
        ' ElementAtOrDefault yields Nothing and AddFirst throws. AddFirst puts the new ADR before
        ' older records, which is why index 0 of the query below finds it.
        _DokumentXML.Elements("ADRESSES").Elements("DATA") _
                    .Select(Function(ADRESSES) ADRESSES) _
                    .ElementAtOrDefault(0).AddFirst(New XElement("ADR", ""))

        ' Daten
        Dim ele = _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR") _
                    .Select(Function(ADR) ADR) 'Zugriff auf "ADR" Objekt

        ' Holds the GUID column's value for tagging binary records. It is set only once the loop
        ' has passed the GUID column, so a Byte[] column placed before GUID gets an empty GUID
        ' element.
        Dim strGUID As String = ""
        ' Throws if the table has no rows.
        Dim row As DataRow = _dt.Rows(0)
        For i As Integer = 0 To _dt.Columns.Count - 1
            Dim strTableFieldName As String = _dt.Columns(i).ColumnName

            Select Case strTableFieldName
                ' GEO_POSITION skips the date and binary checks, and the raw value is handed to
                ' XElement as content. A DBNull value gives an empty string from ToString, so it
                ' ends up as an empty element.
                Case "GEO_POSITION"
                    ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i))))
                Case Else
                    If _dt.Columns(i).ColumnName = "GUID" Then
                        strGUID = row(i).ToString
                    End If

                    ' DBNull and empty strings both land here, so a null NAME column is written as
                    ' <NAME></NAME>.
                    If row(i).ToString = "" Then
                        ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
                    Else

                        ' The type is matched by its short CLR name. A DateTime column is written
                        ' with the pattern dd.MM.yyyy HH:mm:ss, meaning two-digit day and month, a
                        ' four-digit year and a 24-hour clock.
                        If _dt.Columns(i).DataType.Name = "DateTime" Then
                            ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), _
                            "dd.MM.yyyy HH:mm:ss"))))
                        ElseIf _dt.Columns(i).DataType.Name = "Byte[]" Then

                            ' Each Byte[] column opens its own ADR_BINARY record at the front of
                            ' the first DATA_BINARY container. A row with two binary columns
                            ' therefore yields two records, each with its own GUID element.
                            _DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY") _
                            .Select(Function(ADRESSES) ADRESSES) _
                            .ElementAtOrDefault(0).AddFirst(New XElement("ADR_BINARY", ""))


                            ' jede ADR sollte eine GUID-Feld erhalten. Daher vor dem Import der Adressen die entsprechende GUID eintragen.
                            Dim u1 As Object = Convert.ToBase64String(CType(row(i), Byte()))

                            ' The bytes are now Base64 text; for example, bytes 1, 2, 3 become
                            ' AQID. As with DATA, index 0 is the ADR_BINARY just inserted by
                            ' AddFirst.
                            Dim ele4 = _DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_BINARY") _
                            .Select(Function(ADR) ADR) 'Zugriff auf "DATA_BINARY") "ADR" Objekt


                            ' The GUID element links this binary record back to its ADR record
                            ' under DATA.
                            ele4.ElementAtOrDefault(0).Add(New XElement("GUID", strGUID))
                            ele4.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, u1.ToString)))

                        Else

                            ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))

                        End If

                    End If

            End Select
        Next

        ' Save overwrites the file at the same path with the loaded content plus the new records.
        _DokumentXML.Save(_PathFileName)
    End Sub

    ''' <summary>
    ''' Follows the same flow as CreateXMLAdresses but takes row _index of _dt and writes a new
    ''' WPV_DEL_LOG record at the front of WPV/DATA_DEL, so the root must be WPV. An _index outside
    ''' the row range throws.
    ''' </summary>
    Public Shared Sub CreateXMLWPVDelLog(ByVal _DokumentXML As XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)
        'XML  erstellen
        _DokumentXML = XDocument.Load(_PathFileName)

        _DokumentXML.Elements("WPV").Elements("DATA_DEL") _
                    .Select(Function(DATA_DEL) DATA_DEL) _
                    .ElementAtOrDefault(0).AddFirst(New XElement("WPV_DEL_LOG", ""))

        ' Daten
        Dim ele = _DokumentXML.Elements("WPV").Elements("DATA_DEL").Elements("WPV_DEL_LOG") _
                    .Select(Function(ADR_DEL_LOG) ADR_DEL_LOG) 'Zugriff auf WPV_DEL_LOG Objekt


        Dim row As DataRow = _dt.Rows(_index)
        For i As Integer = 0 To _dt.Columns.Count - 1
            Dim strTableFieldName As String = _dt.Columns(i).ColumnName

            Select Case strTableFieldName
                Case "GEO_POSITION"
                    ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i))))
                Case Else
                    If _dt.Columns(i).ColumnName = "GUID" Then
                        row(i).ToString()
                    End If

                    If row(i).ToString = "" Then
                        ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
                    Else

                        ' With no Byte[] branch, every non-empty value that is not a date, binary
                        ' ones included, is written through ToString.
                        If _dt.Columns(i).DataType.Name = "DateTime" Then
                            ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), _
                            "dd.MM.yyyy HH:mm:ss"))))

                        Else

                            ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))

                        End If

                    End If

            End Select
        Next

        _DokumentXML.Save(_PathFileName)
    End Sub


    ''' <summary>
    ''' Writes row _index into a new ADR_DEL_LOG record at the front of ADRESSES/DATA_DEL, using the
    ''' same per-column rules as the WPV log.
    ''' </summary>
    Public Shared Sub CreateXMLAdressesDelLog(ByVal _DokumentXML As XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)
        'XML  erstellen
        _DokumentXML = XDocument.Load(_PathFileName)

        _DokumentXML.Elements("ADRESSES").Elements("DATA_DEL") _
                    .Select(Function(DATA_DEL) DATA_DEL) _
                    .ElementAtOrDefault(0).AddFirst(New XElement("ADR_DEL_LOG", ""))

        ' Daten
        Dim ele = _DokumentXML.Elements("ADRESSES").Elements("DATA_DEL").Elements("ADR_DEL_LOG") _
                    .Select(Function(ADR_DEL_LOG) ADR_DEL_LOG) 'Zugriff auf  ADR_DEL_LOG Objekt


        Dim row As DataRow = _dt.Rows(_index)
        For i As Integer = 0 To _dt.Columns.Count - 1
            Dim strTableFieldName As String = _dt.Columns(i).ColumnName

            Select Case strTableFieldName
                Case "GEO_POSITION"
                    ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i))))
                Case Else
                    If _dt.Columns(i).ColumnName = "GUID" Then
                        row(i).ToString()
                    End If

                    If row(i).ToString = "" Then
                        ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
                    Else

                        If _dt.Columns(i).DataType.Name = "DateTime" Then
                            ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), _
                            "dd.MM.yyyy HH:mm:ss"))))

                        Else

                            ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))

                        End If

                    End If

            End Select
        Next

        _DokumentXML.Save(_PathFileName)
    End Sub

    ''' <summary>
    ''' Works like CreateXMLAdressesDelLog but creates an ADR_KAT_GR_DEL_LOG record in the same
    ''' DATA_DEL container. Filtering by that name keeps the two log types apart, and the newest
    ''' record of each type comes first.
    ''' </summary>
    Public Shared Sub CreateXMLAdressesKatGrDelLog(ByVal _DokumentXML As XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)
        'XML  erstellen
        _DokumentXML = XDocument.Load(_PathFileName)

        _DokumentXML.Elements("ADRESSES").Elements("DATA_DEL") _
                    .Select(Function(DATA_DEL) DATA_DEL) _
                    .ElementAtOrDefault(0).AddFirst(New XElement("ADR_KAT_GR_DEL_LOG", ""))

        ' Daten
        Dim ele = _DokumentXML.Elements("ADRESSES").Elements("DATA_DEL").Elements("ADR_KAT_GR_DEL_LOG") _
                    .Select(Function(ADR_KAT_GR_DEL_LOG) ADR_KAT_GR_DEL_LOG) 'Zugriff auf  ADR_KAT_GR_DEL_LOG Objekt


        Dim row As DataRow = _dt.Rows(_index)
        For i As Integer = 0 To _dt.Columns.Count - 1
            Dim strTableFieldName As String = _dt.Columns(i).ColumnName

            Select Case strTableFieldName
                Case "GEO_POSITION"
                    ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i))))
                Case Else
                    If _dt.Columns(i).ColumnName = "GUID" Then
                        row(i).ToString()
                    End If

                    If row(i).ToString = "" Then
                        ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
                    Else

                        If _dt.Columns(i).DataType.Name = "DateTime" Then

                            ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), _
                            "dd.MM.yyyy HH:mm:ss"))))

                        Else

                            ele.ElementAtOrDefault(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))

                        End If

                    End If

            End Select
        Next

        ' The changes reach only the file at _PathFileName; nothing is returned to the caller.
        _DokumentXML.Save(_PathFileName)
    End Sub

End Class
