' Appends planning and document records from DataTable rows to an existing WPV XML file, with each
' call loading the file, adding one record and saving it back. Each method hangs its new element
' under the first WPV/DATA/WPV_KOPF node and then finds it again by _index among all same-named
' elements, so calls for one file must run with _index 0, 1, 2 in order. Column names become
' element names, and null values become empty elements. Document byte columns go to a separate
' WPV/DATA_BINARY block that is linked back by ID and GUID.
Imports System.Data.Common
Imports System.Xml
Imports System.Xml.Linq
Partial Public Class C_XML

#Region "XML Dateien schreiben"

    ''' <summary>
    ''' Einen Lagerbestand XML Plan Gem Anlegen
    ''' </summary>
    ''' <param name="_DokumentXML">XDocument - aktuelle Instanz XDoc</param>
    ''' <param name="_PathFileName">Pfad und Dateiname</param>
    ''' <param name="_index">index-Position in der Child-Node XElement</param>
    ''' <param name="_dt">eine bereits vorhandene Datatable mit der WPV_PLAN Struktur</param>
    Public Shared Sub CreateXMLWPV_PLAN(_DokumentXML As XDocument, _PathFileName As String, _index As Integer, _dt As DataTable, _dtGem As DataTable, _dtWald As DataTable)

        '### CHANGELOG ###
        '------------------------
        '### 30.08.2021       *** => XML_KOPF
        '### 24.09.2021       *** => zusätzlich das _index hinzugefügt
        _DokumentXML = XDocument.Load(_PathFileName)

        ' The file is reloaded, so the XDocument argument is ignored. The file must already
        ' contain WPV/DATA/WPV_KOPF, otherwise the Add on the next line throws.
        Dim query = From adr In _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF") Select adr
        query(0).Add(New XElement("WPV_PLAN", ""))

        ' This collects WPV_PLAN from every WPV_KOPF in document order. The element just appended
        ' is at position _index only if that many plans were written before it.
        Dim query1 = From adr In _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_PLAN") Select adr

        Dim row = _dt.Rows(_index)
        With _dt
            For i As Integer = 0 To _dt.Columns.Count - 1

                ' DBNull gives an empty string, so null dates skip formatting and become empty
                ' elements. For example, 5 March 2021 14:07:09 is written as 05.03.2021 14:07:09.
                If _dt.Columns(i).DataType.Name = "DateTime" And row(i).ToString <> "" Then
                    query1(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), "dd.MM.yyyy HH:mm:ss"))))
                Else
                    query1(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))
                End If

            Next
        End With

        'WPV_PLAN_GEM & WPV_PLAN_WALD
        If _dtGem.Rows.Count > 0 Then
            For x As Integer = 0 To _dtGem.Rows.Count - 1
                ' Each child row gets its own PLAN_GEM, and query2(x) finds it because Elements
                ' filters by name and the plan had no PLAN_GEM before this loop.
                query1(_index).Add(New XElement("PLAN_GEM", ""))

                Dim query2 = query1(_index).Elements("PLAN_GEM")

                With _dtGem
                    Dim rowGem = _dtGem.Rows(x)
                    For i As Integer = 0 To _dtGem.Columns.Count - 1

                        If _dtGem.Columns(i).DataType.Name = "DateTime" And rowGem(i).ToString <> "" Then
                            query2(x).Add(New XElement(_dtGem.Columns(i).ColumnName.ToString, IIf(rowGem(i).ToString = "", String.Empty, Format(rowGem(i), "dd.MM.yyyy HH:mm:ss"))))
                        Else
                            query2(x).Add(New XElement(_dtGem.Columns(i).ColumnName.ToString, IIf(rowGem(i).ToString = "", String.Empty, rowGem(i).ToString)))
                        End If

                    Next
                End With

            Next
        End If

        If _dtWald.Rows.Count > 0 Then
            For x As Integer = 0 To _dtWald.Rows.Count - 1
                ' PLAN_WALD children follow all PLAN_GEM children, and indexing by x still works
                ' because only PLAN_WALD elements are counted.
                query1(_index).Add(New XElement("PLAN_WALD", ""))

                Dim query2 = query1(_index).Elements("PLAN_WALD")

                With _dtWald
                    Dim rowWald = _dtWald.Rows(x)
                    For i As Integer = 0 To _dtWald.Columns.Count - 1

                        If _dtWald.Columns(i).DataType.Name = "DateTime" And rowWald(i).ToString <> "" Then
                            query2(x).Add(New XElement(_dtWald.Columns(i).ColumnName.ToString, IIf(rowWald(i).ToString = "", String.Empty, Format(rowWald(i), "dd.MM.yyyy HH:mm:ss"))))
                        Else
                            query2(x).Add(New XElement(_dtWald.Columns(i).ColumnName.ToString, IIf(rowWald(i).ToString = "", String.Empty, rowWald(i).ToString)))
                        End If

                    Next
                End With

            Next
        End If

        ' Overwrites _PathFileName with the whole modified document.
        _DokumentXML.Save(_PathFileName)


    End Sub


    ''' <summary>
    ''' Einen Lagerbestand XML Dateien  Anlegen
    ''' </summary>
    ''' <param name="_DokumentXML">XDocument - aktuelle Instanz XDoc</param>
    ''' <param name="_PathFileName">Pfad und Dateiname</param>
    ''' <param name="_index">index-Position in der Child-Node XElement</param>
    ''' <param name="_dt">eine bereits vorhandene Datatable mit der WPV_Dokumente Struktur</param>
    Public Shared Sub CreateXMLWPV_Dokumente(_DokumentXML As XDocument, _PathFileName As String, _index As Integer, _dt As DataTable)

        '### CHANGELOG ###
        '------------------------
        '### 30.08.2021       *** => XML_KOPF
        '### 18.09.2021       *** => Bytes wird nun mit BASE64 hinzugefügt
        '### 24.09.2021       *** => zusätzlich das _index hinzugefügt
        _DokumentXML = XDocument.Load(_PathFileName)


        ' This has the same WPV/DATA/WPV_KOPF precondition and _index ordering as the plan method.
        Dim query = From adr In _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF") Select adr
        query(0).Add(New XElement("WPV_DOKUMENTE", ""))

        Dim query0 = From adr In _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_DOKUMENTE") Select adr

        ' ID and GUID are filled as the columns are walked. They reach the binary record only if
        ' their columns come before the Byte[] column, otherwise the record gets empty strings.
        Dim ID As String = ""
        Dim GUID As String = ""
        Dim row = _dt.Rows(_index)
        With _dt

            For i As Integer = 0 To _dt.Columns.Count - 1

                If _dt.Columns(i).ColumnName = "ID" Then ID = row(i).ToString
                If _dt.Columns(i).ColumnName = "GUID" Then GUID = row(i).ToString

                ' DBNull is caught before any type check, so a null byte column becomes an empty
                ' element under WPV_DOKUMENTE instead of a binary record.
                If row(i).ToString = "" Then
                    query0(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
                ElseIf _dt.Columns(i).DataType.Name = "DateTime" Then
                    query0(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), "dd.MM.yyyy HH:mm:ss"))))

                ElseIf _dt.Columns(i).DataType.Name = "Byte[]" Then

                    ' A non-null Byte[] value is not written under WPV_DOKUMENTE. Its Base64 text
                    ' goes into a new WPV_DOKUMENTE_BINARY, which needs an existing
                    ' WPV/DATA_BINARY node.
                    Dim query1 = From adr In _DokumentXML.Elements("WPV").Elements("DATA_BINARY") Select adr
                    ' AddFirst makes query2(0) the record just created, so binary records end up
                    ' in reverse call order.
                    query1(0).AddFirst(New XElement("WPV_DOKUMENTE_BINARY", ""))

                    Dim query2 = From adr In _DokumentXML.Elements("WPV").Elements("DATA_BINARY").Elements("WPV_DOKUMENTE_BINARY") Select adr

                    ' For example, the bytes 1, 2, 3 become "AQID".
                    Dim _bytes As Object = Convert.ToBase64String(CType(row(i), Byte()))
                    query2(0).Add(New XElement("ID_WPV_DOC", ID))
                    query2(0).Add(New XElement("GUID", GUID))
                    query2(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, _bytes.ToString)))

                Else
                    query0(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))
                End If

            Next

        End With
        _DokumentXML.Save(_PathFileName)


    End Sub

#End Region


End Class
