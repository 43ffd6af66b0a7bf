' Handles the supply information note (Bereitstellungsmeldung) type of JALVEVIA message. It
' imports the XML message into JALVEVIA_FILE and JALVEVIA_SUPPLY_INFORMATION_NOTE rows and copies
' them into BEREITSMELDUNG. It also builds datasets, reports and PDF documents for an existing
' head record. The first InsertIntoJALVEVIA overload drives the import: for each new status it
' writes a file row and a note row, calls the inherited InsertJALVEVIA_DATA, fills the free
' fields, and links the found head ID back to the file row. The second overload rebuilds a message
' from the database through GetDatasourceForJALVEVIA and then runs the first overload. Results are
' passed on through inherited state: ID_KOPF, StatusID, List_ID_JALVEVIA_File, ID_JALVEVIA_File,
' ID_JALVEVIA_TABLE and StrErrMessage.
Imports DevExpress.XtraReports.UI
Imports Microsoft.Data
Imports SoltaRo.DALLogistik
Imports ObtaTro

''' <summary>
''' SupplyInformationNote / Bereitstellungsmeldung
''' </summary>
Public Class C_JALVEVIA_SIN
	Inherits C_JALVEVIABase

	''' <summary>
	''' The type set here supplies the table names used later (JalveviaTyp.Table,
	''' JalveviaTyp.JALVEVIA_Table) and the name of the first table in the report datasets, so it
	''' must be set before any import or data call.
	''' </summary>
	Public Sub New()
		Me.JalveviaTyp = JalveviaType.Bereitstellungsmeldung
	End Sub

#Region " Textausgabe"
	''' <summary>
	''' Reads the data procedure name from the options and falls back to the built-in name when the
	''' option is empty; GetDatasourceForJALVEVIA calls it.
	''' </summary>
	Public Overrides ReadOnly Property GetSP_Data() As String
		Get
			Dim _SP As String = C_LogistikDLL.OptionenGetText("SQLspJALVEVIA_SIN")
			If _SP = "" Then _SP = "midetor_BRIRIVO_JALVEVIA_SUPPLY_INFORMATION_NOTE_DATA_SEL"
			Return _SP
		End Get
	End Property

	''' <summary>
	''' Same fallback pattern for the mail data procedure, which GetDatasourceForEmailData uses.
	''' </summary>
	Public Overrides ReadOnly Property GetSP_Data_ForMail() As String
		Get
			Dim _SP As String = C_LogistikDLL.OptionenGetText("SQLspJALVEVIA_SIN_MAIL")
			If _SP = "" Then _SP = "midetor_BRIRIVO_JALVEVIA_SUPPLY_INFORMATION_NOTE_MAIL_DATA_SEL"
			Return _SP
		End Get
	End Property
#End Region

#Region " Überschriebene Methoden"
	''' <summary>
	''' Only the GUID of the first DS entry is used to find the head, even if the message holds more
	''' entries.
	''' </summary>
	Public Overrides Function GetKopfID(fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Integer
		Return GetKopfIDByGUID(fileJALVEVIA.DS(0).SupplyInformation.GUID)
	End Function
	''' <summary>
	''' Reads ID_BEREITSMELDUNG of one JALVEVIA_FILE row; with the descending order, the first row
	''' returned is taken.
	''' </summary>
	Public Overrides Function GetKopfID(_ID_JALVEVIA_FILE As Integer) As Integer
		Const CmdStr As String = "SELECT ID_BEREITSMELDUNG FROM JALVEVIA_FILE where ID = @ID ORDER BY ID DESC"
		Dim Par(0) As SqlClient.SqlParameter
		Par(0) = DALLogistik.C_Data.ParBindInt32("ID", _ID_JALVEVIA_FILE)
		Dim dt = DALLogistik.C_Data.Table(CmdStr, Par, False)
		If dt.Rows.Count > 0 Then
			' Prefixing "0" turns a DBNull head ID into "0", which gives 0, while a value such as
			' 42 becomes "042" and still gives 42.
			Return CInt("0" & dt.Rows(0).Item(0))
		Else
			dt = Nothing
			' No JALVEVIA_FILE row with this ID also gives 0.
			Return 0
		End If
	End Function
	''' <summary>
	''' Returns True when no earlier import has stored the same GUID together with the same status
	''' creation date, creation time and status ID. Only file rows that are linked to a head
	''' (ID_BEREITSMELDUNG not null) and not marked FEHLER are counted. An empty input field becomes
	''' an IS NULL test, so it matches only NULL columns. All four parameters are always bound, even
	''' when the SQL text does not reference them.
	''' </summary>
	Protected Overrides Function CheckUnq_JALVEVIA_DATA(jalveviaData As EntityJALVEVIA.FNDS, jalveviaStatus As EntityJALVEVIA.FNDSStatus) As Boolean
		Dim SelStr As String =
			" SELECT COUNT(JALVEVIA_DATA.ID) CNT " &
			"  FROM JALVEVIA_FILE " &
			" LEFT JOIN JALVEVIA_SUPPLY_INFORMATION_NOTE JALVEVIA_DATA ON JALVEVIA_DATA.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " &
			" WHERE JALVEVIA_DATA.GUID " & If(jalveviaData.SupplyInformation.GUID = "", " IS NULL", " = @GUID") &
			" AND JALVEVIA_DATA.Status_CreationDate " & If(jalveviaStatus.CreationDate = "", " IS NULL", " = @Status_CreationDate") &
			" AND  JALVEVIA_DATA.Status_CreationTime " & If(jalveviaStatus.CreationTime = "", " IS NULL", " = @Status_CreationTime") &
			" AND  JALVEVIA_DATA.StatusID  " & If(jalveviaStatus.StatusID = "", " IS NULL", " = @StatusID") &
			" AND  JALVEVIA_FILE.ID_BEREITSMELDUNG IS NOT NULL  AND ISNULL(JALVEVIA_FILE.POST_PRUF_TYPE, '') <> 'FEHLER'"

		Dim Par(3) As SqlClient.SqlParameter
		Par(0) = DALLogistik.C_Data.ParBindNVarCh("GUID", 100, jalveviaData.SupplyInformation.GUID)
		Par(1) = DALLogistik.C_Data.ParBindNVarCh("Status_CreationDate", 100, jalveviaStatus.CreationDate)
		Par(2) = DALLogistik.C_Data.ParBindNVarCh("Status_CreationTime", 100, jalveviaStatus.CreationTime)
		Par(3) = DALLogistik.C_Data.ParBindNVarCh("StatusID", 100, jalveviaStatus.StatusID)

		Dim dt = DALLogistik.C_Data.Table(SelStr, Par, False)
		' COUNT always yields one row; for example, a count of 0 gives True (the status is new),
		' and a count of 2 gives False.
		Dim RueckgabeWert = CInt("0" & dt.Rows(0).Item("CNT").ToString) = 0
		dt = Nothing

		Return RueckgabeWert
	End Function

	''' <summary>
	''' Writes a message into the JALVEVIA tables once for each status that has not been imported
	''' yet, and returns True only when at least one file row was written and no exception occurred.
	''' </summary>
	Public Overrides Function InsertIntoJALVEVIA(fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Boolean
		Dim _ID_JALVEVIA_File As Integer = 0
		Dim _ID_JALVEVIA_Table As Integer = 0
		Dim _ImportFehler As Boolean = False

		Dim _SupplyHead As EntityJALVEVIA.FNDS = fileJALVEVIA.DS(0)
		Try
			' One JALVEVIA_FILE row and one note row are written for each status not yet imported; the
			' head data of the message is repeated for every status.
			For _SupplyPosition As Integer = 0 To _SupplyHead.Status.Length - 1
				' Statuses that are already stored are skipped, so importing the same message
				' again writes nothing; _ID_JALVEVIA_File then stays 0 and the result is False.
				If (CheckUnq_JALVEVIA_DATA(_SupplyHead, _SupplyHead.Status(_SupplyPosition))) Then

					Dim SP As String = "midetor_BRIRIVO_JALVEVIA_FILE_INS"
					Dim Par(13) As SqlClient.SqlParameter
					' Without a file name, the supply information number is used; for example,
					' number 4711 gives "4711.xml".
					Par(0) = DALLogistik.C_Data.ParBindNVarCh("Filename", 100, If(fileJALVEVIA.Filename = "", _SupplyHead.SupplyInformation.SupplyInformationNumber & ".xml", fileJALVEVIA.Filename))
					Par(1) = DALLogistik.C_Data.ParBindNVarCh("VersionID", 30, fileJALVEVIA.VersionID)
					Par(2) = DALLogistik.C_Data.ParBindNVarCh("Language", 3, fileJALVEVIA.Language)
					Par(3) = DALLogistik.C_Data.ParBindDateTime("DATUM", DateTime.Now)
					Par(4) = DALLogistik.C_Data.ParBindNVarCh("OrgRoot", 3, fileJALVEVIA.OrgRoot)
					Par(5) = DALLogistik.C_Data.ParBindNVarCh("DEVICE_ID", 50, fileJALVEVIA.App_DEVICE_ID, True)
					Par(6) = DALLogistik.C_Data.ParBindNVarCh("DEVICE_MODEL", 50, fileJALVEVIA.App_DEVICE_MODEL, True)
					Par(7) = DALLogistik.C_Data.ParBindNVarCh("DEVICE_NAME", 50, fileJALVEVIA.App_DEVICE_NAME, True)
					Par(8) = DALLogistik.C_Data.ParBindNVarCh("DEVICE_MANUFACTURER", 50, fileJALVEVIA.App_DEVICE_MANUFACTURER, True)
					Par(9) = DALLogistik.C_Data.ParBindNVarCh("APP_VERSION", 50, fileJALVEVIA.App_Version, True)
					Par(10) = DALLogistik.C_Data.ParBindNVarCh("pTABLE", 50, JalveviaTyp.Table, True)
					Par(11) = DALLogistik.C_Data.ParBindNVarCh("pJALVEVIA_GUID", 50, _SupplyHead.SupplyInformation.GUID, True)
					Par(12) = DALLogistik.C_Data.ParBindNVarCh("pSOURCE_TYPE", 50, C_LogistikDLL.ApplicationTypName, True)
					Par(13) = DALLogistik.C_Data.ParBindInt32("ID_USERS", C_LogistikDLL.ID_USER)

					' The insert procedure returns the new JALVEVIA_FILE ID in the first cell of
					' its first row.
					Dim _NewFileID As Object = DALLogistik.C_Data.Table(SP, Par).Rows(0).Item(0)
					_ID_JALVEVIA_File = CInt(_NewFileID)

					' Every new file ID is collected in the list, while _ID_JALVEVIA_File keeps
					' only the last one.
					Me.List_ID_JALVEVIA_File.Add(CInt(_NewFileID))

					'Kopfdaten einfügen
					Dim CmdStr = "midetor_BRIRIVO_JALVEVIA_SUPPLY_INFORMATION_NOTE_INS"
					Dim Par1(31) As SqlClient.SqlParameter
					Par1(0) = DALLogistik.C_Data.ParBindInt32("ID_JALVEVIA_FILE", _NewFileID)
					Par1(1) = DALLogistik.C_Data.ParBindNVarCh("SupplyInformationNumber", 50, _SupplyHead.SupplyInformation.SupplyInformationNumber, True)
					Par1(2) = DALLogistik.C_Data.ParBindNVarCh("GUID", 50, _SupplyHead.SupplyInformation.GUID, True)
					Par1(3) = DALLogistik.C_Data.ParBindNVarCh("GUID2", 50, _SupplyHead.SupplyInformation.GUID2, True)
					Par1(4) = DALLogistik.C_Data.ParBindNVarCh("CreationDate", 10, _SupplyHead.SupplyInformation.CreationDate, True)
					Par1(5) = DALLogistik.C_Data.ParBindNVarCh("CreationTime", 10, _SupplyHead.SupplyInformation.CreationTime, True)
					Par1(6) = DALLogistik.C_Data.ParBindNVarCh("Assortment", 20, _SupplyHead.SupplyInformation.Assortment, True)
					Par1(7) = DALLogistik.C_Data.ParBindNVarCh("Species", 20, _SupplyHead.SupplyInformation.Species, True)
					Par1(8) = DALLogistik.C_Data.ParBindNVarCh("Quality", 20, _SupplyHead.SupplyInformation.Quality, True)
					Par1(9) = DALLogistik.C_Data.ParBindNVarCh("Quantity", 20, _SupplyHead.SupplyInformation.Quantity, True)
					Par1(10) = DALLogistik.C_Data.ParBindNVarCh("QuantityUnit", 20, _SupplyHead.SupplyInformation.QuantityUnit, True)
					Par1(11) = DALLogistik.C_Data.ParBindNVarCh("StartDate", 10, _SupplyHead.SupplyInformation.StartDate, True)
					Par1(12) = DALLogistik.C_Data.ParBindNVarCh("StartTime", 10, _SupplyHead.SupplyInformation.StartTime, True)
					Par1(13) = DALLogistik.C_Data.ParBindNVarCh("FinishDate", 10, _SupplyHead.SupplyInformation.FinishDate, True)
					Par1(14) = DALLogistik.C_Data.ParBindNVarCh("FinishTime", 10, _SupplyHead.SupplyInformation.FinishTime, True)
					Par1(15) = DALLogistik.C_Data.ParBindNVarCh("MeansOfTransportation", 30, _SupplyHead.SupplyInformation.MeansOfTransportation, True)
					Par1(16) = DALLogistik.C_Data.ParBindNVarCh("DailyVolume", 10, _SupplyHead.SupplyInformation.DailyVolume, True)
					Par1(17) = DALLogistik.C_Data.ParBindNVarCh("SupplyInformationOHU", 1, _SupplyHead.SupplyInformation.SupplyInformationOHU, True)
					Par1(18) = DALLogistik.C_Data.ParBindNVarCh("AdditionalInformation", 2000, _SupplyHead.SupplyInformation.AdditionalInformation, True)
					Par1(19) = DALLogistik.C_Data.ParBindNVarCh("CustomersContractNumber", 50, _SupplyHead.SupplyInformation.CustomersContractNumber, True)
					Par1(20) = DALLogistik.C_Data.ParBindNVarCh("SuppliersContractNumber", 50, _SupplyHead.SupplyInformation.SuppliersContractNumber, True)
					Par1(21) = DALLogistik.C_Data.ParBindNVarCh("CustomersDeliverypositionNumber", 10, _SupplyHead.SupplyInformation.CustomersDeliverypositionNumber, True)
					Par1(22) = DALLogistik.C_Data.ParBindNVarCh("SuppliersProjectNumber", 200, _SupplyHead.SupplyInformation.SuppliersProjectNumber, True)
					Par1(23) = DALLogistik.C_Data.ParBindNVarCh("Parity", 50, _SupplyHead.SupplyInformation.Parity, True)

					Par1(24) = DALLogistik.C_Data.ParBindNVarCh("Status_CreationDate", 10, _SupplyHead.Status(_SupplyPosition).CreationDate, True)
					Par1(25) = DALLogistik.C_Data.ParBindNVarCh("Status_CreationTime", 10, _SupplyHead.Status(_SupplyPosition).CreationTime, True)
					Par1(26) = DALLogistik.C_Data.ParBindNVarCh("StatusID", 10, _SupplyHead.Status(_SupplyPosition).StatusID, True)
					' The same status ID is bound twice, once as StatusID and once as
					' ID_T_JALVEVIA_STATUS.
					Par1(27) = DALLogistik.C_Data.ParBindNVarCh("ID_T_JALVEVIA_STATUS", 10, _SupplyHead.Status(_SupplyPosition).StatusID, True)
					Par1(28) = DALLogistik.C_Data.ParBindNVarCh("StatusAdditionalInformation", 2000, _SupplyHead.Status(_SupplyPosition).AdditionalInformation, True)
					' A decimal comma is turned into a dot, and the text is then cut to the
					' 10-character column; for example, "8,123456789" becomes "8.12345678".
					Par1(29) = DALLogistik.C_Data.ParBindNVarCh("XCoordinate", 10, Strings.Left(_SupplyHead.Status(_SupplyPosition).XCoordinate.Replace(",", "."), 10), True)
					Par1(30) = DALLogistik.C_Data.ParBindNVarCh("YCoordinate", 10, Strings.Left(_SupplyHead.Status(_SupplyPosition).YCoordinate.Replace(",", "."), 10), True)
					Par1(31) = DALLogistik.C_Data.ParBindNVarCh("Graticule", 10, _SupplyHead.Status(_SupplyPosition).Graticule, True)
					' ID of the new note row; JALVEVIA_DATA and the free fields below are attached to
					' it.
					_ID_JALVEVIA_Table = DALLogistik.C_Data.Table(CmdStr, Par1).Rows(0).Item(0)

					' Stores the current status on the instance before InsertJALVEVIA_DATA is
					' called with the new note ID.
					Me.StatusID = _SupplyHead.Status(_SupplyPosition).StatusID

					' Runs after the note row exists, because it needs that row's ID.
					InsertJALVEVIA_DATA(fileJALVEVIA, _ID_JALVEVIA_Table)

					'Daten(Status,Freifelder usw.) in _TABLE updaten
					With _SupplyHead.SupplyInformation
						' Fills the free fields of the note row just inserted, in the table named
						' by the type. Numeric free fields have their comma replaced by a dot, and
						' every value is bound as text of up to 50 characters. The "0" prefix in
						' the WHERE clause keeps the SQL valid; for example, ID 123 becomes
						' "ID=0123", which still matches 123.
						DALLogistik.C_Data.ExecuteSQL("UPDATE  " & JalveviaTyp.JALVEVIA_Table & " SET " &
											   "[FREIDATUM1] =@FREIDATUM1  " &
										   ",[FREIDATUM2] = @FREIDATUM2 " &
										   ",[FREIDATUM3] = @FREIDATUM3 " &
										   ",[FREIDATUM4] = @FREIDATUM4 " &
										   ",[FREIDATUM5] = @FREIDATUM5 " &
										   ",[FREITEXT1] = @FREITEXT1 " &
										   ",[FREITEXT2] = @FREITEXT2 " &
										   ",[FREITEXT3] = @FREITEXT3 " &
										   ",[FREITEXT4] = @FREITEXT4 " &
										   ",[FREITEXT5] = @FREITEXT5 " &
										   ",[FREINUM1] = @FREINUM1 " &
										   ",[FREINUM2] = @FREINUM2 " &
										   ",[FREINUM3] = @FREINUM3 " &
										   ",[FREINUM4] = @FREINUM4 " &
										   ",[FREINUM5] = @FREINUM5 " &
										   ",[FREIBIT1] = @FREIBIT1 " &
										   ",[FREIBIT2] = @FREIBIT2 " &
										   ",[FREIBIT3] = @FREIBIT3 " &
										   ",[FREIBIT4] = @FREIBIT4 " &
										   ",[FREIBIT5] = @FREIBIT5" &
										   " WHERE ID=0" & _ID_JALVEVIA_Table,
									 {DALLogistik.C_Data.ParBindNVarCh("FREIDATUM1", 50, .Freidatum1, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREIDATUM2", 50, .Freidatum2, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREIDATUM3", 50, .Freidatum3, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREIDATUM4", 50, .Freidatum4, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREIDATUM5", 50, .Freidatum5, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREITEXT1", 50, .Freitext1, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREITEXT2", 50, .Freitext2, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREITEXT3", 50, .Freitext3, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREITEXT4", 50, .Freitext4, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREITEXT5", 50, .Freitext5, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREINUM1", 50, .Freinum1.Replace(",", "."), True),
									  DALLogistik.C_Data.ParBindNVarCh("FREINUM2", 50, .Freinum2.Replace(",", "."), True),
									  DALLogistik.C_Data.ParBindNVarCh("FREINUM3", 50, .Freinum3.Replace(",", "."), True),
									  DALLogistik.C_Data.ParBindNVarCh("FREINUM4", 50, .Freinum4.Replace(",", "."), True),
									  DALLogistik.C_Data.ParBindNVarCh("FREINUM5", 50, .Freinum5.Replace(",", "."), True),
									  DALLogistik.C_Data.ParBindNVarCh("FREIBIT1", 50, .Freibit1, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREIBIT2", 50, .Freibit2, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREIBIT3", 50, .Freibit3, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREIBIT4", 50, .Freibit4, True),
									  DALLogistik.C_Data.ParBindNVarCh("FREIBIT5", 50, .Freibit5, True)})

					End With

					'ID_Kopf ermitteln und an JALVEVIA_File übergeben (ID_BEREITSMELDUNG)
					ID_KOPF = GetKopfIDByGUID(_SupplyHead.SupplyInformation.GUID)
					' The file row is linked only when a head was found; otherwise
					' ID_BEREITSMELDUNG stays empty. The uniqueness check in
					' CheckUnq_JALVEVIA_DATA ignores file rows with an empty ID_BEREITSMELDUNG.
					If ID_KOPF > 0 Then
						DALLogistik.C_Data.ExecuteSQL("UPDATE JALVEVIA_FILE SET  ID_BEREITSMELDUNG =" & ID_KOPF & " WHERE ID=0" & _ID_JALVEVIA_File)
					End If
				End If
			Next
		Catch ex As Exception
			' An exception ends the loop; the IDs already written stay in the database, and the
			' result below is False.
			StrErrMessage = "Fehler in SIN [InsertIntoJALVEVIA]" & vbCrLf & ex.Message
			_ImportFehler = True
		End Try

		' The last file ID and note ID written are kept on the instance for the caller, including
		' after a failure.
		Me.ID_JALVEVIA_File = _ID_JALVEVIA_File
		Me.ID_JALVEVIA_TABLE = _ID_JALVEVIA_Table

		Return _ID_JALVEVIA_File <> 0 AndAlso Not _ImportFehler
	End Function


	''' <summary>
	''' Rebuilds a supply information message for one head and status from the database and imports
	''' it again. StrErrMessage is reset at the start so that only errors from this call are
	''' reported.
	''' </summary>
	Public Overrides Function InsertIntoJALVEVIA(_IdKopf As Integer, _IdStatus As String) As Boolean
		StrErrMessage = ""
		Dim RueckgabeWert As Boolean = False
		Dim ds = GetDatasourceForJALVEVIA(_IdKopf, _IdStatus)

		If ds IsNot Nothing Then
			' GetDatasourceForJALVEVIA signals failure through StrErrMessage and an empty DataSet, not
			' Nothing, so this check is what stops the import; the message is cleared first so an
			' old one does not throw here.
			If StrErrMessage <> "" Then Throw New Exception("Fehler in SIN [InsertIntoJALVEVIA]" & vbCrLf & StrErrMessage)
			Dim cDataJALVEVIA As C_LogistikDataJALVEVIA
			Try
				' Turns the named tables of the dataset into the message object; a failure is
				' rethrown with the full exception text.
				cDataJALVEVIA = C_LogistikDataJALVEVIA.CreateFromDataSet(Me.JalveviaTyp, ds)
			Catch ex As Exception
				Throw New Exception("Fehler in SIN [InsertIntoJALVEVIA]" & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString)
			End Try
			' Passes the result through the first overload, so its rules apply: statuses that are
			' already stored are skipped, and the result is then False.
			RueckgabeWert = Me.InsertIntoJALVEVIA(cDataJALVEVIA.JalveviaData)
		End If

		Return RueckgabeWert


	End Function

	''' <summary>
	''' Abfüllen anhand JALVEVIA_FILE und JALVEVIA_XXX Daten in JALVEVIA_DATA und Ziel Tabelle(BEREITSMELDUNG)
	''' </summary>
	''' <param name="JalveviaFileID">JALVEVIA_FILE.ID</param>
	''' <param name="JalveviaTableID">JALVEVIA_SUPPLY_INFORMATION_NOTE.ID</param>
	Public Overrides Function FillTableFromJALVEVIA(JalveviaFileID As Integer, JalveviaTableID As Integer) As Integer
		' A procedure writes BEREITSMELDUNG from one file row and one note row and returns the
		' head ID in its first cell. The note's text values are then mapped to lookup IDs.
		Dim RueckgabeWert As Integer = 0

		Dim cmdStr As String = "midetor_BRIRIVO_BEREITSMELDUNG_AUS_JALVEVIA"
		Dim Par(3) As SqlClient.SqlParameter
		Par(0) = DALLogistik.C_Data.ParBindInt32("pID_JALVEVIA_FILE", JalveviaFileID)
		Par(1) = DALLogistik.C_Data.ParBindInt32("pID_JALVEVIA_TABLE", JalveviaTableID)
		Par(2) = DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER)
		Par(3) = DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)

		Dim dt = DALLogistik.C_Data.Table(cmdStr, Par)
		' With no result row, nothing is updated, and both the return value and ID_KOPF are 0.
		If dt.Rows.Count > 0 Then

			'ID_Kopf 
			RueckgabeWert = dt.Rows(0).Item(0)
			'Transportmittel ID setzen.
			Dim dT2 = DALLogistik.C_Data.Table("SELECT MeansOfTransportation,Species,Assortment,QuantityUnit, Quality  FROM JALVEVIA_SUPPLY_INFORMATION_NOTE WHERE ID =0" & JalveviaTableID)
			If dT2.Rows.Count > 0 Then
				With dT2.Rows(0)
					' Each Find call places its result in the SQL text. ISNULL keeps the current
					' column value wherever that result is NULL. Species, assortment, quantity
					' unit and quality together select the wood type, wood sort, unit and class.
					DALLogistik.C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET " &
		   " ID_T_TRANSPORTMITTEL = ISNULL(" & FindTransportmittelID(.Item("MeansOfTransportation").ToString) & " , ID_T_TRANSPORTMITTEL)" &
		   " ,ID_T_HOLZART = ISNULL(" & FindHolzartID(.Item("Species").ToString, .Item("Assortment").ToString, .Item("QuantityUnit").ToString, .Item("Quality").ToString) & " , ID_T_HOLZART)" &
		   " ,ID_T_HOLZSORTE = ISNULL(" & FindHolzsorteID(.Item("Species").ToString, .Item("Assortment").ToString, .Item("QuantityUnit").ToString, .Item("Quality").ToString) & " , ID_T_HOLZSORTE)" &
		   " ,ID_T_ME = ISNULL(" & FindEinheitID(.Item("Species").ToString, .Item("Assortment").ToString, .Item("QuantityUnit").ToString, .Item("Quality").ToString) & " , ID_T_ME)" &
		   " ,ID_T_GKL = ISNULL(" & FindGKLID(.Item("Species").ToString, .Item("Assortment").ToString, .Item("QuantityUnit").ToString, .Item("Quality").ToString) & " , ID_T_GKL)" &
		   " WHERE ID=0" & RueckgabeWert)
				End With
			End If
			dT2 = Nothing

		End If
		dt = Nothing

		'Kopf_ID 
		ID_KOPF = RueckgabeWert

		' The same head ID is also stored in ID_KOPF for later steps.
		Return RueckgabeWert
	End Function

	''' <summary>
	''' Needs no extra synchronisation after import, so it always reports success.
	''' </summary>
	Public Overrides Function CustomSyncJALVEVIA(fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik, _IdKopf As Integer) As Boolean
		Return True
	End Function

	''' <summary>
	''' Runs the customer-specific update procedure for the head, passing the action name. The
	''' result is always True; any failure inside the procedure call surfaces as an exception
	''' instead.
	''' </summary>
	Public Overrides Function CustUpadteAfterImport(_IdKopf As Integer, _ActionName As String) As Boolean
		Dim RueckgabeWert As Boolean = True
		Dim cmdStr = "cust_midetor_BRIRIVO_BEREITSMELDUNG_IMPORT_UPD"
		Dim Par(3) As SqlClient.SqlParameter
		Par(0) = DALLogistik.C_Data.ParBindInt32("pID", _IdKopf)
		Par(1) = DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER)
		Par(2) = DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)
		Par(3) = DALLogistik.C_Data.ParBindNVarCh("pACTION", 50, _ActionName)
		DALLogistik.C_Data.Table(cmdStr, Par)
		Return RueckgabeWert
	End Function

	''' <summary>
	''' Daten für die Report Generierung inkl. Kundenvorlage erzeugen
	''' </summary>
	''' <param name="_IdKopf">ID des Kopfdatensatzes</param>
	''' <param name="_IdAdr">ID der Adresse</param>
	Public Overrides Function GetDatasourceForEmailData(_IdKopf As Integer, _IdAdr As Integer) As DataSet
		' Loads one table per name into the dataset and names each table after its request key, so
		' the report can find it. If a load fails, the tables loaded so far are returned, and
		' StrErrMessage names the procedure and the key that failed.
		Dim ds As New DataSet
		Dim cmdSP = Me.GetSP_Data_ForMail

		Dim Tabs As New List(Of String) From {
			Me.JalveviaTyp.ToString(),
			"ADDRESS",
			"CERT",
			"STATUS",
			"PICTURE",
			"KARTE"
		}

		Dim actTabName As String = ""
		Try
			' The procedure is called once per table name, and pTYP_XML selects which result set
			' it returns.
			For i As Integer = 0 To Tabs.Count - 1
				actTabName = Tabs(i)
				Dim Par(4) As SqlClient.SqlParameter
				Par(0) = DALLogistik.C_Data.ParBindInt32("pID_KOPF", _IdKopf)
				Par(1) = DALLogistik.C_Data.ParBindNVarCh("pTYP_XML", 50, actTabName)
				Par(2) = DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER)
				Par(3) = DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)
				Par(4) = DALLogistik.C_Data.ParBindInt32("pID_ADR", _IdAdr)
				Dim dt = DALLogistik.C_Data.Table(cmdSP, Par)
				dt.TableName = actTabName
				ds.Tables.Add(dt)
			Next
		Catch ex As Exception
			StrErrMessage = "Fehler in BM Datenquelle XML  " & vbCrLf & "Storage procedure: " & cmdSP & vbCrLf & "Param : " & actTabName & vbCrLf & vbCrLf & ex.Message
		End Try

		Return ds

	End Function

	''' <summary>
	''' Daten für die Report Generierung inkl. Kundenvorlage erzeugen
	''' </summary>
	''' <param name="_IdKopf">ID des Kopfdatensatzes</param>
	Public Overrides Function GetDatasourceForJALVEVIA(_IdKopf As Integer, _IdStatus As Integer) As DataSet
		' Loads the same tables as the mail data, plus SIGNATURE and DOCUMENT, filtered by status.
		' On any failure it returns an empty new DataSet, never a partial one, and sets
		' StrErrMessage.
		Dim RueckgabeWert As New DataSet
		Dim cmDSP = Me.GetSP_Data
		Dim ds As New DataSet
		Dim Tabs As New List(Of String) From {
			Me.JalveviaTyp.ToString(),
			"ADDRESS",
			"CERT",
			"STATUS",
			"PICTURE",
			"KARTE",
			"SIGNATURE",
			"DOCUMENT"
		}

		Dim ActTabName As String = ""
		Try
			For i As Integer = 0 To Tabs.Count - 1
				ActTabName = Tabs(i)
				Dim Par(4) As SqlClient.SqlParameter
				Par(0) = DALLogistik.C_Data.ParBindInt32("pID_KOPF", _IdKopf)
				Par(1) = DALLogistik.C_Data.ParBindNVarCh("pTYP_XML", 50, ActTabName)
				Par(2) = DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER)
				Par(3) = DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)
				Par(4) = DALLogistik.C_Data.ParBindInt32("pSTATUS_ID", _IdStatus)
				Dim dt = DALLogistik.C_Data.Table(cmDSP, Par)
				dt.TableName = ActTabName
				ds.Tables.Add(dt)
			Next
			' The filled dataset becomes the result only after every table has loaded.
			RueckgabeWert = ds
		Catch ex As Exception
			StrErrMessage = "Fehler in BM Datenquelle JALVEVIA  " & vbCrLf & "Storage procedure: " & cmDSP & vbCrLf & "Param : " & ActTabName & vbCrLf & vbCrLf & ex.Message
		End Try

		Return RueckgabeWert
	End Function

	''' <summary>
	''' Builds the report for a head with its mandant ID. Because the template is passed ByRef, the
	''' caller also sees it cleared to "" when it is empty or the file does not exist.
	''' </summary>
	Public Overrides Function GenerateReport(ID_Kopf As Integer, ByRef strTemplate As String) As XtraReport
		Dim MandantId As Integer = C_JALVEVIA_SIN.GetMandantId(ID_Kopf)
		If strTemplate = "" Or Not System.IO.File.Exists(strTemplate) Then strTemplate = ""
		Return New R_BririvoBM(strTemplate, ID_Kopf, MandantId)
	End Function

	''' <summary>
	''' Exports the report as a PDF into the given directory and stores its bytes in
	''' BEREITSMELDUNG_DOKUMENTE. Returns the full path, or "" when the directory is missing or no
	''' file was written.
	''' </summary>
	Public Overrides Function GenerateReportPDF(ID_Kopf As Integer, ByRef strTemplate As String, exportDirectory As String) As String
		Dim RueckgabeWert As String = ""
		If System.IO.Directory.Exists(exportDirectory) Then
			Using report As XtraReport = GenerateReport(ID_Kopf, strTemplate)
				Dim pdfFilename As String = GetFileName(ID_Kopf, "pdf")
				' Characters that are not allowed in file names are replaced by "_" before the
				' name is joined to the directory.
				pdfFilename = CalbeTra.c_format.replaceIlegallCharFilename(pdfFilename, "_")
				Dim pdfAbsolutFilename = System.IO.Path.Combine(exportDirectory, pdfFilename)
				report.ExportToPdf(pdfAbsolutFilename)
				If System.IO.File.Exists(pdfAbsolutFilename) Then
					Dim data() As Byte
					Using inputStream As New System.IO.FileStream(pdfAbsolutFilename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
						' Reads the whole PDF into memory; the CInt conversion limits the length
						' to the Integer range, and ReadExactly throws if fewer bytes arrive.
						ReDim data(CInt(inputStream.Length) - 1)
						inputStream.ReadExactly(data, 0, CInt(inputStream.Length))
					End Using
					Dim strSQL As String = "UPDATE BEREITSMELDUNG_DOKUMENTE SET " &
						" DATUM = GETDATE() , ID_USERS =" & C_LogistikDLL.ID_USER &
						", LAST_TEMPLATE_PATH = " & If(strTemplate = "", "NULL", "'" & Replace(strTemplate, "'", "''") & "'") &
						", DOKUMENT ='" & pdfFilename.Replace("'", "''") & "', DOKUMENT_FILE = @DOKUMENT_FILE" &
						" WHERE ID_BEREITSMELDUNG =0" & ID_Kopf

					If strSQL <> "" Then
						' Each head has one document row: if none exists, a bare row holding only
						' the head ID is inserted first, so that the update that follows always
						' finds a row.
						If DALLogistik.C_Data.Table("SELECT COUNT(ID) as CNT FROM BEREITSMELDUNG_DOKUMENTE WHERE  ID_BEREITSMELDUNG =0" & ID_Kopf).Rows(0).Item(0) = 0 Then
							DALLogistik.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG_DOKUMENTE( ID_BEREITSMELDUNG ) " &
							 " VALUES (" & ID_Kopf & ") ")
						End If
						' Writes the PDF bytes, file name, template path, user and date into that
						' document row.
						DALLogistik.C_Data.ExecuteSQL(strSQL, {DALLogistik.C_Data.ParBindVarBinary("@DOKUMENT_FILE", data)})
						RueckgabeWert = pdfAbsolutFilename
					Else
						RueckgabeWert = ""
					End If
				End If
			End Using
		End If
		Return RueckgabeWert
	End Function

#End Region

	''' <summary>
	''' Liefert die Mandanten_ID zu einer Bereitstellungsmeldung unabhängig vom Typ.
	''' </summary>
	''' <param name="_IDKopf">Die ID von BEREITSMELDUNG</param>
	''' <returns>adrID des Mandanten</returns>
	Private Shared Function GetMandantId(_IDKopf As Integer) As Integer

		' Finds the mandant address for a head. The subquery follows the head's ACL row to its
		' linked ACL_0 through ACL_4 rows and takes the first non-null ID_ADR, in that order. The
		' result is 0 when the head does not exist or no address is found.
		Dim RueckgabeWert As Integer = 0

		'Angemeldeter Mandant prüfen
		Dim dT1 As DataTable = DALLogistik.C_Data.Table(
			"SELECT " &
			"  ADR_MANDANT.ID AS ID_ADR_MANDANT " &
			"   FROM BEREITSMELDUNG " &
			"  LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR " &
			"   FROM BEREITSMELDUNG L_TEMP " &
			" LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID " &
			" LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
			" LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
			" LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
			" LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
			" LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
			" WHERE L_TEMP.ID = BEREITSMELDUNG.ID) " &
			" WHERE BEREITSMELDUNG.ID = 0" & _IDKopf)
		If dT1.Rows.Count > 0 Then
			' A NULL address from the left join becomes 0 instead of failing the integer
			' conversion.
			RueckgabeWert = CInt(If(IsDBNull(dT1.Rows(0).Item("ID_ADR_MANDANT")), 0, dT1.Rows(0).Item("ID_ADR_MANDANT")))
		End If

		Return RueckgabeWert

	End Function

End Class
