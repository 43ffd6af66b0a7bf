' Reads and writes small XML files with LINQ to XML: a key/value settings file rooted at
' configuration, header-and-data documents for licenses, modules and status entries, and SERVICE
' reply documents. The settings helpers reload the file on each call, add a missing key with its
' default, save at once, and then read the value back through the matching one-key lookup, so the
' file on disk is the only state they share. CreateXMLHead builds the header documents, and its
' root name decides which of the LIZENZ_KEY, MODULE_KEY or STATUS helpers can fill its DATA
' element. SERVICE replies are built by ServiceReturnXML, extended by AddServiceMessage and
' AddServiceData, and parsed back from text by GetServiceStatus.
Imports System.IO
Imports DocumentFormat.OpenXml

Public Class C_XML

	Public Shared Function IsFileInUse(ByVal pFileName As String) As Boolean
		Dim result As Boolean = False
		Try
			' Opening with FileShare.None fails while another handle is open. OpenOrCreate also
			' creates an empty file when the path does not exist yet.
			Dim fileStream As FileStream = File.Open(pFileName, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
			fileStream.Close()
		Catch ex As Exception
			' Every failure counts as in use, including a bad path or missing rights. The message
			' box appears only when the error is a recognised lock error.
			result = True
			If TypeOf ex Is IOException AndAlso IsFileLocked(ex) Then
				result = True
				MsgBox("file is in used")
				'  File is locked by another process.
			End If
		End Try
		Return result
	End Function
	Private Shared Function IsFileLocked(ByVal pException As Exception) As Boolean
		' Keeps only the low 16 bits of the HRESULT. For example, 0x80070020 becomes 0x20, which
		' is then compared with the two lock codes.
		Dim errorCode As Integer = Runtime.InteropServices.Marshal.GetHRForException(pException) And &HFFFF
		Return errorCode = &H20 OrElse errorCode = &H21
	End Function

	Public Shared Function GetElementValue(ByVal pElData As XElement) As String
		Dim result As String = ""
		If pElData Is Nothing Then
		Else
			' Value joins all descendant text, so nested child elements are flattened into one
			' string.
			result = pElData.Value
		End If
		Return result
	End Function

	Public Shared Function GetChildElementValue(ByVal pElData As XElement, ByVal pElName As String) As String
		Dim result As String = ""
		If pElData Is Nothing Then
			result = ""
		Else
			' Element returns the first child with that name, so duplicates after it are ignored.
			' A missing child leaves the result as "".
			If pElData.Element(pElName) Is Nothing Then
			Else
				result = pElData.Element(pElName).Value
			End If
		End If
		Return result
	End Function
	'-------------------------------------------------------------
	' OLD  String
	'-------------------------------------------------------------
	Public Shared Sub IniXmlConfigOpen(ByVal pPathFileName As String)
		' The default skeleton has configuration, appSettings and connectionStrings. The other
		' settings helpers rely on this shape.
		Dim doc As New XDocument(New XDeclaration("1.0", "utf-8", Nothing))

		doc.Add _
			(New XElement(XName.Get("configuration"),
				 New XElement(XName.Get("appSettings"), ""),
				 New XElement(XName.Get("connectionStrings"), "")
			 )
			)

		With doc
			If Not File.Exists(pPathFileName) Then
				.Save(pPathFileName)
			End If

			' An existing file is reloaded rather than trusted, so a file without the expected
			' root can be detected below.
			Dim xConfig = XDocument.Load(pPathFileName)
			Dim appSettingElem = From configuration In xConfig.Elements(XName.Get("configuration"))
								 Select configuration
			' On a sequence, Value gives the text of the first element, or Nothing when there is
			' none. The file is therefore overwritten with the skeleton only when it has no
			' configuration root; an empty root still counts as present.
			If appSettingElem.Value Is Nothing Then
				.Save(pPathFileName)
			End If
		End With
	End Sub

	Public Shared Function IniXmlConfigKey(ByVal pKey As String, ByVal pPathFileName As String) As String
		'--- res own value
		If pPathFileName = "" Then
			' An empty path short-circuits to "" instead of letting XDocument.Load fail.
			Return ""
		End If

		Dim xConfig = XDocument.Load(pPathFileName)
		' Matches add elements under configuration/appSettings by their key attribute. If the key
		' appears twice, .@value below reads the first match.
		Dim appSetting = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("appSettings")).Elements(XName.Get("add"))
				Where add.@key = pKey

		'--- check if value exists
		If appSetting.@value Is Nothing Then
			' Both a missing key and a key without a value attribute give String.Empty, so callers
			' cannot tell the two apart.
			Return String.Empty
		Else
			Return appSetting.@value
		End If
	End Function

	Public Shared Function IniXmlConfigKey(ByVal pKey As String, ByVal pDefaultKey As String, ByVal pPathFileName As String) As String
		'--- res own value
		Dim xConfig = XDocument.Load(pPathFileName)
		Dim appSettings = From appSetting In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("appSettings"))
						  Select appSetting
		Dim appSettingAdd = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("appSettings")).Elements(XName.Get("add"))
				Where add.@key = pKey

		'--- check if value exists
		If appSettingAdd.@key Is Nothing Then
			' Indexing the query takes the first appSettings element. The file must already
			' contain one, as IniXmlConfigOpen writes it, or the Add below has no target.
			Dim element As XElement = appSettings(0)

			Dim el As New XElement(XName.Get("add"))
			el.SetAttributeValue(XName.Get("key"), pKey)
			el.SetAttributeValue(XName.Get("value"), pDefaultKey)
			element.Add(el)
			' Saved before the read-back because the two-argument overload reloads the file from
			' disk. An existing entry keeps its stored value, and the default is written only for
			' a new key.
			xConfig.Save(pPathFileName)
		End If

		'--- get the value
		Return IniXmlConfigKey(pKey, pPathFileName)
	End Function
	Private Shared Sub IniXmlConfigRemoveKey(ByVal pKey As String, ByVal pPathFileName As String)
		Dim xConfig = XDocument.Load(pPathFileName)
		Dim appSettings = From appSetting In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("appSettings"))
						  Select appSetting
		Dim appSettingAdd = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("appSettings")).Elements(XName.Get("add"))
				Where add.@key = pKey

		'--- check if value exists
		If appSettingAdd.@key Is Nothing Then

		Else
			' Remove on the sequence deletes every add element with this key, so duplicates go
			' too. The file is saved only when something was removed.
			appSettingAdd.Remove()
			xConfig.Save(pPathFileName)
		End If
	End Sub

	Public Shared Function IniXmlConfigKey(ByVal pKey As String, ByVal pDefaultKey As String, ByVal pPathFileName As String, ByVal pExpectedValues As String) As String
		'--- res own value
		Dim xConfig = XDocument.Load(pPathFileName)
		Dim appSettings = From appSetting In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("appSettings"))
						  Select appSetting
		Dim appSettingAdd = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("appSettings")).Elements(XName.Get("add"))
				Where add.@key = pKey

		'--- check if value exists
		If appSettingAdd.@key Is Nothing Then
			Dim element As XElement = appSettings(0)

			Dim el As XElement = New XElement(XName.Get("add"))
			el.SetAttributeValue(XName.Get("key"), pKey)
			el.SetAttributeValue(XName.Get("value"), pDefaultKey)
			' parameterValues is stored only when the entry is first created. Later calls with
			' other expected values leave the existing entry unchanged.
			el.SetAttributeValue(XName.Get("parameterValues"), pExpectedValues)
			element.Add(el)
			xConfig.Save(pPathFileName)
		End If

		'--- get the value
		Return IniXmlConfigKey(pKey, pPathFileName)
	End Function

	Public Shared Sub SaveXmlConfigKey(ByVal pKey As String, ByVal pValue As String, ByVal pPathFileName As String)
		Dim xConfig = XDocument.Load(pPathFileName)
		Dim appSettings = From appSetting In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("appSettings"))
						  Select appSetting
		Dim appSettingAdd = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("appSettings")).Elements(XName.Get("add"))
				Where add.@key = pKey

		'--- check if value exists
		If appSettingAdd.@key Is Nothing Then
			' For a new key, the three-argument overload both appends the entry with pValue as its
			' value and saves the file.
			Call IniXmlConfigKey(pKey, pValue, pPathFileName)
		Else
			appSettingAdd.Remove()
			' The save must come before the re-add because IniXmlConfigKey reloads from disk. The
			' rebuilt entry holds only key and value, so an earlier parameterValues attribute is
			' lost, and the entry moves to the end of appSettings.
			xConfig.Save(pPathFileName)
			Call IniXmlConfigKey(pKey, pValue, pPathFileName)
		End If
	End Sub

	Public Shared Function IniXmlConfigTileKey(ByVal pKey As String, ByVal pPath As String) As String
		'--- res own value
		Dim xConfig = XDocument.Load(pPath)
		' Same lookup as the appSettings reader, but inside the configuration/MainTileForm
		' section. A missing section also gives String.Empty.
		Dim setting = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("MainTileForm")).Elements(XName.Get("add"))
					Where add.@key = pKey

		'--- check if value exists
		If setting.@value Is Nothing Then
			Return String.Empty
		Else
			Return setting.@value
		End If
	End Function


	Public Shared Function IniXmlConfigTileKey(ByVal pKey As String, ByVal pDefaultKey As String, ByVal pPath As String) As String
		'--- res own value
		Dim xConfig = XDocument.Load(pPath)
		Dim appSettings = From appSetting In xConfig.Elements(XName.Get("configuration"))
						  Select appSetting
		' Creates the MainTileForm section under the first configuration element when it is
		' absent. The designValue attribute stores the list of choices as one slash-separated
		' string.
		If xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("MainTileForm")).Count = 0 Then
			Dim element As XElement = appSettings(0)

			Dim el As XElement = New XElement(XName.Get("MainTileForm"))
			el.Add(New XAttribute(XName.Get("designValue"), "Markt/Practice/Sizable"))
			' Empty text content makes the section serialize as an open and close tag pair rather
			' than a self-closing tag.
			el.Add("")
			element.Add(el)
		End If
		Dim setting = From appSetting In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("MainTileForm"))
					Select appSetting
		Dim setting2 = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("MainTileForm")).Elements(XName.Get("add"))
					Where add.@key = pKey

		'--- check if value exists
		If setting2.@key Is Nothing Then
			Dim element As XElement = setting(0)

			Dim el As XElement = New XElement(XName.Get("add"))
			el.SetAttributeValue(XName.Get("key"), pKey)
			el.SetAttributeValue(XName.Get("value"), pDefaultKey)
			element.Add(el)
			xConfig.Save(pPath)
		End If

		'--- get the value
		Return IniXmlConfigTileKey(pKey, pPath)
	End Function

	Public Shared Function IniXmlConfigRibbonKey(ByVal pKey As String, ByVal pPath As String) As String
		'--- res own value
		Dim xConfig = XDocument.Load(pPath)
		Dim setting = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("RibbonForms")).Elements(XName.Get("add"))
					Where add.@key = pKey

		'--- check if value exists
		If setting.@value Is Nothing Then
			Return String.Empty
		Else
			Return setting.@value
		End If
	End Function


	Public Shared Function IniXmlConfigRibbonKey(ByVal pKey As String, ByVal pDefaultKey As String, ByVal pPath As String) As String
		'--- res own value
		Dim xConfig = XDocument.Load(pPath)
		Dim appSettings = From appSetting In xConfig.Elements(XName.Get("configuration"))
						  Select appSetting
		' Mirrors the MainTileForm logic for a RibbonForms section. RibbonStyleValue holds the
		' slash-separated list of ribbon styles.
		If xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("RibbonForms")).Count = 0 Then
			Dim element As XElement = appSettings(0)

			Dim el As XElement = New XElement(XName.Get("RibbonForms"))
			el.Add(New XAttribute(XName.Get("RibbonStyleValue"), "Default/Office2007/Office2010/Office2013/MacOffice/TabletOffice/OfficeUniversal/Office2019/Office365"))
			el.Add("")
			element.Add(el)
		End If
		Dim setting = From appSetting In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("RibbonForms"))
					Select appSetting
		Dim setting2 = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("RibbonForms")).Elements(XName.Get("add"))
					Where add.@key = pKey


		'--- check if value exists
		If setting2.@key Is Nothing Then
			Dim element As XElement = setting(0)

			Dim el As XElement = New XElement(XName.Get("add"))
			el.SetAttributeValue(XName.Get("key"), pKey)
			el.SetAttributeValue(XName.Get("value"), pDefaultKey)
			element.Add(el)
			xConfig.Save(pPath)
		End If

		'--- get the value
		Return IniXmlConfigRibbonKey(pKey, pPath)
	End Function

	Public Shared Function IniXmlConfigGridKey(ByVal pKey As String, ByVal pDefaultKey As String, ByVal pPath As String, Optional ByVal pAvailableValues As String = "") As String
		'--- res own value
		Dim xConfig = XDocument.Load(pPath)
		Dim appSettings = From appSetting In xConfig.Elements(XName.Get("configuration"))
						  Select appSetting
		' Mirrors the tile and ribbon helpers for the GridSetings section, which is created
		' without a list attribute.
		If xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("GridSetings")).Count = 0 Then
			Dim element As XElement = appSettings(0)

			Dim el As XElement = New XElement(XName.Get("GridSetings"))
			el.Add("")
			element.Add(el)
		End If
		Dim setting = From appSetting In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("GridSetings"))
					Select appSetting
		Dim setting2 = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("GridSetings")).Elements(XName.Get("add"))
					Where add.@key = pKey


		'--- check if value exists
		If setting2.@key Is Nothing Then
			Dim element As XElement = setting(0)

			' AvailableValues is added only for a non-empty list, so entries created without one
			' carry just key and value.
			If pAvailableValues = "" Then
				Dim el As XElement = New XElement(XName.Get("add"))
				el.SetAttributeValue(XName.Get("key"), pKey)
				el.SetAttributeValue(XName.Get("value"), pDefaultKey)
				element.Add(el)
			Else
				Dim el As XElement = New XElement(XName.Get("add"))
				el.SetAttributeValue(XName.Get("key"), pKey)
				el.SetAttributeValue(XName.Get("value"), pDefaultKey)
				el.SetAttributeValue(XName.Get("AvailableValues"), pAvailableValues)
				element.Add(el)
			End If
			' As in the other sections, the save also covers a newly created GridSetings element,
			' because a new section never contains the key.
			xConfig.Save(pPath)
		End If

		'--- get the value
		Return IniXmlConfigGridKey(pKey, pPath)
	End Function

	Public Shared Function IniXmlConfigGridKey(ByVal pKey As String, ByVal pPath As String) As String
		'--- res own value
		Dim xConfig = XDocument.Load(pPath)
		' Reads from GridSetings exactly as the other one-key readers do. A missing section, key
		' or value attribute gives String.Empty.
		Dim setting = From add In xConfig.Elements(XName.Get("configuration")).Elements(XName.Get("GridSetings")).Elements(XName.Get("add"))
					Where add.@key = pKey

		'--- check if value exists
		If setting.@value Is Nothing Then
			Return String.Empty
		Else
			Return setting.@value
		End If
	End Function
	''' <summary>
	''' Builds escaped text by hand for code that writes XML as strings. For example, a&lt;b &amp;
	''' 'c' becomes a&amp;lt;b &amp;amp; &amp;apos;c&amp;apos;.
	''' </summary>
	Public Shared Function konv(ByVal pValue) As String

		' The ampersand must be replaced first. Otherwise the entities added below would be
		' escaped again, and "<" would end as "&amp;lt;".
		pValue = Replace(pValue, "&", "&amp;")
		pValue = Replace(pValue, "'", "&apos;")
		pValue = Replace(pValue, "<", "&lt;")
		pValue = Replace(pValue, ">", "&gt;")
		pValue = Replace(pValue, Chr(34), "&quot;")

		' Each listed character code becomes a decimal character reference with the same number,
		' for example Chr(196) becomes &#196;. Characters not listed pass through unchanged.
		pValue = Replace(pValue, Chr(196), "&#196;")
		pValue = Replace(pValue, Chr(214), "&#214;")
		pValue = Replace(pValue, Chr(220), "&#220;")
		pValue = Replace(pValue, Chr(228), "&#228;")
		pValue = Replace(pValue, Chr(246), "&#246;")
		pValue = Replace(pValue, Chr(252), "&#252;")
		pValue = Replace(pValue, Chr(223), "&#223;")

		Return pValue
	End Function

	Public Shared Sub CreateXMLHead(ByRef pDokumentXmlByRef As XDocument, ByVal pPathFileName As String, ByVal pAutor As String, ByVal pTyp As String,
							  ByVal pAktionen As String, ByVal pBenutzer As String, ByVal pBemerkung As String, ByVal pUrl As String)

		Dim doc As New XDocument(New XDeclaration("1.0", "utf-8", Nothing))

		' pTyp becomes the root element name, so it must be a valid XML name. The LIZENZ_KEY,
		' MODULE_KEY and STATUS helpers below each look for their own root name.
		doc.Add _
		 (New XElement(XName.Get(pTyp),
			  New XElement(XName.Get("HEADER"),
				   New XElement(XName.Get("DATUM"), Date.Now.ToString("dd.MM.yyyy HH:mm:ss")),
				   New XElement(XName.Get("AUTOR"), pAutor),
				   New XElement(XName.Get("TYP"), pTyp),
				   New XElement(XName.Get("AKTIONEN"), pAktionen),
				   New XElement(XName.Get("GUID"), Guid.NewGuid.ToString),
				   New XElement(XName.Get("BENUTZER"), pBenutzer),
				   New XElement(XName.Get("BEMERKUNG"), pBemerkung),
				   New XElement(XName.Get("DATEI_NAME"), If(pPathFileName = "", "", System.IO.Path.GetFileName(pPathFileName))),
				   New XElement(XName.Get("DATEI_PFAD"), If(pPathFileName = "", "", System.IO.Path.GetDirectoryName(pPathFileName))),
				   New XElement(XName.Get("URL"), pUrl)
			   ),
			  New XElement(XName.Get("DATA"), ""),
			  New XElement(XName.Get("DATA_BINARY"), ""),
			  New XElement(XName.Get("DATA_DEL"), "")
			  )
		 )

		' The document is handed back through ByRef even when it is not saved, so an empty path
		' gives an in-memory-only document.
		pDokumentXmlByRef = doc
		With doc
			If pPathFileName <> "" Then
				.Save(pPathFileName)
			End If
		End With
	End Sub

	Public Shared Sub CreateXMLHead(ByRef pDokumentXmlByRef As XDocument, ByVal pPathFileName As String, ByVal pAutor As String, ByVal pTyp As String,
						  ByVal pAktionen As String, ByVal pBenutzer As String, ByVal pBemerkung As String)

		' Same as the full overload, with an empty URL element.
		CreateXMLHead(pDokumentXmlByRef, pPathFileName, pAutor, pTyp, pAktionen, pBenutzer, pBemerkung, "")
	End Sub

	Public Shared Sub CreateXMLLizenz_KEY(ByVal pDokumentXML As XDocument, ByVal pPathFileName As String, ByVal pProduct As String, ByVal pKey As String,
							  ByVal pFirmaName As String, ByVal pFirmaStrasse As String, ByVal pFirmaPlz As String, ByVal pFirmaOrt As String, ByVal pBemerkung As String)
		' The passed document is replaced by a fresh load, so this works on the file alone, and
		' the caller's object does not see the change.
		pDokumentXML = XDocument.Load(pPathFileName)

		Dim LIZENZ_KEYs = From LIZENZ_KEY In pDokumentXML.Elements(XName.Get("LIZENZ_KEY")).Elements(XName.Get("DATA"))
						  Select LIZENZ_KEY
		Dim lizenzKeyData = LIZENZ_KEYs(0)

		' AddFirst places the new LIZENZ before older ones, so index 0 below addresses exactly
		' this new entry.
		lizenzKeyData.AddFirst _
			(New XElement(XName.Get("LIZENZ"), ""))

		Dim LIZENZ_KEYData = From MANAGER In pDokumentXML.Elements(XName.Get("LIZENZ_KEY")).Elements(XName.Get("DATA")).Elements(XName.Get("LIZENZ"))
							 Select MANAGER
		With LIZENZ_KEYData(0)
			.Add _
		   (New XElement(XName.Get("PRODUCT"), pProduct))
		End With

		With LIZENZ_KEYData(0)
			.Add _
		   (New XElement(XName.Get("LIZENZ_KEY"), pKey))
		End With

		With LIZENZ_KEYData(0)
			.Add _
		   (New XElement(XName.Get("FIRMA_NAME"), pFirmaName))
		End With

		With LIZENZ_KEYData(0)
			.Add _
		   (New XElement(XName.Get("FIRMA_STRASSE"), pFirmaStrasse))
		End With

		With LIZENZ_KEYData(0)
			.Add _
		   (New XElement(XName.Get("FIRMA_PLZ"), pFirmaPlz))
		End With

		With LIZENZ_KEYData(0)
			.Add _
		   (New XElement(XName.Get("FIRMA_ORT"), pFirmaOrt))
		End With

		With LIZENZ_KEYData(0)
			.Add _
		   (New XElement(XName.Get("BEMERKUNG"), pBemerkung))
		End With

		' The fields are appended in a fixed order, and nothing is written to disk until this
		' save.
		pDokumentXML.Save(pPathFileName)
	End Sub

	Public Shared Sub CreateXMLModule_KEY(ByVal pDokumentXML As XDocument, ByVal pPathFileName As String, ByVal pLizenz As String, ByVal pName As String,
							  ByVal pCNT As String, ByVal pKey As String)
		' Like the license helper, this reloads from the file and saves back to it, ignoring the
		' document passed in.
		pDokumentXML = XDocument.Load(pPathFileName)

		Dim MODULE_KEYs = From MODULE_KEY In pDokumentXML.Elements(XName.Get("MODULE_KEY")).Elements(XName.Get("DATA"))
						  Select MODULE_KEY
		Dim moduleKeyData = MODULE_KEYs(0)

		' Putting the new MODULE first lets MODULEData(0) reach it, whatever modules already
		' exist.
		moduleKeyData.AddFirst _
		   (New XElement(XName.Get("MODULE"), ""))

		Dim MODULEData = From MODUL In pDokumentXML.Elements(XName.Get("MODULE_KEY")).Elements(XName.Get("DATA")).Elements(XName.Get("MODULE"))
						 Select MODUL
		With MODULEData(0)
			.Add _
		  (New XElement(XName.Get("LIZENZ"), pLizenz))
		End With

		With MODULEData(0)
			.Add _
		  (New XElement(XName.Get("MODULE_NAME"), pName))
		End With

		With MODULEData(0)
			.Add _
		  (New XElement(XName.Get("ANZAHL"), pCNT))
		End With

		With MODULEData(0)
			.Add _
		  (New XElement(XName.Get("MODULE_KEY"), pKey))
		End With

		pDokumentXML.Save(pPathFileName)
	End Sub

	Public Shared Sub CreateXMLStatusBody(ByRef pDokumentXMLByRef As XDocument, ByVal pPathFileName As String, ByVal pIndex As Integer,
								  ByVal pErrNr As String, ByVal pErrText As String, ByVal pErrInfo As String, ByVal pErrGuid As String, ByVal pIdLocal As String)

		' Works only on the in-memory document; nothing is saved here. The document root must be
		' STATUS, as CreateXMLHead makes when pTyp is STATUS.
		Dim STATUSs = From STATUS In pDokumentXMLByRef.Elements(XName.Get("STATUS")).Elements(XName.Get("DATA"))
					  Select STATUS
		Dim statusData = STATUSs(0)

		' The new STAT is appended at the end, so pIndex must equal the number of STAT entries
		' before this call. For example, the third status entry needs pIndex 2; a smaller index
		' writes the fields into an older entry.
		statusData.Add _
		  (New XElement(XName.Get("STAT"), ""))

		Dim STATDatas = From STAT In pDokumentXMLByRef.Elements(XName.Get("STATUS")).Elements(XName.Get("DATA")).Elements(XName.Get("STAT"))
						Select STAT
		With STATDatas(pIndex)
			.Add _
		  (New XElement(XName.Get("ERR_NR"), pErrNr))
		End With

		With STATDatas(pIndex)
			.Add _
		  (New XElement(XName.Get("ERR_TEXT"), pErrText))
		End With

		With STATDatas(pIndex)
			.Add _
		  (New XElement(XName.Get("ERR_INFO"), pErrInfo))
		End With

		With STATDatas(pIndex)
			.Add _
		  (New XElement(XName.Get("ERR_GUID"), pErrGuid))
		End With

		With STATDatas(pIndex)
			.Add _
		  (New XElement(XName.Get("ID_LOCAL"), pIdLocal))
		End With
	End Sub

	Public Shared Function ServiceReturnXML(ByVal pAutor As String, ByVal pAktionen As String, ByVal pBenutzer As String) As XDocument
		Dim doc As New XDocument
		Dim _doc As New XDocument(New XDeclaration("1.0", "utf-8", Nothing))

		' A new reply starts with erfolgreich="1" and an empty DATA element. AddServiceMessage can
		' only lower this flag.
		_doc.Add _
			(New XElement(XName.Get("SERVICE"),
				New XElement(XName.Get("HEADER"),
					New XElement(XName.Get("DATUM"), Date.Now.ToString("dd.MM.yyyy HH:mm:ss")),
					New XElement(XName.Get("AUTOR"), pAutor),
					New XElement(XName.Get("AKTIONEN"), pAktionen),
					New XElement(XName.Get("BENUTZER"), pBenutzer),
					New XElement(XName.Get("BEMERKUNG"), "")
				),
				New XElement(XName.Get("STATUS"), New XAttribute(XName.Get("erfolgreich"), "1"), ""),
				New XElement(XName.Get("DATA"), "")
				)
		   )

		doc = _doc
		ServiceReturnXML = doc
	End Function

	Public Shared Sub AddServiceMessage(ByRef pDokumentXmlByRef As XDocument, ByVal pIsOk As Boolean, ByVal pMssgNr As String, ByVal pMssgText As String)
		Dim elements = From s In pDokumentXmlByRef.Elements(XName.Get("SERVICE")).Elements(XName.Get("STATUS"))
					   Select s

		Dim nel As New XElement("MSG")
		nel.Add(New XElement("NR", pMssgNr))
		nel.Add(New XElement("TEXT", pMssgText))
		elements(0).Add(nel)

		' The flag stays 1 only while every message so far was ok. For example, "1" then ok gives
		' 1; then not ok gives 0; then ok gives 0 again, because CBool("0") is False.
		elements(0).Attribute("erfolgreich").Value = If(CBool(elements(0).Attribute("erfolgreich").Value), If(pIsOk, 1, 0), 0)
	End Sub

	Public Shared Sub AddServiceData(ByRef pDokumentXmlByRef As XDocument, ByVal pData As XElement)
		Dim elements = From s In pDokumentXmlByRef.Elements(XName.Get("SERVICE")).Elements(XName.Get("DATA"))
					   Select s

		' The element is appended under the first SERVICE/DATA. LINQ to XML adds a copy when pData
		' already has a parent.
		elements(0).Add(pData)
	End Sub

	Public Shared Function GetServiceStatus(ByVal pXml As String, ByRef pMssgTextByRef As String) As Boolean
		Dim result As Boolean = True
		pMssgTextByRef = ""
		Try
			' A parse error, or any other exception in this block, jumps to the Catch and reports
			' failure with an empty message.
			Dim xconfig = XDocument.Parse(pXml)
			Dim xstatus = From s In xconfig.Elements(XName.Get("SERVICE")).Elements(XName.Get("STATUS"))
						  Select s
			Dim r = xstatus.FirstOrDefault
			If r Is Nothing Then
				' A reply without SERVICE/STATUS counts as success with no message text.
				GoTo exitF
			End If
			' A missing erfolgreich attribute counts as success; otherwise only the exact text "1"
			' does.
			Dim stateOk = If(r.Attribute("erfolgreich") Is Nothing, True, If(r.Attribute("erfolgreich").Value = "1", True, False))
			Dim mssgText As New List(Of String)
			mssgText = (From m In r.Elements(XName.Get("MSG"))
					  Select m.Elements(XName.Get("TEXT")).Value).ToList
			If mssgText.Count > 0 Then
				For i As Integer = 0 To mssgText.Count - 1
					' Messages are joined with a blank line between them. For example, texts A and
					' B give A, two line breaks, then B.
					pMssgTextByRef = pMssgTextByRef & If(pMssgTextByRef = "", "", vbCrLf & vbCrLf) & mssgText(i)
				Next
			End If
			result = stateOk
		Catch ex As Exception
			result = False
		End Try
exitF:
		Return result
	End Function
End Class
