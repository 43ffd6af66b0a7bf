' Imports delivery confirmations into the JALVEVIA staging tables, links them to
' ANLIEFERBESTAETIGUNG headers, and builds datasets and PDF reports for those headers. A
' confirmation enters InsertIntoJALVEVIA either as a parsed file or as a header ID. A header ID is
' first loaded through GetDatasourceForJALVEVIA and CreateFromDataSet, then passed to the file
' overload. That overload writes a JALVEVIA_FILE row and a JALVEVIA_DELIVERY_CONFIRMATION row for
' each new status, and leaves the last pair of IDs in ID_JALVEVIA_File and ID_JALVEVIA_TABLE, the
' pair FillTableFromJALVEVIA takes to build a header. State is shared through inherited members
' such as ID_KOPF, StatusID and StrErrMessage, and several methods report failures only through
' StrErrMessage instead of throwing.
Imports CalbeTra.c_log
Imports CalbeTra.c_format

Imports Microsoft.Data.SqlClient
Imports Data = SoltaRo.DALLogistik.C_Data
Imports CalbeTra


''' <summary>
''' Delivery-confirmation variant of C_JALVEVIABase: it supplies the procedure names, SQL and report
''' used for the Anlieferung type set in the constructor.
''' </summary>
Public Class C_JALVEVIA_DC
	Inherits C_JALVEVIABase

	''' <summary>
	''' JalveviaTyp sets the table names, the pTABLE value and the first type requested from the data
	''' procedures.
	''' </summary>
	Sub New()
		MyBase.New()
		Me.JalveviaTyp = JalveviaType.Anlieferung
	End Sub

	Overrides ReadOnly Property GetSP_Data As String
		Get
			Dim SP As String = C_LogistikDLL.OptionenGetText("SQLspJALVEVIA_DC") '11.07.2023: Spezifische SPs für jeden Kunden
			' An empty option falls back to the built-in procedure name; any other value is used
			' as given, so a configured procedure must accept the parameters bound in
			' GetDatasourceForJALVEVIA (pID_KOPF, pTYP_XML, pID_USERS, pID_ACL, pSTATUS_ID).
			If SP = "" Then SP = "midetor_BRIRIVO_JALVEVIA_DELIVERY_CONFIRMATION_DATA_SEL"
			Return SP
		End Get
	End Property

	Overrides ReadOnly Property GetSP_Data_ForMail As String
		Get
			Dim SP As String = C_LogistikDLL.OptionenGetText("SQLspJALVEVIA_DC_MAIL") '11.07.2023: Spezifische SPs für jeden Kunden
			' Same fallback rule as GetSP_Data; a configured mail procedure must accept pID_ADR in
			' place of pSTATUS_ID, as bound in GetDatasourceForEmailData.
			If SP = "" Then SP = "midetor_BRIRIVO_JALVEVIA_DELIVERY_CONFIRMATION_MAIL_DATA_SEL"
			Return SP
		End Get
	End Property

	Overrides Function GetKopfID(fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Integer
		' Only the first data set of the file is looked at, and indexing throws if DS holds no
		' element.
		Dim Fnds As EntityJALVEVIA.FNDS = fileJALVEVIA.DS(0)
		Return GetKopfIDByGUID(Fnds.DeliveryConfirmation.GUID)
	End Function

	''' <summary>
	''' Find the ID of /ANLIEFERBESTAETIGUNG/ that was already imported from JALVEVIA
	''' </summary>
	''' <param name="_ID_JALVEVIA_FILE"></param>
	''' <returns></returns>
	Overrides Function GetKopfID(_ID_JALVEVIA_FILE As Integer) As Integer
		Dim sSQL As String
		Dim ta As DataTable
		Dim ID As Integer
		sSQL = "SELECT ID_ANLIEFERBESTAETIGUNG FROM JALVEVIA_FILE where ID =@ID ORDER BY ID DESC"
		Dim aParams() As SqlParameter = {Data.ParBindInt32("ID", _ID_JALVEVIA_FILE)}
		ta = Data.Table(sSQL, aParams, False)
		If ta.Rows.Count > 0 Then
			' Prefixing "0" turns a NULL link into 0 instead of a cast error: NULL gives "0" → 0,
			' while 57 gives "057" → 57. A file with no row also yields 0.
			ID = CInt("0" & ta.Rows(0)(0))
		Else
			ta = Nothing
			ID = 0
		End If
		Return ID
	End Function

	Protected Overrides Function CheckUnq_JALVEVIA_DATA(ByVal jalveviaData As EntityJALVEVIA.FNDS, jalveviaStatus As EntityJALVEVIA.FNDSStatus) As Boolean
		Dim Unique As Boolean
		Dim Sql_dst As String
		' Empty input fields are matched with IS NULL instead of being bound, so an empty StatusID
		' only matches rows whose StatusID is NULL. All four parameters are still passed even when
		' the text does not reference them. Only rows whose file is already linked to a header and
		' is not marked 'FEHLER' count as imported.
		Sql_dst = " SELECT COUNT(JALVEVIA_DATA.ID) CNT  " &
				  " FROM JALVEVIA_FILE " &
				  " LEFT JOIN JALVEVIA_DELIVERY_CONFIRMATION JALVEVIA_DATA ON JALVEVIA_DATA.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " &
				  " WHERE JALVEVIA_DATA.GUID " & If(jalveviaData.DeliveryConfirmation.GUID = "", " IS NULL", " = @GUID") &
				  " AND JALVEVIA_DATA.Status_CreationDate " & If(jalveviaStatus.CreationDate = "", " IS NULL", " = @Status_CreationDate") &
				  " AND  JALVEVIA_DATA.Status_CreationTime " & If(jalveviaStatus.CreationTime = "", " IS NULL", " = @Status_CreationTime") &
				  " AND  JALVEVIA_DATA.StatusID  " & If(jalveviaStatus.StatusID = "", " IS NULL", " = @StatusID") &
				  " AND  JALVEVIA_FILE.ID_ANLIEFERBESTAETIGUNG IS NOT NULL " &
				  " AND ISNULL(JALVEVIA_FILE.POST_PRUF_TYPE, '') <> 'FEHLER'"
		Dim aParams() As SqlParameter = {
			Data.ParBindNVarCh("GUID", 100, jalveviaData.DeliveryConfirmation.GUID),
			Data.ParBindNVarCh("Status_CreationDate", 100, jalveviaStatus.CreationDate),
			Data.ParBindNVarCh("Status_CreationTime", 100, jalveviaStatus.CreationTime),
			Data.ParBindNVarCh("StatusID", 100, jalveviaStatus.StatusID)
			}
		Dim ta As DataTable = Data.Table(Sql_dst, aParams, False)
		' COUNT without GROUP BY always returns exactly one row, so Rows(0) exists even when
		' nothing matches; the status is unique when the count is 0.
		Unique = CInt("0" & ta.Rows(0)("CNT").ToString()) = 0
		ta = Nothing
		Return Unique
	End Function

	Overrides Function InsertIntoJALVEVIA(fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Boolean

		Dim sSQL As String
		Dim JalveviaFileID As Integer = 0
		Dim tmpId_JALVEVIA_TABLE As Integer = 0
		Dim jalveviaDS As EntityJALVEVIA.FNDS = fileJALVEVIA.DS(0)
		Dim c As Integer
		' Records an exception caught below, so the return value can report failure even when
		' earlier statuses were written.
		Dim importFailed As Boolean = False

		Try
			' One JALVEVIA_FILE row and one JALVEVIA_DELIVERY_CONFIRMATION row are written per status not
			' yet imported. Statuses already present are skipped, so importing the same file twice
			' adds nothing and returns False.
			For c = 0 To jalveviaDS.Status.Length - 1
				' Uniqueness is checked per status: the GUID plus the status's creation date,
				' creation time and ID decide whether this status is written.
				If CheckUnq_JALVEVIA_DATA(jalveviaDS, jalveviaDS.Status(c)) Then
					sSQL = "midetor_BRIRIVO_JALVEVIA_FILE_INS"
					Dim aPar() As SqlParameter = {
				Data.ParBindNVarCh("Filename", 100, If(fileJALVEVIA.Filename = "", jalveviaDS.DeliveryConfirmation.ConfirmationOfDeliveryNumber & ".xml", fileJALVEVIA.Filename)),
				Data.ParBindNVarCh("VersionID", 30, fileJALVEVIA.VersionID),
				Data.ParBindNVarCh("Language", 3, fileJALVEVIA.Language),
				Data.ParBindDateTime("DATUM", Date.Now),
				Data.ParBindNVarCh("OrgRoot", 3, fileJALVEVIA.OrgRoot),
				Data.ParBindNVarCh("DEVICE_ID", 50, fileJALVEVIA.App_DEVICE_ID, True),
				Data.ParBindNVarCh("DEVICE_MODEL", 50, fileJALVEVIA.App_DEVICE_MODEL, True),
				Data.ParBindNVarCh("DEVICE_NAME", 50, fileJALVEVIA.App_DEVICE_NAME, True),
				Data.ParBindNVarCh("DEVICE_MANUFACTURER", 50, fileJALVEVIA.App_DEVICE_MANUFACTURER, True),
				Data.ParBindNVarCh("APP_VERSION", 50, fileJALVEVIA.App_Version, True),
				Data.ParBindNVarCh("pTABLE", 50, Me.JalveviaTyp.Table, True),
				Data.ParBindNVarCh("pJALVEVIA_GUID", 50, jalveviaDS.DeliveryConfirmation.GUID, True),
				Data.ParBindNVarCh("pSOURCE_TYPE", 50, C_LogistikDLL.ApplicationTypName, True),
				Data.ParBindInt32("ID_USERS", C_LogistikDLL.ID_USER)
				}
					' JalveviaFileID is overwritten for each status inserted.
					JalveviaFileID = CInt(Data.Table(sSQL, aPar).Rows(0)(0))
					List_ID_JALVEVIA_File.Add(JalveviaFileID)
					sSQL = "midetor_BRIRIVO_JALVEVIA_DELIVERY_CONFIRMATION_INS"
					Dim aParams() As SqlParameter = {
					Data.ParBindInt32("ID_JALVEVIA_FILE", JalveviaFileID),
					Data.ParBindNVarCh("ConfirmationOfDeliveryNumber", 50, jalveviaDS.DeliveryConfirmation.ConfirmationOfDeliveryNumber, True),
					Data.ParBindNVarCh("GUID", 50, jalveviaDS.DeliveryConfirmation.GUID, True),
					Data.ParBindNVarCh("GUID2", 50, jalveviaDS.DeliveryConfirmation.GUID2, True),
					Data.ParBindNVarCh("CreationDate", 10, jalveviaDS.DeliveryConfirmation.CreationDate, True),
					Data.ParBindNVarCh("CreationTime", 10, jalveviaDS.DeliveryConfirmation.CreationTime, True),
					Data.ParBindNVarCh("Assortment", 20, jalveviaDS.DeliveryConfirmation.Assortment, True),
					Data.ParBindNVarCh("Species", 20, jalveviaDS.DeliveryConfirmation.Species, True),
					Data.ParBindNVarCh("Quality", 20, jalveviaDS.DeliveryConfirmation.Quality, True),
					Data.ParBindNVarCh("Quantity", 20, jalveviaDS.DeliveryConfirmation.Quantity, True),
					Data.ParBindNVarCh("QuantityUnit", 20, jalveviaDS.DeliveryConfirmation.QuantityUnit, True),
					Data.ParBindNVarCh("StartDate", 10, jalveviaDS.DeliveryConfirmation.StartDate, True),
					Data.ParBindNVarCh("StartTime", 10, jalveviaDS.DeliveryConfirmation.StartTime, True),
					Data.ParBindNVarCh("FinishDate", 10, jalveviaDS.DeliveryConfirmation.FinishDate, True),
					Data.ParBindNVarCh("FinishTime", 10, jalveviaDS.DeliveryConfirmation.FinishTime, True),
					Data.ParBindNVarCh("MeansOfTransportation", 30, jalveviaDS.DeliveryConfirmation.MeansOfTransportation, True),
					Data.ParBindNVarCh("DeliveryAddressPositionNumber", 10, jalveviaDS.DeliveryConfirmation.DeliveryAddressPositionNumber, True),
					Data.ParBindNVarCh("CustomersContractNumber", 50, jalveviaDS.DeliveryConfirmation.CustomersContractNumber, True),
					Data.ParBindNVarCh("SuppliersContractNumber", 50, jalveviaDS.DeliveryConfirmation.SuppliersContractNumber, True),
					Data.ParBindNVarCh("CustomerDeliveryPositionNumber", 10, jalveviaDS.DeliveryConfirmation.CustomersDeliverypositionnumber, True),
					Data.ParBindNVarCh("SuppliersProjectNumber", 200, jalveviaDS.DeliveryConfirmation.SuppliersProjectNumber, True),
					Data.ParBindNVarCh("Parity", 50, jalveviaDS.DeliveryConfirmation.Parity, True),
					Data.ParBindNVarCh("SuppliersInformationNumber", 20, jalveviaDS.DeliveryConfirmation.SuppliersInformationNumber, True),
					Data.ParBindNVarCh("AdditionalInformation", 2000, jalveviaDS.DeliveryConfirmation.AdditionalInformation, True),
					Data.ParBindNVarCh("Status_CreationDate", 10, jalveviaDS.Status(c).CreationDate, True),
					Data.ParBindNVarCh("Status_CreationTime", 10, jalveviaDS.Status(c).CreationTime, True),
					Data.ParBindNVarCh("StatusID", 10, jalveviaDS.Status(c).StatusID, True),
					Data.ParBindNVarCh("ID_T_JALVEVIA_STATUS", 10, jalveviaDS.Status(c).StatusID, True),
					Data.ParBindNVarCh("StatusAdditionalInformation", 2000, jalveviaDS.Status(c).AdditionalInformation, True),
					Data.ParBindNVarCh("XCoordinate", 10, Left(jalveviaDS.Status(c).XCoordinate.Replace(",", "."), 10), True),
					Data.ParBindNVarCh("YCoordinate", 10, Left(jalveviaDS.Status(c).YCoordinate.Replace(",", "."), 10), True),
					Data.ParBindNVarCh("Graticule", 10, jalveviaDS.Status(c).Graticule, True)
				}
					' The insert procedure returns the new confirmation row ID, which the
					' following UPDATE and InsertJALVEVIA_DATA use.
					tmpId_JALVEVIA_TABLE = CInt(Data.Table(sSQL, aParams).Rows(0)(0))
					' StatusID is shared state and is set before InsertJALVEVIA_DATA runs, so
					' during that call it holds the status being inserted.
					StatusID = jalveviaDS.Status(c).StatusID
					InsertJALVEVIA_DATA(fileJALVEVIA, tmpId_JALVEVIA_TABLE)
					With jalveviaDS.DeliveryConfirmation
						' Writes the free fields onto the row just inserted in the type's table.
						' The "0" prefix builds e.g. "ID=042" from 42, which SQL reads as 42. Free
						' numbers get the same comma-to-dot replacement as the coordinates, e.g.
						' "3,5" becomes "3.5".
						sSQL = "UPDATE  " & Me.JalveviaTyp.JALVEVIA_Table & " SET" &
						   " [FREIDATUM1] =@FREIDATUM1 " &
						   " ,[FREIDATUM2] = @FREIDATUM2" &
						   " ,[FREIDATUM3] = @FREIDATUM3" &
						   " ,[FREIDATUM4] = @FREIDATUM4" &
						   " ,[FREIDATUM5] = @FREIDATUM5" &
						   " ,[FREITEXT1] = @FREITEXT1" &
						   " ,[FREITEXT2] = @FREITEXT2" &
						   " ,[FREITEXT3] = @FREITEXT3" &
						   " ,[FREITEXT4] = @FREITEXT4" &
						   " ,[FREITEXT5] = @FREITEXT5" &
						   " ,[FREINUM1] = @FREINUM1" &
						   " ,[FREINUM2] = @FREINUM2" &
						   " ,[FREINUM3] = @FREINUM3" &
						   " ,[FREINUM4] = @FREINUM4" &
						   " ,[FREINUM5] = @FREINUM5" &
						   " ,[FREIBIT1] = @FREIBIT1" &
						   " ,[FREIBIT2] = @FREIBIT2" &
						   " ,[FREIBIT3] = @FREIBIT3" &
						   " ,[FREIBIT4] = @FREIBIT4" &
						   " ,[FREIBIT5] = @FREIBIT5" &
							" WHERE ID=0" & CStr(tmpId_JALVEVIA_TABLE)

						Data.ExecuteSQL(sSQL, New SqlParameter() {
						Data.ParBindNVarCh("FREIDATUM1", 50, jalveviaDS.DeliveryConfirmation.Freidatum1, True),
						Data.ParBindNVarCh("FREIDATUM2", 50, jalveviaDS.DeliveryConfirmation.Freidatum2, True),
						Data.ParBindNVarCh("FREIDATUM3", 50, jalveviaDS.DeliveryConfirmation.Freidatum3, True),
						Data.ParBindNVarCh("FREIDATUM4", 50, jalveviaDS.DeliveryConfirmation.Freidatum4, True),
						Data.ParBindNVarCh("FREIDATUM5", 50, jalveviaDS.DeliveryConfirmation.Freidatum5, True),
						Data.ParBindNVarCh("FREITEXT1", 50, jalveviaDS.DeliveryConfirmation.Freitext1, True),
						Data.ParBindNVarCh("FREITEXT2", 50, jalveviaDS.DeliveryConfirmation.Freitext2, True),
						Data.ParBindNVarCh("FREITEXT3", 50, jalveviaDS.DeliveryConfirmation.Freitext3, True),
						Data.ParBindNVarCh("FREITEXT4", 50, jalveviaDS.DeliveryConfirmation.Freitext4, True),
						Data.ParBindNVarCh("FREITEXT5", 50, jalveviaDS.DeliveryConfirmation.Freitext5, True),
						Data.ParBindNVarCh("FREINUM1", 50, jalveviaDS.DeliveryConfirmation.Freinum1.Replace(",", "."), True),
						Data.ParBindNVarCh("FREINUM2", 50, jalveviaDS.DeliveryConfirmation.Freinum2.Replace(",", "."), True),
						Data.ParBindNVarCh("FREINUM3", 50, jalveviaDS.DeliveryConfirmation.Freinum3.Replace(",", "."), True),
						Data.ParBindNVarCh("FREINUM4", 50, jalveviaDS.DeliveryConfirmation.Freinum4.Replace(",", "."), True),
						Data.ParBindNVarCh("FREINUM5", 50, jalveviaDS.DeliveryConfirmation.Freinum5.Replace(",", "."), True),
						Data.ParBindNVarCh("FREIBIT1", 50, jalveviaDS.DeliveryConfirmation.Freibit1, True),
						Data.ParBindNVarCh("FREIBIT2", 50, jalveviaDS.DeliveryConfirmation.Freibit2, True),
						Data.ParBindNVarCh("FREIBIT3", 50, jalveviaDS.DeliveryConfirmation.Freibit3, True),
						Data.ParBindNVarCh("FREIBIT4", 50, jalveviaDS.DeliveryConfirmation.Freibit4, True),
						Data.ParBindNVarCh("FREIBIT5", 50, jalveviaDS.DeliveryConfirmation.Freibit5, True)
						})
					End With
					'Find the Kopf ID of /ANLIEFERBESTAETIGUNG/ that corresponds to this ID_JALVEVIA_TABLE.ID
					ID_KOPF = GetKopfIDByGUID(jalveviaDS.DeliveryConfirmation.GUID)
					' JALVEVIA_FILE is linked only when a confirmation with this GUID exists. Until
					' then ID_ANLIEFERBESTAETIGUNG stays empty, and CheckUnq_JALVEVIA_DATA does not
					' count the row as imported.
					If ID_KOPF > 0 Then
						' The header ID is numeric and is concatenated into the SQL text; the same
						' "ID=0" prefix form is used for the file ID.
						Data.ExecuteSQL("UPDATE JALVEVIA_FILE SET  " &
										" ID_ANLIEFERBESTAETIGUNG =" & CStr(ID_KOPF) &
										" WHERE ID=0" & CStr(JalveviaFileID))
					End If
				End If
			Next

		Catch ex As Exception
			' Errors are not rethrown: the loop stops and rows written for earlier statuses stay.
			' The function then returns False, even if an earlier status was inserted.
			StrErrMessage = "Fehler in DC [InsertIntoJALVEVIA]" & vbCrLf & ex.Message
			' With the flag set, the return value below is False whatever was inserted before the
			' error.
			importFailed = True
		End Try
		' Set after the Try, so both IDs hold the last status actually inserted. List_ID_JALVEVIA_File
		' holds all of them.
		ID_JALVEVIA_File = JalveviaFileID
		ID_JALVEVIA_TABLE = tmpId_JALVEVIA_TABLE

		' An empty Status array never enters the loop, leaves JalveviaFileID at 0 and so returns
		' False.
		Return JalveviaFileID <> 0 AndAlso Not importFailed
	End Function

	Overrides Function InsertIntoJALVEVIA(_IdKopf As Integer, _IdStatus As String) As Boolean
		Dim ds As DataSet
		' GetDatasourceForJALVEVIA below sets StrErrMessage when it fails.
		StrErrMessage = ""
		Dim sRet As Boolean = False
		' CInt throws on an _IdStatus that is not numeric, including an empty string, before any
		' data is loaded.
		ds = GetDatasourceForJALVEVIA(_IdKopf, CInt(_IdStatus))

		If Not ds Is Nothing Then
			' GetDatasourceForJALVEVIA reports failures through StrErrMessage rather than by returning
			' Nothing. The message is cleared first so an older error does not end up here.
			If StrErrMessage <> "" Then
				Throw New Exception("Fehler in DC [InsertIntoJALVEVIA]" & vbCrLf & StrErrMessage)
			Else
				Dim clJalveviaData As C_LogistikDataJALVEVIA

				Try
					' Turns the loaded tables into the same entity a parsed file produces;
					' conversion errors are rethrown with the full exception text added.
					clJalveviaData = C_LogistikDataJALVEVIA.CreateFromDataSet(Me.JalveviaTyp, ds)
				Catch ex As Exception
					Throw New Exception("Fehler in DC [InsertIntoJALVEVIA]" & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString)
				End Try

				' Reuses the file overload, so the per-status duplicate check and the linking to
				' the header apply here too.
				sRet = InsertIntoJALVEVIA(clJalveviaData.JalveviaData)
			End If
		End If
		Return sRet
	End Function

	''' <summary>
	''' Builds or updates a header from one imported file/confirmation pair, then fills its lookup
	''' IDs from the confirmation's text values. Sets ID_KOPF to the header ID, or to 0 when the
	''' procedure returns no row.
	''' </summary>
	Overrides Function FillTableFromJALVEVIA(JalveviaFileID As Integer, JalveviaTableID As Integer) As Integer
		Dim sSQL As String
		Dim ta As DataTable
		Dim KopfID As Integer = 0
		sSQL = "midetor_BRIRIVO_ANLIEFERBESTAETIGUNG_AUS_JALVEVIA"
		Dim aParams() As SqlParameter = {
			Data.ParBindInt32("pID_JALVEVIA_FILE", JalveviaFileID),
			Data.ParBindInt32("pID_JALVEVIA_TABLE", JalveviaTableID),
			Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
			Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)
			}
		ta = Data.Table(sSQL, aParams)

		If ta.Rows.Count > 0 Then
			' CInt throws if the procedure returns NULL in the first column, and that exception
			' propagates to the caller.
			KopfID = CInt(ta.Rows(0)(0))
			Dim ANLTA As DataTable = Data.Table("SELECT MeansOfTransportation,Species,Assortment,QuantityUnit,Quality  FROM JALVEVIA_DELIVERY_CONFIRMATION WHERE ID =0" & CStr(JalveviaTableID))
			If ANLTA.Rows.Count > 0 Then
				Dim _anlRow As DataRow = ANLTA.Rows(0)
				' Each Find* result is spliced as SQL text into ISNULL(result, column), so a
				' column keeps its current value whenever the looked-up expression evaluates to
				' NULL. Holzart, Holzsorte, ME and GKL are all resolved from the same four values:
				' species, assortment, quantity unit and quality.
				Data.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET " &
				" ID_T_TRANSPORTMITTEL = ISNULL(" & FindTransportmittelID(_anlRow("MeansOfTransportation").ToString()) & " , ID_T_TRANSPORTMITTEL) " &
				" ,ID_T_HOLZART = ISNULL(" & FindHolzartID(_anlRow("Species").ToString(), _anlRow("Assortment").ToString(), _anlRow("QuantityUnit").ToString(), _anlRow("Quality").ToString()) & " , ID_T_HOLZART) " &
				" ,ID_T_HOLZSORTE = ISNULL(" & FindHolzsorteID(_anlRow("Species").ToString(), _anlRow("Assortment").ToString(), _anlRow("QuantityUnit").ToString(), _anlRow("Quality").ToString()) & " , ID_T_HOLZSORTE) " &
				" ,ID_T_ME = ISNULL(" & FindEinheitID(_anlRow("Species").ToString(), _anlRow("Assortment").ToString(), _anlRow("QuantityUnit").ToString(), _anlRow("Quality").ToString()) & " , ID_T_ME) " &
				" ,ID_T_GKL = ISNULL(" & FindGKLID(_anlRow("Species").ToString(), _anlRow("Assortment").ToString(), _anlRow("QuantityUnit").ToString(), _anlRow("Quality").ToString()) & " , ID_T_GKL) " &
					 " WHERE ID=0" & CStr(KopfID))
			End If
			ANLTA = Nothing
		End If

		ta = Nothing
		ID_KOPF = KopfID
		Return KopfID
	End Function

	Overrides Function CustomSyncJALVEVIA(fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik, _IdKopf As Integer) As Boolean
		' No extra synchronisation is done for this type; the method always reports success.
		Dim bPositive As Boolean = True
		Return bPositive
	End Function

	Overrides Function CustUpadteAfterImport(_IdKopf As Integer, _ActionName As String) As Boolean

		' Always returns True; an error from the procedure is not caught here and reaches the
		' caller as an exception.
		Dim bRet As Boolean = True
		Dim sSQL As String
		sSQL = "cust_midetor_BRIRIVO_ANLIEFERBESTAETIGUNG_IMPORT_UPD"
		Dim aParams() As SqlParameter = {
			Data.ParBindInt32("pID", _IdKopf),
			Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
			Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
			Data.ParBindNVarCh("pACTION", 50, _ActionName)
		}
		' The procedure's result table is discarded; only its side effects count.
		Data.Table(sSQL, aParams)

		Return bRet
	End Function

	''' <summary>
	''' Unlike GetDatasourceForJALVEVIA, tables are added to dsRet directly, so a failure returns the
	''' tables loaded so far. Each table is named after its type.
	''' </summary>
	Overrides Function GetDatasourceForEmailData(_IdKopf As Integer, _IdAdr As Integer) As DataSet
		Dim ds As New DataSet
		Dim dsRet As New DataSet
		Dim sSP As String = GetSP_Data_ForMail
		Dim lTypes As New List(Of String)
		' The table order is fixed: the type's own table first, then ADDRESS, CERT, STATUS and
		' KARTE. Each name is passed to the procedure as pTYP_XML.
		lTypes.Add(Me.JalveviaTyp.ToString)
		lTypes.Add("ADDRESS")
		lTypes.Add("CERT")
		lTypes.Add("STATUS")
		lTypes.Add("KARTE")
		Dim strType As String = ""
		Try
			For I As Integer = 0 To lTypes.Count - 1
				Dim ta As DataTable
				strType = lTypes(I)
				Dim aParams() As SqlParameter = {
								Data.ParBindInt32("pID_KOPF", _IdKopf),
								Data.ParBindNVarCh("pTYP_XML", 50, strType),
								Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
								Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
								Data.ParBindInt32("pID_ADR", _IdAdr)
								}
				ta = Data.Table(sSP, aParams)
				' The procedure's result is renamed after the requested type, so later code can
				' find each table by type name.
				ta.TableName = strType
				dsRet.Tables.Add(ta)
			Next

		Catch ex As Exception
			' The message names the procedure and the type that failed, which is the last value
			' set in strType before the exception.
			StrErrMessage = "Fehler in Anlieferung Datenquelle XML  " & vbCrLf & "Storage procedure: " & sSP &
							vbCrLf & "Param : " & strType &
							vbCrLf & vbCrLf & ex.Message
		End Try

		Return dsRet
	End Function

	''' <summary>
	''' Datenquelle wird für JALVEVIA (Antwort) benötigt
	''' </summary>
	''' <param name="_IdKopf"></param>
	''' <param name="_IdStatus"></param>
	''' <returns></returns>
	Overrides Function GetDatasourceForJALVEVIA(_IdKopf As Integer, _IdStatus As Integer) As DataSet
		Dim dsRet As New DataSet
		Dim sSP As String = GetSP_Data

		Dim ds As New DataSet
		Dim lTypes As New List(Of String)
		lTypes.Add(Me.JalveviaTyp.ToString)
		lTypes.Add("ADDRESS")
		lTypes.Add("CERT")
		lTypes.Add("STATUS")
		lTypes.Add("KARTE")
		lTypes.Add("DOCUMENT")
		Dim strType As String = ""
		Try
			For I As Integer = 0 To lTypes.Count - 1
				Dim ta As DataTable
				strType = lTypes(I)
				Dim aParams() As SqlParameter = {
								Data.ParBindInt32("pID_KOPF", _IdKopf),
								Data.ParBindNVarCh("pTYP_XML", 50, strType),
								Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
								Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
								Data.ParBindInt32("pSTATUS_ID", _IdStatus)
								}
				ta = Data.Table(sSP, aParams)
				ta.TableName = strType
				' Tables collect in a separate DataSet and reach dsRet only after all six have
				' loaded.
				ds.Tables.Add(ta)
			Next
			' On any failure dsRet stays the empty DataSet created above, not Nothing, which is
			' why callers must check StrErrMessage.
			dsRet = ds
		Catch ex As Exception
			StrErrMessage = "Fehler in Anlieferung Datenquelle JALVEVIA  " & vbCrLf & "Storage procedure: " & sSP &
							vbCrLf & "Param : " & strType &
							vbCrLf & vbCrLf & ex.Message
		End Try

		Return dsRet
	End Function

	Overrides Function GenerateReport(ID_Kopf As Integer, ByRef strTemplate As String) As DevExpress.XtraReports.UI.XtraReport

		' The report receives the header's client address ID, 0 when none resolves.
		Dim _Mandant As Integer = GetMandantId(ID_Kopf)
		' A template path that is empty or names no existing file is cleared; strTemplate is
		' ByRef, so the caller also sees the cleared value.
		If strTemplate = "" Or Not IO.File.Exists(strTemplate) Then strTemplate = ""
		Return New ObtaTro.R_BririvoAN(strTemplate, ID_Kopf, _Mandant)

	End Function

	''' <summary>
	''' Builds a red text watermark drawn on the forward diagonal in front of the content
	''' (ShowBehind False), at 75 transparency, and copies its settings into the report.
	''' </summary>
	Private Shared Sub SetTextWatermark(report As DevExpress.XtraReports.UI.XtraReport, WatermarkText As String)

		Dim textWatermark As New DevExpress.XtraPrinting.Drawing.Watermark()

		textWatermark.Text = WatermarkText
		textWatermark.TextDirection = DevExpress.XtraPrinting.Drawing.DirectionMode.ForwardDiagonal
		' Keeps the default watermark font name and only sets the size to 160.
		textWatermark.Font = New DevExpress.Drawing.DXFont(textWatermark.Font.Name, CSng(160))
		textWatermark.ForeColor = System.Drawing.Color.Red
		textWatermark.TextTransparency = 75
		textWatermark.ShowBehind = False

		' Add the watermark to the report.
		report.Watermark.CopyFrom(textWatermark)

	End Sub

	''' <summary>
	''' Returns the full path of the exported PDF, or "" when the directory does not exist or no
	''' file is found at the target path after export.
	''' </summary>
	Overrides Function GenerateReportPDF(ID_Kopf As Integer, ByRef strTemplate As String, exportDirectory As String) As String

		Dim retPath As String = ""
		If IO.Directory.Exists(exportDirectory) Then
			' Using disposes the generated report once the export is done.
			Using report As DevExpress.XtraReports.UI.XtraReport = GenerateReport(ID_Kopf, strTemplate)
				Dim strFileName As String = GetFileName(ID_Kopf, "pdf")
				' Characters not allowed in file names are replaced with "_" before the name is
				' joined to the directory.
				strFileName = replaceIlegallCharFilename(strFileName, "_")

				Dim ZielPath As String = IO.Path.Combine(exportDirectory, strFileName)

				report.ExportToPdf(ZielPath)
				If IO.File.Exists(ZielPath) Then
					retPath = ZielPath
				End If
			End Using
			If retPath = "" Then retPath = ""
		End If
		Return retPath
	End Function

	Private Shared Function GetMandantId(_IDKopf As Integer) As Integer
		Dim MandantID As Integer = 0
		' The client address comes from the first ACL level, 0 to 4, linked to the header's ACL
		' that has an address; e.g. ACL0 without an address and ACL1 with address 12 gives 12.
		Dim ta As DataTable = Data.Table("SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT " &
			"   FROM ANLIEFERBESTAETIGUNG " &
			"  LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = " &
			"(SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR " &
			"   FROM ANLIEFERBESTAETIGUNG L_TEMP " &
			" LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID " &
			" LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
			" LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
			" LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
			" LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
			" LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
			" WHERE L_TEMP.ID = ANLIEFERBESTAETIGUNG.ID) " &
			" WHERE ANLIEFERBESTAETIGUNG.ID = 0" & CStr(_IDKopf))
		If ta.Rows.Count > 0 Then
			' A missing header, or a header where no level has an address, yields 0 instead of a
			' DBNull cast error.
			MandantID = CInt(If(IsDBNull(ta.Rows(0)("ID_ADR_MANDANT")), 0, ta.Rows(0)("ID_ADR_MANDANT")))
		End If
		Return MandantID
	End Function

End Class
