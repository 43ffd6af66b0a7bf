' Reads and writes XML through LINQ to XML for two uses: a configuration file, and application
' documents. The configuration file has a configuration root whose appSettings, MainTileForm,
' RibbonForms and GridSetings sections hold add elements with key and value attributes. The
' application documents are built from a HEADER plus data sections, including a SERVICE reply
' format. Each configuration call reloads the file from disk; the create-or-read overloads insert
' a missing key with its default, save, then call their read-only overload, so the returned value
' is read back from the saved file. The service helpers build a SERVICE document in memory and add
' messages and data to it, and GetServiceStatus parses such text back into a success flag and a
' message string.
Imports System.IO
Imports System.Xml
Imports System.Xml.Linq

Public Class C_XML
	''' <summary>
	''' Probes a file by opening it for read/write with no sharing and closing it at once; any
	''' failure counts as in use.
	''' </summary>
	Public Shared Function IsFileInUse(filename As String) As Boolean
		Dim Flag As Boolean = False
		Try
			' OpenOrCreate means a missing file is created empty by this probe rather than
			' reported.
			File.Open(filename, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None).Close()
		Catch ex As Exception
			Flag = True
			' Only a genuine sharing or lock violation shows the message box; other exceptions,
			' such as access denied or a bad path, still return True silently.
			If TypeOf ex Is IOException AndAlso IsFileLocked(ex) Then
				Flag = True
				MsgBox("file is in used")
			End If
		End Try
		Return Flag
	End Function

	Private Shared Function IsFileLocked(exception As Exception) As Boolean
		' The low 16 bits of the HRESULT carry the Win32 error code; 32 is a sharing violation and
		' 33 a lock violation.
		Dim errorCode As Integer = Runtime.InteropServices.Marshal.GetHRForException(exception) And &HFFFF
		Return errorCode = 32 OrElse errorCode = 33
	End Function

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''' <summary>
	''' get a value of the xelement
	''' </summary>
	''' <param name="elData"></param>
	''' <returns>string</returns>
	Public Shared Function GetElementValue(elData As XElement) As String

		' Starts as the empty string so a Nothing element yields "" instead of Nothing.
		GetElementValue = ""

		If elData IsNot Nothing Then

			' XElement.Value concatenates all descendant text, so nested children contribute their
			' text too.
			GetElementValue = elData.Value

		End If

	End Function

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''' <summary>
	''' get a value of the subyselement of the xelement
	''' </summary>
	''' <param name="elData">the xelement name</param>
	''' <param name="elName">the subxelement name</param>
	''' <returns>string</returns>
	Public Shared Function GetChildElementValue(elData As XElement, elName As String) As String

		GetChildElementValue = ""

		If elData Is Nothing Then
			GetChildElementValue = ""
		Else
			' Element returns only the first direct child with that name; deeper or later
			' duplicates are ignored, and a missing child leaves "".
			If elData.Element(elName) IsNot Nothing Then

				GetChildElementValue = elData.Element(elName).Value

			End If
		End If
	End Function


	''' <summary>
	''' Ensures the file exists and has a configuration root; afterwards the key readers below can
	''' assume the configuration/appSettings path.
	''' </summary>
	Public Shared Sub IniXmlConfigOpen(strPathFileName As String)

		'Configuration erstellen, falls nicht vorhanden
		Dim doc As New XDocument(
						New XDeclaration("1.0", "utf-8", Nothing),
						New XElement("configuration",
									 New XElement("appSettings", ""),
									 New XElement("connectionStrings", "")))
		'Configuration erstellen, falls nicht vorhanden
		If Not File.Exists(strPathFileName) Then doc.Save(strPathFileName)

		'Prüfe Configuration auf vorhanden sein
		Dim query = (From configuration In XDocument.Load(strPathFileName).
			Elements("configuration")
					Select configuration).FirstOrDefault

		' Elements("configuration") on a document matches only the root, so a file whose root has
		' another name is overwritten with the empty skeleton and its content is lost.
		If query Is Nothing Then
			doc.Save(strPathFileName)
		End If
	End Sub
	''' <summary>
	''' Read-only lookup of an appSettings entry; it never writes the file.
	''' </summary>
	Public Shared Function IniXmlConfigKey(strKey As String, strPathFileName As String) As String
		'Datenseite
		'Value lesen
		If strPathFileName = "" Then
			Return ""
		End If

		' The query is lazy and yields every add whose key attribute equals strKey, so duplicates
		' are possible.
		Dim query = From add In XDocument.Load(strPathFileName).
			Elements("configuration").
			Elements("appSettings").
			Elements("add")
					Where add.@key = strKey

		' The @value axis on a sequence returns the value attribute of the first matching element
		' that has one, or Nothing when no entry matches or none carries a value.
		If query.@value Is Nothing Then
			Return String.Empty

		Else
			Return query.@value

		End If
	End Function

	''' <summary>
	''' Create-or-read: an existing entry keeps its stored value, and strDefaultKey is only written
	''' when the key is absent.
	''' </summary>
	Public Shared Function IniXmlConfigKey(strKey As String, strDefaultKey As String, strPathFileName As String) As String

		' The whole document is held in memory for this block; it is saved only when an entry is
		' added.
		With XDocument.Load(strPathFileName)
			Dim appList = .Elements("configuration").
				Elements("appSettings")

			' Load configuration elements
			Dim query = From appSetting In appList
						Select appSetting

			'Falls nicht vorhanden erstelle
			Dim vKey = (From add In .Elements("configuration").Elements("appSettings").Elements("add")
						Where add.@key = strKey
						Select add)

			'Daten suche
			If vKey.@key Is Nothing Then
				'machen
				Dim node As XElement = query(0)
				' query(0) is the first appSettings element; the new add is appended at its end,
				' so for example key "Lang" with default "de" becomes <add key="Lang" value="de"
				' /> as its last child.
				Dim nodeChild As New XElement("add")
				nodeChild.Add(New XAttribute("key", strKey))
				nodeChild.Add(New XAttribute("value", strDefaultKey))
				node.Add(nodeChild)
				.Save(strPathFileName)
			End If
		End With

		' Reads back through the file just saved, so the result reflects what is on disk, e.g.
		' "de" in the example above.
		Return IniXmlConfigKey(strKey, strPathFileName)
	End Function
	''' <summary>
	''' Because vKey is a sequence, Remove detaches every add with this key, not just the first, and
	''' the file is saved only when at least one was found.
	''' </summary>
	Private Shared Sub IniXmlConfigRemoveKey(strKey As String, strPathFileName As String)

		With XDocument.Load(strPathFileName)
			Dim query = From appSetting In .Elements("configuration").Elements("appSettings")
						Select appSetting

			Dim vKey = (From add In .Elements("configuration").Elements("appSettings").Elements("add")
						Where add.@key = strKey
						Select add)

			If vKey.@key IsNot Nothing Then
				vKey.Remove()

				.Save(strPathFileName)

			End If

		End With
	End Sub

	''' <summary>
	''' Same as the three-argument overload but also stores a parameterValues attribute on a newly
	''' created entry; an existing entry is left untouched, including a missing parameterValues
	''' attribute.
	''' </summary>
	Public Shared Function IniXmlConfigKey(strKey As String, strDefaultKey As String, strPathFileName As String, strExpectedValues As String) As String

		' Load configuration elements
		With XDocument.Load(strPathFileName)

			Dim query = From appSetting In .Elements("configuration").Elements("appSettings")
						Select appSetting

			Dim vKey = (From add In .Elements("configuration").Elements("appSettings").Elements("add")
						Where add.@key = strKey
						Select add)

			'Daten suche - doppelt wird das nicht vorkommen
			If vKey.@key Is Nothing Then
				'machen
				Dim node As XElement = query(0)
				Dim nodeChild As New XElement("add")
				nodeChild.Add(New XAttribute("key", strKey))
				nodeChild.Add(New XAttribute("value", strDefaultKey))
				nodeChild.Add(New XAttribute("parameterValues", strExpectedValues))
				node.Add(nodeChild)
				.Save(strPathFileName)
			End If
		End With
		Return IniXmlConfigKey(strKey, strPathFileName)
	End Function

	''' <summary>
	''' Updates by replacement: all entries with the key are removed and saved, then the
	''' three-argument overload appends a fresh add with the new value.
	''' </summary>
	Public Shared Sub SaveXmlConfigKey(strKey As String, value As String, strPathFileName As String)
		With XDocument.Load(strPathFileName)

			Dim query = From appSetting In .Elements("configuration").Elements("appSettings")
						Select appSetting

			'Abfrage mit Linq function
			Dim vKey = (From add In .Elements("configuration").Elements("appSettings").Elements("add")
						Where add.@key = strKey
						Select add)
			' The key attribute of the first matching add, or Nothing when the key is not yet
			' present.
			Dim __Attribute = vKey.@key
			'Aktualisieren nicht vorhanden dann Nue erzeugen
			If __Attribute Is Nothing Then
				' Absent key: the create-or-read overload writes value as the default, which is
				' the requested save.
				IniXmlConfigKey(strKey, value, strPathFileName)
			Else
				'Löschen gefunden
				vKey.Remove()


				'In Datei speichern
				.Save(strPathFileName)

				' The earlier Save is required because this overload reloads the file from disk;
				' the re-added entry moves to the end of appSettings and loses extra attributes
				' such as parameterValues.
				IniXmlConfigKey(strKey, value, strPathFileName)

			End If
		End With
	End Sub
	''' <summary>
	''' Read-only lookup like IniXmlConfigKey but in the MainTileForm section; unlike that overload
	''' it has no guard for an empty path.
	''' </summary>
	Public Shared Function IniXmlConfigTileKey(strKey As String, strPath As String) As String
		'Value lesen
		Dim query = From add In XDocument.Load(strPath).
			Elements("configuration").Elements("MainTileForm").
			Elements("add") Where add.@key = strKey

		If query.@value Is Nothing Then
			Return String.Empty

		Else
			Return query.@value
		End If
	End Function
	''' <summary>
	''' Create-or-read for MainTileForm: first makes sure the section exists, then adds the key with
	''' its default if missing.
	''' </summary>
	Public Shared Function IniXmlConfigTileKey(strKey As String, strDefaultKey As String, strPath As String) As String

		With XDocument.Load(strPath)
			Dim query = From appSetting In .Elements("configuration")
						Select appSetting


			' Looks for MainTileForm directly under the configuration root; Any decides whether
			' the section has to be created.
			Dim appList = Xml.Linq.Extensions.Elements(.Elements("configuration"), "MainTileForm")

			If Not appList.Any Then    'Element created if not existing
				Dim node As XElement = query(0)
				' The new section carries a designValue attribute listing the allowed designs; it
				' is saved together with the key below, because a fresh section has no add
				' children and so the key is always missing.
				Dim nodeChild As New XElement("MainTileForm")
				nodeChild.Add(New XAttribute("designValue", "Markt/Practice/Sizable"))
				nodeChild.Add("")
				node.Add(nodeChild)
			End If

			'Element  add
			Dim appData = .Elements("configuration").Elements("MainTileForm")

			' Load configuration elements
			Dim query3 = From appSetting In appData
						 Select appSetting

			' LINQ queries are lazy, so this one and query3 run after the possible insertion above
			' and see the new section.
			Dim vKey = (From add In .Elements("configuration").Elements("MainTileForm").Elements("add")
						Where add.@key = strKey
						Select add)

			'Daten suche - doppelt wird das nicht vorkommen
			If vKey.@key Is Nothing Then
				'machen
				Dim node As XElement = query3(0)
				Dim nodeChild As New XElement("add")
				nodeChild.Add(New XAttribute("key", strKey))
				nodeChild.Add(New XAttribute("value", strDefaultKey))
				node.Add(nodeChild)

				.Save(strPath)

			End If

		End With
		' Returns the stored value via the read-only overload, which reloads the file.
		Return IniXmlConfigTileKey(strKey, strPath)
	End Function

	''' <summary>
	''' Read-only lookup in the RibbonForms section; a missing section or key gives String.Empty.
	''' </summary>
	Public Shared Function IniXmlConfigRibbonKey(strKey As String, strPath As String) As String
		Dim query = From add In XDocument.Load(strPath).
			Elements("configuration").Elements("RibbonForms").
			Elements("add") Where add.@key = strKey

		If query.@value Is Nothing Then
			Return String.Empty

		Else
			Return query.@value
		End If
	End Function
	''' <summary>
	''' Create-or-read for RibbonForms, following the same order as the tile variant: ensure
	''' section, ensure key, save, re-read.
	''' </summary>
	Public Shared Function IniXmlConfigRibbonKey(strKey As String, strDefaultKey As String, strPath As String) As String
		With XDocument.Load(strPath)
			Dim query = From appSetting In .Elements("configuration")
						Select appSetting


			Dim appList = Xml.Linq.Extensions.Elements(.Elements("configuration"), "RibbonForms")

			If Not appList.Any Then    'Element created if not existing
				Dim node As XElement = query(0)
				Dim nodeChild As New XElement("RibbonForms")
				' The RibbonStyleValue attribute lists the style names a user may choose from; it
				' is written only when the section is first created.
				nodeChild.Add(New XAttribute("RibbonStyleValue", "Default/Office2007/Office2010/Office2013/MacOffice/TabletOffice/OfficeUniversal/Office2019/Office365"))
				nodeChild.Add("")
				node.Add(nodeChild)
			End If

			'Element  add
			Dim appData = .Elements("configuration").Elements("RibbonForms")

			' Load configuration elements
			Dim query3 = From appSetting In appData
						 Select appSetting

			Dim vKey = (From add In .Elements("configuration").Elements("RibbonForms").Elements("add")
						Where add.@key = strKey
						Select add)

			'Daten suche - doppelt wird das nicht vorkommen
			If vKey.@key Is Nothing Then
				'machen
				Dim node As XElement = query3(0)
				Dim nodeChild As New XElement("add")
				nodeChild.Add(New XAttribute("key", strKey))
				nodeChild.Add(New XAttribute("value", strDefaultKey))
				node.Add(nodeChild)

				.Save(strPath)

			End If

		End With
		Return IniXmlConfigRibbonKey(strKey, strPath)
	End Function

	''' <summary>
	''' Create-or-read for the GridSetings section (the name is used exactly as spelled here and in
	''' the reader below); AvailableValues is optional metadata.
	''' </summary>
	Public Shared Function IniXmlConfigGridKey(strKey As String, strDefaultKey As String, strPath As String, Optional AvailableValues As String = "") As String
		' Load configuration elements
		With XDocument.Load(strPath)
			Dim query = From appSetting In .Elements("configuration")
						Select appSetting

			Dim appList = Xml.Linq.Extensions.Elements(.Elements("configuration"), "GridSetings")

			' A GridSetings section is created without attributes; it reaches disk only through
			' the Save below, which always follows because the new section has no entries.
			If Not appList.Any Then    'Element created if not existing
				Dim node As XElement = query(0)
				Dim nodeChild As New XElement("GridSetings")
				nodeChild.Add("")
				node.Add(nodeChild)
			End If

			'Element  add
			Dim appData = .Elements("configuration").Elements("GridSetings")
			' Load configuration elements
			Dim query3 = From appSetting In appData
						 Select appSetting

			Dim vKey = (From add In .Elements("configuration").Elements("GridSetings").Elements("add")
						Where add.@key = strKey
						Select add)

			'Daten suche - doppelt wird das nicht vorkommen
			If vKey.@key Is Nothing Then

				'machen
				If AvailableValues = "" Then
					' Empty AvailableValues means no AvailableValues attribute is written at all
					' rather than an empty one.
					Dim node As XElement = query3(0)
					Dim nodeChild As New XElement("add")
					nodeChild.Add(New XAttribute("key", strKey))
					nodeChild.Add(New XAttribute("value", strDefaultKey))
					node.Add(nodeChild)

				Else
					Dim node As XElement = query3(0)
					Dim nodeChild As New XElement("add")
					nodeChild.Add(New XAttribute("key", strKey))
					nodeChild.Add(New XAttribute("value", strDefaultKey))
					nodeChild.Add(New XAttribute("AvailableValues", AvailableValues))
					node.Add(nodeChild)
				End If
				.Save(strPath)

			End If

		End With
		' The value returned is the one read back from disk, so an existing entry wins over
		' strDefaultKey.
		Return IniXmlConfigGridKey(strKey, strPath)
	End Function

	Public Shared Function IniXmlConfigGridKey(strKey As String, strPath As String) As String
		'Value lesen
		Dim query = From add In XDocument.Load(strPath).
			Elements("configuration").Elements("GridSetings").
			Elements("add") Where add.@key = strKey

		' Missing section, key or value attribute all give String.Empty.
		If query.@value Is Nothing Then
			Return String.Empty

		Else
			Return query.@value
		End If
	End Function

	'############################################
	Public Shared Function konv(strValue) As String

		'### UNICODE Encoding-Umlaute maskieren
		strValue = Replace(strValue, "&", "&amp;")
		' The ampersand was replaced first; doing it later would re-escape the entities produced
		' here, turning "a<b" into "a&amp;lt;b" instead of "a&lt;b".
		strValue = Replace(strValue, "'", "&apos;")
		strValue = Replace(strValue, "<", "&lt;")
		strValue = Replace(strValue, ">", "&gt;")
		strValue = Replace(strValue, """", "&quot;")

		'STANDARD für Deutsch
		strValue = Replace(strValue, Chr(196), "&#196;")
		' The uppercase umlauts become numeric character references carrying the same decimal code
		' as the Chr argument.
		strValue = Replace(strValue, Chr(214), "&#214;")
		strValue = Replace(strValue, Chr(220), "&#220;")
		'Angepasst für DRUCK
		strValue = Replace(strValue, Chr(228), "&#228;")
		' Lowercase umlauts and the sharp s are masked the same way, so the result stays within
		' plain ASCII for these characters.
		strValue = Replace(strValue, Chr(246), "&#246;")
		strValue = Replace(strValue, Chr(252), "&#252;")
		strValue = Replace(strValue, Chr(223), "&#223;")

		' The result is meant for hand-built XML text. Passed to XElement or XAttribute, it would
		' be escaped a second time, e.g. "&amp;" would become "&amp;amp;".
		Return strValue
	End Function
	'############################################

	''' <summary>
	'''    Erzeugt den Applikations-Kopfdaten in der Applikations-XML-Datei
	''' </summary>
	''' <param name="_DokumentXML"></param>
	''' <param name="_PathFileName"></param>
	''' <param name="_AUTOR"></param>
	''' <param name="_TYP"></param>
	''' <param name="_AKTIONEN"></param>
	''' <param name="_BENUTZER"></param>
	''' <param name="_BEMERKUNG"></param>
	''' <param name="_URL"></param>
	Public Shared Sub CreateXMLHead(ByRef _DokumentXML As XDocument, _PathFileName As String, _AUTOR As String, _TYP As String, _AKTIONEN As String, _BENUTZER As String, _BEMERKUNG As String, _URL As String)
		'** Kopf erstellen

		_DokumentXML = New XDocument(
						New XDeclaration("1.0", "utf-8", Nothing),
						New XElement(_TYP,
									 New XElement("HEADER",
												  New XElement("DATUM", DateTime.Now.ToString("dd.MM.yyyy HH:mm:ss")),
												  New XElement("AUTOR", _AUTOR),
												  New XElement("TYP", _TYP),
												  New XElement("AKTIONEN", _AKTIONEN),
												  New XElement("GUID", Guid.NewGuid.ToString),
												  New XElement("BENUTZER", _BENUTZER),
												  New XElement("BEMERKUNG", _BEMERKUNG),
												  New XElement("DATEI_NAME", Path.GetFileName(_PathFileName)),
												  New XElement("DATEI_PFAD", Path.GetDirectoryName(_PathFileName)),
												  New XElement("URL", _URL)
												  ),
									New XElement("DATA", ""),
									New XElement("DATA_BINARY", ""),
									New XElement("DATA_DEL", "")
									 )
						)
		' An empty path builds the document in memory only; the caller gets it through the ByRef
		' parameter in either case.
		If _PathFileName <> "" Then
			_DokumentXML.Save(_PathFileName)
		End If

	End Sub
	''' <summary>
	'''    Erzeugt den Applikations-Kopfdaten in der Applikations-XML-Datei ohne URL
	''' </summary>
	''' <param name="_DokumentXML"></param>
	''' <param name="_PathFileName"></param>
	''' <param name="_AUTOR"></param>
	''' <param name="_TYP"></param>
	''' <param name="_AKTIONEN"></param>
	''' <param name="_BENUTZER"></param>
	''' <param name="_BEMERKUNG"></param>
	Public Shared Sub CreateXMLHead(ByRef _DokumentXML As XDocument, _PathFileName As String, _AUTOR As String, _TYP As String, _AKTIONEN As String, _BENUTZER As String, _BEMERKUNG As String)
		'** Kopf erstellen

		C_XML.CreateXMLHead(_DokumentXML, _PathFileName, _AUTOR, _TYP, _AKTIONEN, _BENUTZER, _BEMERKUNG, "")

	End Sub
	''' <summary>
	''' Adds a LIZENZ record to an existing license file with root LIZENZ_KEY and a DATA section;
	''' the passed document is replaced by the freshly loaded file, so the caller's variable is not
	''' updated.
	''' </summary>
	Public Shared Sub CreateXMLLizenz_KEY(_DokumentXML As XDocument, _PathFileName As String, Product As String, Key As String, F_Name As String, F_Strasse As String, F_PLZ As String, F_Ort As String, Bemerkung As String)

		'********************
		_DokumentXML = XDocument.Load(_PathFileName)

		'************************************


		Dim query = From LIZENZ_KEY In _DokumentXML.Elements("LIZENZ_KEY").Elements("DATA")
		'einfacher Kindknoten (Anzahl 1) = * ; großer Root mit Kindern (Anzahl mehr)  = *
		Dim node As XElement = query(0) 'InstructionsNode

		' AddFirst puts the new record at the front of DATA, which is why query2(0) below
		' addresses it; with two older records present, the new one is index 0 and they shift to 1
		' and 2.
		Dim nodeChild As New XElement("LIZENZ")
		nodeChild.Add("")
		node.AddFirst(nodeChild)


		Dim query2 = From MANAGER In _DokumentXML.Elements("LIZENZ_KEY").Elements("DATA").Elements("LIZENZ")
					 Select MANAGER
		'einfacher Kindknoten (Anzahl 1) = * ; großer Root mit Kindern (Anzahl mehr)  = *

		node = query2(0) 'InstructionsNode

		' query2 is re-evaluated on each (0) access, always yielding the first LIZENZ, so each
		' field is appended to the new record in this order.
		nodeChild = New XElement("PRODUCT")
		nodeChild.Add(Product)
		node.Add(nodeChild)


		node = query2(0)
		nodeChild = New XElement("LIZENZ_KEY")
		nodeChild.Add(Key)
		node.Add(nodeChild)


		node = query2(0)
		nodeChild = New XElement("FIRMA_NAME")
		nodeChild.Add(F_Name)
		node.Add(nodeChild)

		node = query2(0)
		nodeChild = New XElement("FIRMA_STRASSE")
		nodeChild.Add(F_Strasse)
		node.Add(nodeChild)

		node = query2(0)
		nodeChild = New XElement("FIRMA_PLZ")
		nodeChild.Add(F_PLZ)
		node.Add(nodeChild)

		node = query2(0)
		nodeChild = New XElement("FIRMA_ORT")
		nodeChild.Add(F_Ort)
		node.Add(nodeChild)

		node = query2(0)
		nodeChild = New XElement("BEMERKUNG")
		nodeChild.Add(Bemerkung)
		node.Add(nodeChild)


		' Saving writes the whole reloaded document back, so the new record is persisted
		' immediately.
		_DokumentXML.Save(_PathFileName)

	End Sub

	''' <summary>
	''' Same pattern as the license record: load the file, insert a MODULE at the front of
	''' MODULE_KEY/DATA, fill it, save.
	''' </summary>
	Public Shared Sub CreateXMLModule_KEY(_DokumentXML As XDocument, _PathFileName As String, Lizenz As String, Name As String, CNT As String, KEY As String)

		'********************
		_DokumentXML = XDocument.Load(_PathFileName)

		'************************************

		Dim query = From MODULE_KEY In _DokumentXML.Elements("MODULE_KEY").Elements("DATA")
		'einfacher Kindknoten (Anzahl 1) = * ; großer Root mit Kindern (Anzahl mehr)  = *
		Dim node As XElement = query(0) 'InstructionsNode

		' AddFirst makes the new MODULE element index 0 for the following query2(0) lookups.
		Dim nodeChild As New XElement("MODULE")
		nodeChild.Add("")
		node.AddFirst(nodeChild)


		Dim query2 = From MODUL In _DokumentXML.Elements("MODULE_KEY").Elements("DATA").Elements("MODULE")
					 Select MODUL
		'einfacher Kindknoten (Anzahl 1) = * ; großer Root mit Kindern (Anzahl mehr)  = *

		node = query2(0) 'InstructionsNode

		' The child order LIZENZ, MODULE_NAME, ANZAHL, MODULE_KEY is fixed by the order of these
		' appends.
		nodeChild = New XElement("LIZENZ")
		nodeChild.Add(Lizenz)
		node.Add(nodeChild)


		node = query2(0)
		nodeChild = New XElement("MODULE_NAME")
		nodeChild.Add(Name)
		node.Add(nodeChild)


		node = query2(0)
		nodeChild = New XElement("ANZAHL")
		nodeChild.Add(CNT)
		node.Add(nodeChild)


		node = query2(0)
		nodeChild = New XElement("MODULE_KEY")
		nodeChild.Add(KEY)
		node.Add(nodeChild)

		_DokumentXML.Save(_PathFileName)

	End Sub
	''' <summary>
	''' Appends a STAT entry to STATUS/DATA of a document already in memory and does not save it;
	''' the caller must pass the index of the new entry.
	''' </summary>
	Public Shared Sub CreateXMLStatusBody(ByRef _DokumentXML As XDocument, _PathFileName As String, _index As Integer, ERR_NR As String, ERR_TEXT As String, ERR_INFO As String, ERR_GUID As String, ID_LOCAL As String)

		Dim query = From STATUS In _DokumentXML.Elements("STATUS").Elements("DATA")
		'einfacher Kindknoten (Anzahl 1) = * ; großer Root mit Kindern (Anzahl mehr)  = *
		Dim node As XElement = query(0) 'InstructionsNode

		Dim nodeChild As New XElement("STAT")
		nodeChild.Add("")
		' Add appends at the end, unlike the license and module helpers, so the new STAT is the
		' last one.
		node.Add(nodeChild)


		Dim query2 = From STAT In _DokumentXML.Elements("STATUS").Elements("DATA").Elements("STAT")
					 Select STAT
		'einfacher Kindknoten (Anzahl 1) = * ; großer Root mit Kindern (Anzahl mehr)  = *

		node = query2(_index) 'InstructionsNode

		nodeChild = New XElement("ERR_NR")
		nodeChild.Add(ERR_NR)
		node.Add(nodeChild)


		node = query2(_index)
		nodeChild = New XElement("ERR_TEXT")
		nodeChild.Add(ERR_TEXT)
		node.Add(nodeChild)


		node = query2(_index)
		nodeChild = New XElement("ERR_INFO")
		nodeChild.Add(ERR_INFO)
		node.Add(nodeChild)


		node = query2(_index)
		nodeChild = New XElement("ERR_GUID")
		nodeChild.Add(ERR_GUID)
		node.Add(nodeChild)


		node = query2(_index)
		nodeChild = New XElement("ID_LOCAL")
		nodeChild.Add(ID_LOCAL)
		node.Add(nodeChild)



	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	''' <summary>
	''' Erstellen der SERVICE ReturnXML 
	''' </summary>
	''' <param name="_AUTOR"></param>
	''' <param name="_AKTIONEN"></param>
	''' <param name="_BENUTZER"></param>
	Public Shared Function ServiceReturnXML(_AUTOR As String, _AKTIONEN As String, _BENUTZER As String) As XDocument
		' Builds an in-memory SERVICE reply with an empty header remark, a STATUS that starts as
		' successful (erfolgreich="1") and an empty DATA section.
		Dim _XML As New XDocument

		_XML = New XDocument(
					   New XDeclaration("1.0", "utf-8", Nothing),
						New XElement("SERVICE",
					   New XElement("HEADER",
									New XElement("DATUM", DateTime.Now.ToString("dd.MM.yyyy HH:mm:ss")),
									New XElement("AUTOR", _AUTOR),
									New XElement("AKTIONEN", _AKTIONEN),
									New XElement("BENUTZER", _BENUTZER),
									New XElement("BEMERKUNG", "")
									),
						New XElement("STATUS", New XAttribute("erfolgreich", "1"), ""),
						New XElement("DATA",
									"")
					  ))
		Return _XML

	End Function
	''' <summary>
	'''    Erstellen der SERVICE Standard XML 
	''' </summary>
	''' <param name="_DokumentXML">Aufbereitete XML</param>
	''' <param name="isOk">Enhält die Berechtigung True oder False</param>
	''' <param name="strMessageNr">Werte-Nr</param>
	''' <param name="strMessage">CNT Messageanzahl</param>
	Public Shared Sub AddServiceMessage(ByRef _DokumentXML As XDocument, isOk As Boolean, strMessageNr As String, strMessage As String)

		'Status Wert verändern alle Prüfen ob Status true ist dann no true sonst false
		Dim query = From s In _DokumentXML.Elements("SERVICE").Elements("STATUS")
		' Takes the first STATUS under the SERVICE root; a document not created by
		' ServiceReturnXML has none and this lookup throws.
		Dim node As XElement = query(0)

		' Each call appends one MSG with NR and TEXT, so messages accumulate in call order.
		Dim nodeChild As New XElement("MSG")
		nodeChild.Add(New XElement("NR", strMessageNr))
		nodeChild.Add(New XElement("TEXT", strMessage))
		node.Add(nodeChild)

		'Status auf True / False setzen
		Dim query2 = From s In _DokumentXML.Elements("SERVICE").Elements("STATUS")
		Dim node2 As XElement = query2(0)
		' The flag is a logical AND over all calls: once any message is added with isOk False it
		' stays "0", e.g. True, True, False, True yields 1, 1, 0, 0.
		node2.Attribute("erfolgreich").Value = CStr(If(CBool(node2.Attribute("erfolgreich").Value) AndAlso isOk, 1, 0))

	End Sub

	''' <summary>
	''' Appends the given element to SERVICE/DATA; LINQ to XML clones an element that already has a
	''' parent, so the caller's tree is not moved.
	''' </summary>
	Public Shared Sub AddServiceData(ByRef _DokumentXML As XDocument, _data As XElement)

		Dim query = From s In _DokumentXML.Elements("SERVICE").Elements("DATA")
		Dim node As XElement = query(0)
		node.Add(_data)
	End Sub

	''' <summary>
	'''    Auswerten der Standard xml service
	''' </summary>
	''' <param name="strXML">String der XML</param>
	''' <param name="strMessage">Receieved message text</param>
	Public Shared Function GetServiceStatus(strXML As String, ByRef strMessage As String) As Boolean

		' Defaults to success with no message, which is also the result when the text has no
		' SERVICE/STATUS element.
		GetServiceStatus = True
		strMessage = ""

		Try

			' Parsing happens inside the Try, so malformed text, like any other exception, makes
			' the result False.
			Dim query = From s In
					  XDocument.Parse(strXML).
						  Elements("SERVICE").
			Elements("STATUS")
						Select s

			Dim xElm As XElement = query.FirstOrDefault()  'STATE

			If xElm Is Nothing = False Then

				' A missing erfolgreich attribute counts as success; otherwise only the exact text
				' "1" does, so "true" or "0" is failure.
				Dim IsService As Boolean = If(xElm.Attribute("erfolgreich") Is Nothing, True, xElm.Attribute("erfolgreich").Value = "1")

				Dim Lst_Message As New List(Of String)
				'Message einlesen
				Lst_Message = (From msg In xElm.Elements("MSG") Select msg.Elements("TEXT").Value).ToList

				If Lst_Message.Count > 0 Then
					For i As Integer = 0 To Lst_Message.Count - 1
						' Messages are joined by a blank line, so texts "A" and "B" give "A"
						' followed by two line breaks and "B".
						strMessage &= If(strMessage = "", "", vbNewLine & vbNewLine) & Lst_Message(i)
					Next
				End If
				GetServiceStatus = IsService
			End If

		Catch ex As Exception
			GetServiceStatus = False
		End Try

	End Function

End Class
