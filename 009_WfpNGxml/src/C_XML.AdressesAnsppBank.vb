' Appends one DataTable row at a time as a new child element to an XML file on disk: address
' contacts, banks and groups go under the first ADR of an ADRESSES/DATA document, while GEMARKUNG
' and GEO_POSITION rows go under the first DATA element. Each method reloads the file from
' _PathFileName, so the XDocument argument is replaced and only the saved file carries the result.
' The file is saved at the end of every call. Calls for the rows of one table must therefore run
' one after another, in row order, against the same file.
Imports System.Xml.Serialization
Imports System.Xml.XPath

Imports System.Data.SqlTypes

Partial Public Class C_XML

    ''' <summary>
    ''' Turns row _index of _dt into one ADR_ANSPRECH element with a child per column, named after
    ''' the column.
    ''' </summary>
    Public Shared Sub CreateXMLAdressesAnspp(_DokumentXML As XDocument, _PathFileName As String, _index As Integer, _dt As DataTable)
        _DokumentXML = XDocument.Load(_PathFileName)

        ' The root must be ADRESSES with DATA/ADR under it; if no ADR exists, elemADRESSES(0) is
        ' Nothing and the Add below throws.
        Dim elemADRESSES = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR")

        ' The new element always goes under the first ADR, appended after its existing children.
        elemADRESSES(0).Add(New XElement("ADR_ANSPRECH", ""))
        ' The query is deferred, so each indexed access re-runs it and sees the element just
        ' added. Calls for rows 0, 1 and 2 on a file that starts without ADR_ANSPRECH leave three
        ' of them, and the call for row 2 picks the third, which is its own.
        Dim elemADR_ANSPRECH = From ADR_ANSPRECH In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_ANSPRECH")

        'Ein Datensatz ist für 1 neuen Punkt im Dokument da
        Dim row As DataRow = _dt.Rows(_index)

        For i As Integer = 0 To _dt.Columns.Count - 1
            ' A DBNull value gives an empty ToString, so null dates skip formatting and fall to
            ' the Else branch as an empty element.
            If _dt.Columns(i).DataType.Name = "DateTime" And row(i).ToString <> "" Then
                ' Dates are written day first with a 24-hour time, regardless of the current
                ' culture.
                elemADR_ANSPRECH(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), "dd.MM.yyyy HH:mm:ss"))))
            Else
                ' Non-date values use their default ToString, which depends on the current culture
                ' for numbers.
                elemADR_ANSPRECH(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))
            End If
        Next
        ' Overwrites the file; the next call reloads it and sees this row's element.
        _DokumentXML.Save(_PathFileName)
    End Sub

    ''' <summary>
    ''' Works like CreateXMLAdressesAnspp, but builds an ADR_BANK element.
    ''' </summary>
    Public Shared Sub CreateXMLAdressesBank(_DokumentXML As XDocument, _PathFileName As String, _index As Integer, _dt As DataTable)
        _DokumentXML = XDocument.Load(_PathFileName)

        Dim elemADRESSES = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR")

        elemADRESSES(0).Add(New XElement("ADR_BANK", ""))
        Dim elemADR_BANK = From ADR_BANK In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_BANK")

        'Ein Datensatz ist für 1 neuen Punkt im Dokument da
        Dim row As DataRow = _dt.Rows(_index)

        For i As Integer = 0 To _dt.Columns.Count - 1
            If _dt.Columns(i).DataType.Name = "DateTime" And row(i).ToString <> "" Then
                elemADR_BANK(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), "dd.MM.yyyy HH:mm:ss"))))
            Else
                elemADR_BANK(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))
            End If
        Next
        _DokumentXML.Save(_PathFileName)
    End Sub

    ''' <summary>
    ''' Works like CreateXMLAdressesAnspp, but builds an ADR_GR element.
    ''' </summary>
    Public Shared Sub CreateXMLAdressesGr(_DokumentXML As XDocument, _PathFileName As String, _index As Integer, _dt As DataTable)
        _DokumentXML = XDocument.Load(_PathFileName)

        Dim elemADRESSES = From ADRESSES In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR")

        elemADRESSES(0).Add(New XElement("ADR_GR", ""))
        Dim elemADR_GR = From ADR_GR In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_GR")

        'Ein Datensatz ist für 1 neuen Punkt im Dokument da
        Dim row As DataRow = _dt.Rows(_index)

        For i As Integer = 0 To _dt.Columns.Count - 1
            If _dt.Columns(i).DataType.Name = "DateTime" And row(i).ToString <> "" Then
                elemADR_GR(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), "dd.MM.yyyy HH:mm:ss"))))
            Else
                elemADR_GR(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))
            End If
        Next
        _DokumentXML.Save(_PathFileName)
    End Sub

    ''' <summary>
    ''' Uses AddFirst, so elemGEM(0) is always the GEM just created and _index only chooses the row;
    ''' over several calls, later rows end up before earlier ones in the file.
    ''' </summary>
    Public Shared Sub CreateXMLGemarkung(_DokumentXML As XDocument, _PathFileName As String, _index As Integer, _dt As DataTable)
        _DokumentXML = XDocument.Load(_PathFileName)

        Dim elemGEMARKUNG = From GEMARKUNG In _DokumentXML.Elements("GEMARKUNG").Elements("DATA")

        elemGEMARKUNG(0).AddFirst(New XElement("GEM", ""))
        Dim elemGEM = From GEM In _DokumentXML.Elements("GEMARKUNG").Elements("DATA").Elements("GEM")

        'Ein Datensatz ist für 1 neuen Punkt im Dokument da
        Dim row As DataRow = _dt.Rows(_index)

        For i As Integer = 0 To _dt.Columns.Count - 1
            ' Empty values are handled first, so the type checks below only see non-empty values.
            If row(i).ToString = "" Then
                elemGEM(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
            Else
                If _dt.Columns(i).DataType.Name = "DateTime" Then
                    elemGEM(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), "dd.MM.yyyy HH:mm:ss"))))
                Else
                    ' The type is matched by name and the members isNull and STSrid are
                    ' late-bound, so this branch relies on the column holding a spatial object.
                    If _dt.Columns(i).DataType.Name = "SqlGeometry" Then
                        If row(i).isNull Then
                            elemGEM(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
                        Else
                            ' Writes the geometry text in quotes, then the spatial reference id,
                            ' e.g. 'POINT (1 2)',4326.
                            elemGEM(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, "'" & row(i).ToString & "'," & row(i).STSrid.ToString))

                        End If
                    Else
                        elemGEM(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))
                    End If


                End If
            End If

        Next
        _DokumentXML.Save(_PathFileName)
    End Sub


    ''' <summary>
    ''' Follows the same steps as CreateXMLGemarkung, but under GEO_POSITION/DATA with a GEO
    ''' element.
    ''' </summary>
    Public Shared Sub CreateXMLGEO_POSITION(_DokumentXML As XDocument, _PathFileName As String, _index As Integer, _dt As DataTable)
        _DokumentXML = XDocument.Load(_PathFileName)

        Dim elemGEO_POSITION = From GEO_POSITION In _DokumentXML.Elements("GEO_POSITION").Elements("DATA")

        ' Placing GEO first is what makes elemGEO(0) the new element in the loop.
        elemGEO_POSITION(0).AddFirst(New XElement("GEO", ""))
        Dim elemGEO = From GEO In _DokumentXML.Elements("GEO_POSITION").Elements("DATA").Elements("GEO")

        'Ein Datensatz ist für 1 neuen Punkt im Dokument da
        Dim row As DataRow = _dt.Rows(_index)

        For i As Integer = 0 To _dt.Columns.Count - 1
            If row(i).ToString = "" Then
                elemGEO(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
            Else
                If _dt.Columns(i).DataType.Name = "DateTime" Then
                    elemGEO(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, Format(row(i), "dd.MM.yyyy HH:mm:ss"))))
                Else
                    If _dt.Columns(i).DataType.Name = "SqlGeometry" Then
                        If row(i).isNull Then
                            elemGEO(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
                        Else
                            elemGEO(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, "'" & row(i).ToString & "'," & row(i).STSrid.ToString))

                        End If
                    Else
                        elemGEO(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(row(i).ToString = "", String.Empty, row(i).ToString)))
                    End If


                End If
            End If

        Next
        ' Persists the new GEO; the caller's XDocument stays unchanged.
        _DokumentXML.Save(_PathFileName)
    End Sub

End Class
