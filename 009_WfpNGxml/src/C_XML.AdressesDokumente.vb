' Writes one DataTable row per call into an address XML file on disk. Each method loads the file
' from the path, appends the row's columns as child elements named after the columns, and saves it
' back to the same path. Empty and DBNull values become empty elements, DateTime values become
' "dd.MM.yyyy HH:mm:ss" text, and byte arrays become Base64 text. ADR_JOURNAL rows go into a new
' ADR_JOURNAL_DOC under DATA_BINARY, while ADR_ZERT and ADR_DOKUMENTE rows go under the first ADR
' in DATA, with each binary column moved into its own …_BINARY entry under DATA_BINARY, tagged
' with the row's ID and GUID.
Partial Public Class C_XML
    Public Shared Sub CreateXMLAdressesJournalDoc(_DokumentXML As XDocument, _PathFileName As String, JournalIndex As Integer, _index As Integer, _dt As DataTable)
        ' The parameter is passed ByVal, so this reassignment does not reach the caller's
        ' variable. The file must already hold an ADRESSES root with a DATA_BINARY child, or the
        ' calls on element (0) below fail.
        _DokumentXML = XDocument.Load(_PathFileName)
        Dim _Datarow As DataRow = _dt.Rows(_index)

        ' The Where keeps only ADR_JOURNAL_BINARY entries whose text is empty. The query is lazy
        ' and is re-run each time it is read.
        Dim _TABELLEN_VERWEISEXElement As IEnumerable(Of XElement) = _DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_JOURNAL_BINARY").Where(Function(ADRESSES) (ADRESSES).Value = "")
        ' Value on a sequence reads the first element's text, and in VB Nothing compares equal to
        ' "", so an empty sequence also enters this branch.
        If _TABELLEN_VERWEISEXElement.Value = "" Then
            Dim _TABELLEN_ADRESSESXElement = _DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY").Select(Function(ADRESSES) ADRESSES)(0)
            ' AddFirst puts the new entry before the existing children, which is why index 0 of
            ' the re-query below reaches it.
            _TABELLEN_ADRESSESXElement.AddFirst(New XElement("ADR_JOURNAL_BINARY", ""))

            _TABELLEN_VERWEISEXElement = _DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_JOURNAL_BINARY").Select(Function(ADR_JOURNAL_BINARY) ADR_JOURNAL_BINARY)
            ' The table must have an ID_ADR_JOURNAL column for this lookup to succeed.
            _TABELLEN_VERWEISEXElement(0).Add(New XElement("ID_JOURNAL", _Datarow("ID_ADR_JOURNAL").ToString))
            _TABELLEN_VERWEISEXElement(0).Add(New XElement("FILE_MSG", String.Empty))

        End If

        ' Each call adds one more ADR_JOURNAL_DOC under this entry.
        Dim _TABELLEN_ADR_JOURNAL As XElement = _TABELLEN_VERWEISEXElement(0)
        Dim _ADR_JOURNAL_DOC As New XElement("ADR_JOURNAL_DOC", "")
        _TABELLEN_ADR_JOURNAL.Add(_ADR_JOURNAL_DOC)

        For i As Integer = 0 To _dt.Columns.Count - 1
            ' DBNull gives "" from ToString, so null fields become empty elements. A byte array's
            ' ToString is its type name, so binary columns go on to the Byte[] branch. Column
            ' names become element names, so they must be valid XML names.
            If _Datarow(i).ToString = "" Then
                ' Fields go to the ADR_JOURNAL_DOC added above.
                _ADR_JOURNAL_DOC.Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
            Else
                ' Columns are chosen by the CLR type name. The format puts a two-digit day before
                ' a two-digit month and keeps the seconds.
                If _dt.Columns(i).DataType.Name = "DateTime" Then
                    _ADR_JOURNAL_DOC.Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(_Datarow(i).ToString = "", String.Empty, Format(_Datarow(i), "dd.MM.yyyy HH:mm:ss"))))
                ElseIf _dt.Columns(i).DataType.Name = "Byte[]" Then
                    ' Base64 turns the bytes 1, 2, 3 into "AQID".
                    Dim Bild_vignette As String = Convert.ToBase64String(_Datarow(i))
                    _ADR_JOURNAL_DOC.Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(_Datarow(i).ToString = "", String.Empty, Bild_vignette.ToString)))
                Else
                    _ADR_JOURNAL_DOC.Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(_Datarow(i).ToString = "", String.Empty, _Datarow(i).ToString)))
                End If
            End If
        Next


        ' Save overwrites the file that was loaded, so results persist only through that file.
        _DokumentXML.Save(_PathFileName)
    End Sub
    Public Shared Sub CreateXMLAdressesZert(_DokumentXML As XDocument, _PathFileName As String, _index As Integer, _dt As DataTable)
        _DokumentXML = XDocument.Load(_PathFileName)

        Dim _TABELLEN_ADR_ZERTElement As IEnumerable(Of XElement) = _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Select(Function(ADRESSES) ADRESSES)
        ' The new ADR_ZERT is appended as the last child of the first ADR.
        _TABELLEN_ADR_ZERTElement(0).Add(New XElement("ADR_ZERT", ""))

        ' This lists every ADR_ZERT under every ADR in document order, including the one just
        ' added.
        Dim _TABELLEN_ADR_ZERTDataElements As IEnumerable(Of XElement) = _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_ZERT").Select(Function(ADR_ZERT) ADR_ZERT)

        Dim ID As String = ""
        Dim GUID As String = ""

        ' ID and GUID are captured as the loop reaches those columns. If the ID column comes after
        ' a binary column, that binary entry gets an empty ID_ZERT.
        Dim _Datarow As DataRow = _dt.Rows(_index)
        For i As Integer = 0 To _dt.Columns.Count - 1
            If _dt.Columns(i).ColumnName = "ID" Then
                ID = _Datarow(i).ToString
            End If
            If _dt.Columns(i).ColumnName = "GUID" Then
                GUID = _Datarow(i).ToString
            End If
            If _Datarow(i).ToString = "" Then
                ' ElementAtOrDefault(_index) picks the _index-th ADR_ZERT, not necessarily the new
                ' one. Starting with none, calls with _index 0, 1, 2 in order each reach their own
                ' new element. If fewer than _index+1 exist, it returns Nothing and Add throws.
                _TABELLEN_ADR_ZERTDataElements.ElementAtOrDefault(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
            Else
                If _dt.Columns(i).DataType.Name = "DateTime" Then
                    _TABELLEN_ADR_ZERTDataElements.ElementAtOrDefault(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(_Datarow(i).ToString = "", String.Empty, Format(_Datarow(i), "dd.MM.yyyy HH:mm:ss"))))
                ElseIf _dt.Columns(i).DataType.Name = "Byte[]" Then


                    Dim _TABELLEN_BinaryElement As IEnumerable(Of XElement) = _DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY").Select(Function(ADRESSES) ADRESSES)
                    ' Each Byte[] column gets its own ADR_ZERT_BINARY at the front of the first
                    ' DATA_BINARY, so index 0 of the next query is that new entry. The bytes are
                    ' stored there instead of in ADR_ZERT.
                    _TABELLEN_BinaryElement(0).AddFirst(New XElement("ADR_ZERT_BINARY", ""))
                    Dim _TABELLEN_Binary_ADR_ZERTElement As IEnumerable(Of XElement) = _DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_ZERT_BINARY").Select(Function(ADR) ADR)
                    Dim Bild_vignette As String = Convert.ToBase64String(_Datarow(i))
                    _TABELLEN_Binary_ADR_ZERTElement(0).Add(New XElement("ID_ZERT", ID))
                    _TABELLEN_Binary_ADR_ZERTElement(0).Add(New XElement("GUID", GUID))
                    _TABELLEN_Binary_ADR_ZERTElement(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(_Datarow(i).ToString = "", String.Empty, Bild_vignette.ToString)))

                Else
                    _TABELLEN_ADR_ZERTDataElements.ElementAtOrDefault(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(_Datarow(i).ToString = "", String.Empty, _Datarow(i).ToString)))
                End If
            End If
        Next


        ' The whole document is written back over the source file.
        _DokumentXML.Save(_PathFileName)
    End Sub
    Public Shared Sub CreateXMLAdressesDokumnete(_DokumentXML As XDocument, _PathFileName As String, _index As Integer, _dt As DataTable)
        _DokumentXML = XDocument.Load(_PathFileName)

        Dim _TABELLEN_ADR_DokumenteElement As IEnumerable(Of XElement) = _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Select(Function(ADRESSES) ADRESSES)
        ' Follows the same steps as the ADR_ZERT method, with ADR_DOKUMENTE appended as the last
        ' child of the first ADR.
        _TABELLEN_ADR_DokumenteElement(0).Add(New XElement("ADR_DOKUMENTE", ""))

        Dim _TABELLEN_ADR_DokumenteDataElements As IEnumerable(Of XElement) = _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_DOKUMENTE").Select(Function(ADR_DOKUMENTE) ADR_DOKUMENTE)

        Dim ID As String = ""
        Dim GUID As String = ""

        Dim _Datarow As DataRow = _dt.Rows(_index)
        For i As Integer = 0 To _dt.Columns.Count - 1
            If _dt.Columns(i).ColumnName = "ID" Then
                ID = _Datarow(i).ToString
            End If
            If _dt.Columns(i).ColumnName = "GUID" Then
                GUID = _Datarow(i).ToString
            End If
            If _Datarow(i).ToString = "" Then
                ' As above, _index chooses which ADR_DOKUMENTE in document order receives the
                ' fields, and a missing one makes Add throw.
                _TABELLEN_ADR_DokumenteDataElements.ElementAtOrDefault(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
            Else

                If _dt.Columns(i).DataType.Name = "DateTime" Then
                    _TABELLEN_ADR_DokumenteDataElements.ElementAtOrDefault(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(_Datarow(i).ToString = "", String.Empty, Format(_Datarow(i), "dd.MM.yyyy HH:mm:ss"))))
                ElseIf _dt.Columns(i).DataType.Name = "Byte[]" Then

                    Dim _TABELLEN_BinaryElement As IEnumerable(Of XElement) = _DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY").Select(Function(ADRESSES) ADRESSES)
                    ' The binary entry is linked by ID_ADR_DOC and GUID, taken only from columns
                    ' already passed in the loop.
                    _TABELLEN_BinaryElement(0).AddFirst(New XElement("ADR_DOKUMENTE_BINARY", ""))
                    Dim _TABELLEN_Binary_ADR_DOKUMENTE_Element As IEnumerable(Of XElement) = _DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_DOKUMENTE_BINARY").Select(Function(ADR) ADR)
                    Dim Bild_vignette As String = Convert.ToBase64String(_Datarow(i))
                    _TABELLEN_Binary_ADR_DOKUMENTE_Element(0).Add(New XElement("ID_ADR_DOC", ID))
                    _TABELLEN_Binary_ADR_DOKUMENTE_Element(0).Add(New XElement("GUID", GUID))
                    _TABELLEN_Binary_ADR_DOKUMENTE_Element(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(_Datarow(i).ToString = "", String.Empty, Bild_vignette.ToString)))

                Else
                    _TABELLEN_ADR_DokumenteDataElements.ElementAtOrDefault(_index).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(_Datarow(i).ToString = "", String.Empty, _Datarow(i).ToString)))
                End If
            End If
        Next

        ' Overwrites the file at _PathFileName with the updated document.
        _DokumentXML.Save(_PathFileName)
    End Sub

End Class
