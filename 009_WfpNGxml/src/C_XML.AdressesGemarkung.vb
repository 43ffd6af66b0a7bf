' Appends address sub-sections to an XML file on disk, one call per data-table row. Each routine
' reloads the file from the given path and adds a new empty section element under the first
' ADRESSES/DATA/ADR node. It then fills the section at position _index with one child element per
' column of row _index and saves back to the same path. Because a section is found by its position
' among all sections of that name, calls for one table must run for rows 0, 1, 2 in order. Journal
' binaries go to a separate DATA_BINARY area as Base64.
Option Explicit On

Imports System.Xml.Linq
Imports System.Data

Partial Public Class C_XML


#Region "_XML_AdressGemarkung"

	Public Shared Sub CreateXMLAdressesGemarkung(ByVal _DokumentXML As XDocument, _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable, dtGeo As DataTable)

		' The incoming document is replaced by the file contents, so the file at _PathFileName is
		' the real input and output of the routine.
		_DokumentXML = XDocument.Load(_PathFileName)


		'==== Element <ADR_GEMARKUNG> mit 1. version
		'erzeugen
		_DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Select(Function(ADRESSES) ADRESSES).ElementAtOrDefault(0).Add(New XElement("ADR_GEMARKUNG", ""))

		' The query covers every ADR_GEMARKUNG in document order, and indexing it with _index
		' resolves to ElementAtOrDefault. Row n therefore needs at least n+1 sections, otherwise
		' the lookup yields Nothing and the Add calls throw.
		Dim q =
				From node In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_GEMARKUNG").Select(Function(ADR_GEMARKUNG) ADR_GEMARKUNG)

		Dim dr As DataRow = _dt.Rows(_index)
		For c As Integer = 0 To _dt.Columns.Count - 1
			If _dt.Columns(c).ColumnName <> "AUSWAHL" Then
				' DBNull turns into an empty string here, so nulls of any column type give an
				' empty element and never reach the type-specific branches.
				If dr(c).ToString = "" Then
					q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, String.Empty))
				Else
					Select Case _dt.Columns(c).DataType.Name
						Case "DateTime"
							q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, IIf(dr(c).ToString = "", String.Empty, Format(dr(c), "dd.MM.yyyy HH:mm:ss"))))
						Case "SqlGeometry"
							If dr(c).isNull Then
								q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, String.Empty))
							Else
								' Late-bound calls on the geometry object write it as quoted text
								' plus SRID, e.g. text POINT (1 2) with SRID 4326 becomes 'POINT
								' (1 2)',4326.
								q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, "'" & dr(c).ToString & "'" & "," & dr(c).STSrid.ToString))
							End If
						Case Else
							q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, IIf(dr(c).ToString = "", String.Empty, dr(c).ToString)))
					End Select
				End If
			End If
		Next
		'=== end ====


		'==== Inhalte von GEMARKUNG_GEO erweiteren für mehrer Kanten
		If Not dtGeo Is Nothing Then
			If dtGeo.Rows.Count > 0 Then
				' Each geometry row gets its own GEMARKUNG_GEO child. Re-querying after the Add
				' makes r(z) the element just appended, since a section created in this call has
				' no geo children before the loop.
				For z As Integer = 0 To dtGeo.Rows.Count - 1

					'--- erweitern ----
					q(_index).Add(New XElement("GEMARKUNG_GEO", ""))
					Dim r =
					From node In q(_index).Elements("GEMARKUNG_GEO").Select(Function(g) g)

					'--- Werte schreiben  ---
					r(z).Add(New XElement("ID_T_GEMARKUNG", dtGeo.Rows(z).Item("ID_T_GEMARKUNG").ToString))
					r(z).Add(New XElement("TYP", dtGeo.Rows(z).Item("TYP").ToString))
					r(z).Add(New XElement("INFO", dtGeo.Rows(z).Item("INFO").ToString))

					' Geometry text and SRID come from separate columns and go into separate
					' elements, unlike the combined form written for SqlGeometry columns above.
					r(z).Add(New XElement("GEO", dtGeo.Rows(z).Item("GEO_TEXT").ToString)) 'GEO
					r(z).Add(New XElement("SRID", dtGeo.Rows(z).Item("SRID").ToString)) 'SRID

				Next 'dtGeo
			End If
		End If


		' Saving overwrites the source file, and the next call reloads it, which lets the
		' positional lookup find the sections added by earlier calls.
		_DokumentXML.Save(_PathFileName)

	End Sub

#End Region


#Region "_XML_AdressBeitrage"

	Public Shared Sub CreateXMLAdressesBeitrage(ByVal _DokumentXML As XDocument, _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)

		_DokumentXML = XDocument.Load(_PathFileName)


		'==== Element <ADR_BEITRAEGE> mit 1. version
		'erzeugen
		_DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Select(Function(ADRESSES) ADRESSES).ElementAtOrDefault(0).Add(New XElement("ADR_BEITRAEGE", ""))

		Dim q =
				From node In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_BEITRAEGE").Select(Function(ADR_BEITRAEGE) ADR_BEITRAEGE)

		Dim dr As DataRow = _dt.Rows(_index)
		For c As Integer = 0 To _dt.Columns.Count - 1

			' And evaluates both sides here. A DateTime with a value is formatted as dd.MM.yyyy
			' HH:mm:ss, while every other value goes through ToString, giving an empty element for
			' DBNull. Unlike the Gemarkung routine, no column is skipped.
			If _dt.Columns(c).DataType.Name = "DateTime" And dr(c).ToString <> "" Then
				q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, IIf(dr(c).ToString = "", String.Empty, Format(dr(c), "dd.MM.yyyy HH:mm:ss"))))
			Else
				q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, IIf(dr(c).ToString = "", String.Empty, dr(c).ToString)))
			End If

		Next

		_DokumentXML.Save(_PathFileName)

	End Sub

#End Region


#Region "_XML_AdressGebuhren"

	Public Shared Sub CreateXMLAdressesGebuhren(ByVal _DokumentXML As XDocument, _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)

		_DokumentXML = XDocument.Load(_PathFileName)


		'==== Element <ADR_GEBUHREN> mit 1. version
		'erzeugen
		_DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Select(Function(ADRESSES) ADRESSES).ElementAtOrDefault(0).Add(New XElement("ADR_GEBUHREN", ""))

		Dim q =
				From node In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_GEBUHREN").Select(Function(ADR_GEBUHREN) ADR_GEBUHREN)

		Dim dr As DataRow = _dt.Rows(_index)
		For c As Integer = 0 To _dt.Columns.Count - 1

			' Column handling matches the contributions routine: formatted dates, ToString for
			' other values, and empty elements for nulls.
			If _dt.Columns(c).DataType.Name = "DateTime" And dr(c).ToString <> "" Then
				q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, IIf(dr(c).ToString = "", String.Empty, Format(dr(c), "dd.MM.yyyy HH:mm:ss"))))
			Else
				q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, IIf(dr(c).ToString = "", String.Empty, dr(c).ToString)))
			End If

		Next

		_DokumentXML.Save(_PathFileName)

	End Sub

#End Region


#Region "_XML_AdressJournal"

	Public Shared Sub CreateXMLAdressesJournal(ByVal _DokumentXML As XDocument, _PathFileName As String, ByVal _index As Integer, ByVal _dt As DataTable)

		_DokumentXML = XDocument.Load(_PathFileName)


		'==== Element <ADR_JOURNAL> mit 1. version
		'erzeugen
		_DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Select(Function(ADRESSES) ADRESSES).ElementAtOrDefault(0).Add(New XElement("ADR_JOURNAL", ""))

		Dim q =
				From node In _DokumentXML.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_JOURNAL").Select(Function(ADR_JOURNAL) ADR_JOURNAL)

		'----
		'die ID und GUID als Feldwert merken
		Dim _idJournal As String = ""
		' ID and GUID are captured while the columns are walked, so they reach the binary record
		' only if those columns come before the Byte[] column in the table.
		Dim _idGuid As String = ""

		Dim dr As DataRow = _dt.Rows(_index)
		For c As Integer = 0 To _dt.Columns.Count - 1

			If _dt.Columns(c).ColumnName = "ID" Then _idJournal = dr(c).ToString
			If _dt.Columns(c).ColumnName = "GUID" Then _idGuid = dr(c).ToString

			If dr(c).ToString = "" Then
				q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, String.Empty))
			Else
				Select Case _dt.Columns(c).DataType.Name
					Case "DateTime"
						q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, IIf(dr(c).ToString = "", String.Empty, Format(dr(c), "dd.MM.yyyy HH:mm:ss"))))

					Case "Byte[]"

						'== erstellen und testen ==

						'erzeugen
						_DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY").Select(Function(ADRESSES) ADRESSES).ElementAtOrDefault(0).AddFirst(New XElement("ADR_JOURNAL_BINARY", ""))

						' AddFirst puts the new ADR_JOURNAL_BINARY at the front of the first
						' DATA_BINARY, so q2(0) is the record just created, however many remain
						' from earlier calls.
						Dim q2 =
						From node In _DokumentXML.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_JOURNAL_BINARY").Select(Function(ADR_JOURNAL_BINARY) ADR_JOURNAL_BINARY)

						'einfügen
						Dim imageAsBase64 As Object = Convert.ToBase64String(CType(dr(c), Byte()))
						q2(0).Add(New XElement("ID_JOURNAL", _idJournal))
						q2(0).Add(New XElement("GUID", _idGuid))

						' The binary column is written only to the binary record, as Base64 (bytes
						' 1,2,3 become AQID). The journal section gets no element for it.
						q2(0).Add(New XElement(_dt.Columns(c).ColumnName.ToString, IIf(dr(c).ToString = "", String.Empty, imageAsBase64.ToString)))

						'== end ====


					Case Else
						q(_index).Add(New XElement(_dt.Columns(c).ColumnName.ToString, IIf(dr(c).ToString = "", String.Empty, dr(c).ToString)))
				End Select
			End If
		Next

		_DokumentXML.Save(_PathFileName)

	End Sub

#End Region


End Class
