' Three shared routines each load an XML file from the given path, insert one new record element,
' fill it with child elements and save the file back to the same path. Each call is a complete
' load, change and save cycle, and the XDocument argument is replaced by the loaded file rather
' than read. The first writes a WPV_NACHWEIS under the first WPV_KOPF from separate string values.
' The second adds a WPV_NACHWEIS_BINARY holding a file name and Base64 content. The third copies
' one DataTable row into a WFP32_DOK and, when bytes are given, adds a matching Base64 binary
' record. Date values are written as "dd.MM.yyyy HH:mm:ss".
Imports System.Xml.Serialization

Partial Public Class C_XML
	''' <summary>
	''' Child elements are written in the order of the Add calls below, so that order is the element
	''' order in the saved file. The file needs at least one WPV/DATA/WPV_KOPF, or the first lookup
	''' finds nothing to add to.
	''' </summary>
	Public Shared Sub CreateXMLWPV_NACHWEIS_Old(ByVal _DokumentXML As XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal ID As String, ByVal GUID As String, ByVal ID_KOPF As String, ByVal DATUM As String, ByVal DATUM_ANDERUNG As String, ByVal DATUM_RECH As String, ByVal NUMMER_RECH As String, ByVal DATUM_LEIST As String, ByVal WO1 As String, ByVal WO2 As String, ByVal WO3 As String, ByVal WO4 As String, ByVal WO5 As String, ByVal WO6 As String, ByVal T_NATIONEN_KURZ As String, ByVal T_BUNDESLAND_KURZ As String, ByVal T_LANDKREIS_NUMMER As String, ByVal GEMEINDE As String, ByVal GEMARKUNG As String, ByVal FLUSTUECK As String, ByVal PARZELLE As String, ByVal MASSNAHME_NUM As String, ByVal MASSNAHME_KURZ As String, ByVal MASSNAHME_LANG As String, ByVal BEMERKUNG As String, ByVal EINNAHMEN As String, ByVal AUSGABEN As String, ByVal IMPORTED As String, ByVal HAG As String, ByVal HSG As String, ByVal EINHEIT As String, ByVal MENGE As String)

		' Because the parameter is ByVal, the caller's variable still refers to its own document
		' after this reload; only the file on disk carries the result.
		_DokumentXML = XDocument.Load(_PathFileName)
		' Add appends the new WPV_NACHWEIS as the last child of the first WPV_KOPF. _index is
		' then set to its position among the WPV_NACHWEIS of every WPV_KOPF, and the lines
		' below find it by that position.
		Dim NeuNachweis As New XElement("WPV_NACHWEIS", "")
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Select(Function(WPV) WPV)(0).Add(NeuNachweis)
		' IndexOf compares element references, so it finds exactly the new node. Example: if the
		' first WPV_KOPF already held 2 entries and a second held 3, the new entry becomes the
		' first header's third child and _index is 2.
		_index = _DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").ToList().IndexOf(NeuNachweis)
		' These fields are added to the new entry.
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("ID_LOCAL", ID))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("GUID_LOCAL", GUID))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("ID_KOPF_LOCAL", ID_KOPF))

		' A non-empty string is parsed by CDate under the current culture and rewritten in the
		' fixed pattern. An empty string still produces an empty DATUM element, so the element is
		' always present. A string CDate cannot parse throws here, before Save, so the file on
		' disk stays unchanged.
		If DATUM <> "" Then
			_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("DATUM", Format(CDate(DATUM), "dd.MM.yyyy HH:mm:ss")))
		Else
			_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("DATUM", DATUM))
		End If

		' DATUM_ANDERUNG, DATUM_RECH and DATUM_LEIST below follow the same parse-or-empty rule as
		' DATUM.
		If DATUM_ANDERUNG <> "" Then
			_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("DATUM_ANDERUNG", Format(CDate(DATUM_ANDERUNG), "dd.MM.yyyy HH:mm:ss")))
		Else
			_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("DATUM_ANDERUNG", DATUM_ANDERUNG))
		End If

		If DATUM_RECH <> "" Then
			_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("DATUM_RECH", Format(CDate(DATUM_RECH), "dd.MM.yyyy HH:mm:ss")))
		Else
			_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("DATUM_RECH", DATUM_RECH))
		End If

		' NUMMER_RECH is passed through as given and sits between DATUM_RECH and DATUM_LEIST in
		' the output.
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("NUMMER_RECH", NUMMER_RECH))

		If DATUM_LEIST <> "" Then
			_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("DATUM_LEIST", Format(CDate(DATUM_LEIST), "dd.MM.yyyy HH:mm:ss")))
		Else
			_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("DATUM_LEIST", DATUM_LEIST))
		End If

		' From here on, every value is stored as the exact string passed in, with no parsing or
		' formatting.
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("WO1", WO1))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("WO2", WO2))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("WO3", WO3))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("WO4", WO4))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("WO5", WO5))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("WO6", WO6))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("T_NATIONEN_KURZ", T_NATIONEN_KURZ))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("T_BUNDESLAND_KURZ", T_BUNDESLAND_KURZ))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("T_LANDKREIS_NUMMER", T_LANDKREIS_NUMMER))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("GEMEINDE", GEMEINDE))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("GEMARKUNG", GEMARKUNG))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("FLUSTUECK", FLUSTUECK))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("PARZELLE", PARZELLE))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("MASSNAHME_NUM", MASSNAHME_NUM))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("MASSNAHME_KURZ", MASSNAHME_KURZ))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("MASSNAHME_LANG", MASSNAHME_LANG))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("BEMERKUNG", BEMERKUNG))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("EINNAHMEN", EINNAHMEN))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("AUSGABEN", AUSGABEN))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("IMPORTED", IMPORTED))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("HAG", HAG))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("HSG", HSG))
		' The EINHEIT value is stored under the element name ME.
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("ME", EINHEIT))
		_DokumentXML.Elements("WPV").Elements("DATA").Elements("WPV_KOPF").Elements("WPV_NACHWEIS").Select(Function(WPV_NACHWEIS) WPV_NACHWEIS)(_index).Add(New XElement("MENGE", MENGE))
		' This is the only write to disk in the method. It overwrites the file at the same path it
		' was loaded from.
		_DokumentXML.Save(_PathFileName)

	End Sub

	Public Shared Sub CreateXMLWPV_NACHWEIS_Doc(ByVal _DokumentXML As XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal ID As String, ByVal GUID As String, ByVal DocName As String, ByVal Document() As Byte)

		_DokumentXML = XDocument.Load(_PathFileName)
		' AddFirst puts the new record ahead of any existing WPV_NACHWEIS_BINARY. That is why each
		' (0) lookup below reaches the new record and not an older one. The file needs a
		' WPV/DATA_BINARY element.
		_DokumentXML.Elements("WPV").Elements("DATA_BINARY").Select(Function(WPV) WPV)(0).AddFirst(New XElement("WPV_NACHWEIS_BINARY", ""))
		' Base64 turns every 3 bytes into 4 characters, padding the last group. For example, a
		' 10-byte document becomes 16 characters, and an empty array becomes an empty string.
		Dim Dok As Object = Convert.ToBase64String(Document)

		_DokumentXML.Elements("WPV").Elements("DATA_BINARY").Elements("WPV_NACHWEIS_BINARY").Select(Function(WPV) WPV)(0).Add(New XElement("ID_LOCAL", ID))
		_DokumentXML.Elements("WPV").Elements("DATA_BINARY").Elements("WPV_NACHWEIS_BINARY").Select(Function(WPV) WPV)(0).Add(New XElement("GUID_LOCAL", GUID))
		_DokumentXML.Elements("WPV").Elements("DATA_BINARY").Elements("WPV_NACHWEIS_BINARY").Select(Function(WPV) WPV)(0).Add(New XElement("DOC_FILENAME", DocName))
		_DokumentXML.Elements("WPV").Elements("DATA_BINARY").Elements("WPV_NACHWEIS_BINARY").Select(Function(WPV) WPV)(0).Add(New XElement("DOCUMENT", Dok.ToString))

		_DokumentXML.Save(_PathFileName)

	End Sub


	''' <summary>
	''' Row _index of _dt becomes a WFP32_DOK with one child per column, named after the column, in
	''' column order. Column names must be valid XML names, or the XElement constructor throws.
	''' </summary>
	Public Shared Sub CreateXMLWfp32Dokumente(ByVal _DokumentXML As XDocument, ByVal _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable, ByVal Document() As Byte)

		_DokumentXML = XDocument.Load(_PathFileName)
		' As in the binary method above, AddFirst keeps the new WFP32_DOK at position 0 so that
		' Q(0) below finds it.
		_DokumentXML.Elements("WFP32_DOKUMENTE").Elements("DATA").Select(Function(WFP32_DOKUMENTE) WFP32_DOKUMENTE)(0).AddFirst(New XElement("WFP32_DOK", ""))
		' Q is a deferred query, so each Q(0) is evaluated again against the current document. It
		' keeps returning the new element because nothing is inserted in front of it.
		Dim Q = _DokumentXML.Elements("WFP32_DOKUMENTE").Elements("DATA").Elements("WFP32_DOK").Select(Function(WFP32_DOK) WFP32_DOK)
		' _index must be a valid row position in _dt; otherwise Rows throws before anything is
		' written.
		Dim dRow As DataRow = _dt.Rows(_index)

		For i = 0 To _dt.Columns.Count - 1 Step 1

			' DBNull.ToString gives an empty string, so null columns and empty strings both
			' produce an empty element. This test runs first, so the date branch never receives
			' DBNull.
			If dRow(i).ToString = "" Then
				Q(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, String.Empty))
			ElseIf _dt.Columns(i).DataType.Name = "DateTime" Then
				' Only columns whose type is System.DateTime get the fixed date pattern. Other
				' date-like types fall through to plain ToString.
				Q(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(dRow(i).ToString = "", String.Empty, Format(dRow(i), "dd.MM.yyyy HH:mm:ss"))))
			Else
				' ToString uses the current culture for numbers; for example, a Double 1.5 is
				' written as "1,5" under a German culture.
				Q(0).Add(New XElement(_dt.Columns(i).ColumnName.ToString, IIf(dRow(i).ToString = "", String.Empty, dRow(i).ToString)))
			End If

		Next

		' An empty byte array skips the binary record completely, so the WFP32_DOK is saved
		' without a companion WFP32_DOKUMENTE_BINARY.
		If Document.Length > 0 Then

			_DokumentXML.Elements("WFP32_DOKUMENTE").Elements("DATA_BINARY").Select(Function(WPV) WPV)(0).AddFirst(New XElement("WFP32_DOKUMENTE_BINARY", String.Empty))
			Dim Q_BINARY = _DokumentXML.Elements("WFP32_DOKUMENTE").Elements("DATA_BINARY").Elements("WFP32_DOKUMENTE_BINARY").Select(Function(WPV) WPV)
			Dim Dok As Object = Convert.ToBase64String(Document)

			' dRow!ID is the same as dRow("ID"). The row's table must have ID and DOC_FILENAME
			' columns, or the lookup throws before Save.
			Q_BINARY(0).Add(New XElement("ID_DOKUMENTE", dRow!ID.ToString))
			Q_BINARY(0).Add(New XElement("DOC_FILENAME", dRow!DOC_FILENAME.ToString))
			Q_BINARY(0).Add(New XElement("DOCUMENT", Dok.ToString))

		End If

		' Both the row record and the optional binary record reach the file together in this
		' single save.
		_DokumentXML.Save(_PathFileName)

	End Sub

End Class
