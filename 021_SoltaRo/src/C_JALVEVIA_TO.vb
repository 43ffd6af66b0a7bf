' Handles the transport order form of the JALVEVIA import. It stores each new status of an
' incoming transport order file as a pair of JALVEVIA_FILE and JALVEVIA_TRANSPORT_ORDER rows and
' links them to a matching TRANSPORTAUFTRAG job. It can also build or update that job from a
' stored row, and it assembles the DataSets used to rebuild the file, to send mail and to print
' the TA report. The members share state through inherited fields: StrErrMessage carries errors,
' and InsertIntoJALVEVIA leaves the last file ID, row ID and status in ID_JALVEVIA_File,
' ID_JALVEVIA_TABLE and StatusID. FillTableFromJALVEVIA takes file and row IDs like those and
' records the job it produced in ID_KOPF.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports Microsoft.Data.SqlClient
Imports CalbeTra
Imports SoltaRo.EntityJALVEVIA
Imports ObtaTro

''' <summary>
''' Transport order variant of the JALVEVIA import. The constructor sets JalveviaTyp, which decides the tables
''' and type names used by the shared base logic.
''' </summary>
Public Class C_JALVEVIA_TO : Inherits C_JALVEVIABase
    ''' <summary>
    ''' This runs before any other member, and it has to: InsertIntoJALVEVIA reads JalveviaTyp.Table
    ''' and JalveviaTyp.JALVEVIA_Table, and both data source builders send JalveviaTyp.ToString as
    ''' the first table name, so all of them depend on this value.
    ''' </summary>
    Public Sub New()
        MyBase.JalveviaTyp = JalveviaType.Transport
    End Sub

#Region "Read Data from JALVEVIA by ID order"
    ''' <summary>
    ''' Get Select parameter from custom 
    ''' </summary>
    Public Overrides ReadOnly Property GetSP_Data As String
        Get

            ' The option SQLspJALVEVIA_TO overrides the select procedure; an empty option falls back to
            ' the default name.
            Dim selName As String = C_LogistikDLL.OptionenGetText("SQLspJALVEVIA_TO")
            ' Only an exactly empty option switches to the default; any other text, including
            ' blanks, is used as the procedure name as it stands.
            If selName = "" Then
                selName = "midetor_BRIRIVO_JALVEVIA_TRANSPORT_ORDER_DATA_SEL"
            End If
            Return selName
        End Get

    End Property

#End Region
#Region "Read Data from JALVEVIA by ID order For Mail"
    ''' <summary>
    ''' Get Select parameter from custom for mail
    ''' </summary>
    Public Overrides ReadOnly Property GetSP_Data_ForMail As String
        Get

            ' The option SQLspJALVEVIA_TO_MAIL overrides the mail procedure; an empty option falls back
            ' to the default name.
            Dim selName As String = C_LogistikDLL.OptionenGetText("SQLspJALVEVIA_TO_MAIL")
            ' The same fallback rule as GetSP_Data applies: only an exactly empty option selects
            ' the default mail procedure.
            If selName = "" Then
                selName = "midetor_BRIRIVO_JALVEVIA_TRANSPORT_ORDER_MAIL_DATA_SEL"
            End If
            Return selName
        End Get

    End Property
#End Region

    ''' <summary>
    ''' Only the first DS entry's transport order GUID is looked up, and an empty DS makes the index
    ''' fail. GetKopfIDByGUID does the matching against existing jobs.
    ''' </summary>
    Public Overrides Function GetKopfID(fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Integer
        Return GetKopfIDByGUID(fileJALVEVIA.DS(0).TransportOrder.GUID)
    End Function


    ''' <summary>
    ''' Returns the job that an already stored JALVEVIA_FILE row was linked to. The link is the one
    ''' InsertIntoJALVEVIA writes once a job matches the GUID.
    ''' </summary>
    Public Overrides Function GetKopfID(_ID_JALVEVIA_FILE As Integer) As Integer

        Dim strSQL As String = $"SELECT ID_TRANSPORTAUFTRAG FROM JALVEVIA_FILE where ID =@ID ORDER BY ID DESC"

        Dim pars = New Microsoft.Data.SqlClient.SqlParameter() {
            DALLogistik.C_Data.ParBindInt32("ID", _ID_JALVEVIA_FILE)
        }
        Dim rslt As DataTable = DALLogistik.C_Data.Table(strSQL, pars, False)


        If rslt.Rows.Count > 0 Then
            ' Prefixing "0" turns a NULL link into 0 and leaves a real ID unchanged, e.g. 1234
            ' gives "01234", which converts to 1234. The string is converted implicitly to the
            ' Integer return type.
            Return "0" & rslt.Rows(0)(0)
        Else
            rslt = Nothing
            ' No file row with that ID also yields 0, the same value as an unlinked file.
            Return 0
        End If
    End Function
#Region "Function Insert to jalvevia tables"
    ''' <summary>
    ''' Check that JALVEVIA_DATA record is unique
    ''' </summary>
    ''' <param name="jalveviaData">JALVEVIA DATA </param>
    ''' <param name="jalveviaStatus"> JALVEVIA STATUS </param>
    ''' <returns></returns>
    Protected Overrides Function CheckUnq_JALVEVIA_DATA(jalveviaData As FNDS, jalveviaStatus As FNDSStatus) As Boolean
        ' Counts stored transport order rows with the same GUID and status key (creation date,
        ' creation time, StatusID). Only rows whose file is linked to a job and not marked FEHLER
        ' are counted, so unlinked or failed imports do not block a new import of the same status.
        ' Each empty value is tested with IS NULL, because "= @param" never matches NULL.
        Dim strSQL As String = $" SELECT COUNT(JALVEVIA_DATA.ID) CNT " &
                              $"  FROM JALVEVIA_FILE " &
                              $" LEFT JOIN JALVEVIA_TRANSPORT_ORDER JALVEVIA_DATA ON JALVEVIA_DATA.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " &
                              $" WHERE JALVEVIA_DATA.GUID {If(jalveviaData.TransportOrder.GUID = "", " IS NULL", " = @GUID")}" &
            $" AND JALVEVIA_DATA.Status_CreationDate {If(jalveviaStatus.CreationDate = "", " IS NULL", " = @Status_CreationDate")}" &
               $" AND  JALVEVIA_DATA.Status_CreationTime {If(jalveviaStatus.CreationTime = "", " IS NULL", " = @Status_CreationTime")}" &
               $" AND  JALVEVIA_DATA.StatusID  {If(jalveviaStatus.StatusID = "", " IS NULL", " = @StatusID")}" &
            $" AND  JALVEVIA_FILE.ID_TRANSPORTAUFTRAG IS NOT NULL " &
            " AND ISNULL(JALVEVIA_FILE.POST_PRUF_TYPE, '') <> 'FEHLER'"

        ' All four parameters are always bound, even those the text replaces with IS NULL.
        ' Parameters the statement does not reference are simply not used.
        Dim pars = New Microsoft.Data.SqlClient.SqlParameter() {
                    DALLogistik.C_Data.ParBindNVarCh("GUID", 100, jalveviaData.TransportOrder.GUID),
                    DALLogistik.C_Data.ParBindNVarCh("Status_CreationDate", 100, jalveviaStatus.CreationDate),
                     DALLogistik.C_Data.ParBindNVarCh("Status_CreationTime", 100, jalveviaStatus.CreationTime),
                    DALLogistik.C_Data.ParBindNVarCh("StatusID", 100, jalveviaStatus.StatusID)
                }
        Dim rslt As DataTable = DALLogistik.C_Data.Table(strSQL, pars, False)
        ' COUNT always returns one row, so Rows(0) exists. For example, a count of 2 gives "02",
        ' then 2, and the method returns False, meaning the status is already imported.
        Dim bRslt As Boolean = CInt("0" & rslt.Rows(0)("CNT").ToString()) = 0

        rslt = Nothing
        Return bRslt
    End Function

    ''' <summary>
    ''' insert XML to table JALVEVIA_FILE and JALVEVIA_TRANSPORT_ORDER
    ''' </summary>
    ''' <param name="fileJALVEVIA">jalvevia file</param>
    ''' <returns>true if a jalvevia file record was inserted</returns>
    Public Overrides Function InsertIntoJALVEVIA(ByVal fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Boolean
        ' Only the first DS entry is imported; any further entries in the file are ignored.
        Dim tmpJalveviaData As FNDS = fileJALVEVIA.DS(0)
        ' Holds the ID of the last JALVEVIA_FILE row inserted. It stays 0 when nothing is
        ' inserted, which is how the return value tells success from "nothing new".
        Dim jalveviaFileId As Integer = 0
        Dim jalveviaDataID As Integer = 0
        Dim importFailed As Boolean = False

        ' Any exception ends the loop and goes to StrErrMessage. Rows inserted before the failure
        ' stay in the database and in List_ID_JALVEVIA_File, and the function returns False.
        Try
            ' Each status in the file gets its own JALVEVIA_FILE and JALVEVIA_TRANSPORT_ORDER row, and
            ' statuses already stored are skipped. With no statuses, or only duplicates, nothing
            ' is inserted and the function returns False.
            For idx = 0 To tmpJalveviaData.Status.Length - 1
                If CheckUnq_JALVEVIA_DATA(tmpJalveviaData, tmpJalveviaData.Status(idx)) = False Then Continue For
                Dim strInsSQL = "midetor_BRIRIVO_JALVEVIA_FILE_INS"
#Region "parameters"
                Dim pars As New List(Of Microsoft.Data.SqlClient.SqlParameter) From {
                        DALLogistik.C_Data.ParBindNVarCh("Filename", 100, If(fileJALVEVIA.Filename = "", tmpJalveviaData.TransportOrder.TransportOrderNumber & ".xml", fileJALVEVIA.Filename)),
                        DALLogistik.C_Data.ParBindNVarCh("VersionID", 30, fileJALVEVIA.VersionID),
                        DALLogistik.C_Data.ParBindNVarCh("Language", 3, fileJALVEVIA.Language),
                        DALLogistik.C_Data.ParBindDateTime("DATUM", DateTime.Now),
                        DALLogistik.C_Data.ParBindNVarCh("OrgRoot", 3, fileJALVEVIA.OrgRoot),
                        DALLogistik.C_Data.ParBindNVarCh("DEVICE_ID", 50, fileJALVEVIA.App_DEVICE_ID, True),
                        DALLogistik.C_Data.ParBindNVarCh("DEVICE_MODEL", 50, fileJALVEVIA.App_DEVICE_MODEL, True),
                        DALLogistik.C_Data.ParBindNVarCh("DEVICE_NAME", 50, fileJALVEVIA.App_DEVICE_NAME, True),
                        DALLogistik.C_Data.ParBindNVarCh("DEVICE_MANUFACTURER", 50, fileJALVEVIA.App_DEVICE_MANUFACTURER, True),
                        DALLogistik.C_Data.ParBindNVarCh("APP_VERSION", 50, fileJALVEVIA.App_Version, True),
                        DALLogistik.C_Data.ParBindNVarCh("pTABLE", 50, JalveviaTyp.Table, True),
                        DALLogistik.C_Data.ParBindNVarCh("pJALVEVIA_GUID", 50, tmpJalveviaData.TransportOrder.GUID, True),
                        DALLogistik.C_Data.ParBindNVarCh("pSOURCE_TYPE", 50, C_LogistikDLL.ApplicationTypName, True),
                        DALLogistik.C_Data.ParBindInt32("ID_USERS", C_LogistikDLL.ID_USER)
                    }
                ' The insert procedure is called once per new status, so a file with three new
                ' statuses produces three JALVEVIA_FILE rows, all carrying the same header values.
                Dim rslt As DataTable = DALLogistik.C_Data.Table(strInsSQL, pars.ToArray)
#End Region
#Region "insert to JALVEVIA Table"
                ' The insert procedure returns the new JALVEVIA_FILE ID in the first cell. Every file
                ' created in this call is collected in List_ID_JALVEVIA_File.
                jalveviaFileId = CInt(rslt.Rows(0)(0)) : List_ID_JALVEVIA_File.Add(jalveviaFileId)
                Dim strJALVEVIAInsSQL As String = "midetor_BRIRIVO_JALVEVIA_TRANSPORT_ORDER_INS"
                ' StatusID is bound twice, as StatusID and as ID_T_JALVEVIA_STATUS. Coordinates get a
                ' decimal point instead of a comma and are cut to 10 characters, e.g.
                ' "13,40501234" becomes "13.4050123".
                Dim pars2 = New Microsoft.Data.SqlClient.SqlParameter() {
                        DALLogistik.C_Data.ParBindInt32("ID_JALVEVIA_FILE", jalveviaFileId),
                        DALLogistik.C_Data.ParBindNVarCh("TransportOrderNumber", 50, tmpJalveviaData.TransportOrder.TransportOrderNumber, True),
                        DALLogistik.C_Data.ParBindNVarCh("ExternalTransportOrderNumber", 50, tmpJalveviaData.TransportOrder.ExternalTransportOrderNumber, True),
                        DALLogistik.C_Data.ParBindNVarCh("GUID", 50, tmpJalveviaData.TransportOrder.GUID, True),
                        DALLogistik.C_Data.ParBindNVarCh("GUID2", 50, tmpJalveviaData.TransportOrder.GUID2, True),
                        DALLogistik.C_Data.ParBindNVarCh("GUID_GROUPING", 50, tmpJalveviaData.TransportOrder.GUID_GROUPING, True),
                        DALLogistik.C_Data.ParBindNVarCh("CreationDate", 10, tmpJalveviaData.TransportOrder.CreationDate, True),
                        DALLogistik.C_Data.ParBindNVarCh("CreationTime", 10, tmpJalveviaData.TransportOrder.CreationTime, True),
                        DALLogistik.C_Data.ParBindNVarCh("Quantity", 20, tmpJalveviaData.TransportOrder.Quantity, True),
                        DALLogistik.C_Data.ParBindNVarCh("QuantityUnit", 10, tmpJalveviaData.TransportOrder.QuantityUnit, True),
                        DALLogistik.C_Data.ParBindNVarCh("StartDate", 10, tmpJalveviaData.TransportOrder.StartDate, True),
                        DALLogistik.C_Data.ParBindNVarCh("StartTime", 10, tmpJalveviaData.TransportOrder.StartTime, True),
                        DALLogistik.C_Data.ParBindNVarCh("FinishDate", 10, tmpJalveviaData.TransportOrder.FinishDate, True),
                        DALLogistik.C_Data.ParBindNVarCh("FinishTime", 10, tmpJalveviaData.TransportOrder.FinishTime, True),
                        DALLogistik.C_Data.ParBindNVarCh("StartDateOriginal", 10, tmpJalveviaData.TransportOrder.StartDateOriginal, True),
                        DALLogistik.C_Data.ParBindNVarCh("StartTimeOriginal", 10, tmpJalveviaData.TransportOrder.StartTimeOriginal, True),
                        DALLogistik.C_Data.ParBindNVarCh("FinishDateOriginal", 10, tmpJalveviaData.TransportOrder.FinishDateOriginal, True),
                        DALLogistik.C_Data.ParBindNVarCh("FinishTimeOriginal", 10, tmpJalveviaData.TransportOrder.FinishTimeOriginal, True),
                        DALLogistik.C_Data.ParBindNVarCh("Trafficability", 1, tmpJalveviaData.TransportOrder.Trafficability, True),
                        DALLogistik.C_Data.ParBindNVarCh("TrafficRestriction", 50, tmpJalveviaData.TransportOrder.TrafficRestriction, True),
                        DALLogistik.C_Data.ParBindNVarCh("AdditionalInformation", 2000, tmpJalveviaData.TransportOrder.AdditionalInformation, True),
                        DALLogistik.C_Data.ParBindNVarCh("ClearingUnit", 20, tmpJalveviaData.TransportOrder.ClearingUnit, True),
                        DALLogistik.C_Data.ParBindNVarCh("CustomersContractNumber", 50, tmpJalveviaData.TransportOrder.CustomersContractNumber, True),
                        DALLogistik.C_Data.ParBindNVarCh("SuppliersContractNumber", 50, tmpJalveviaData.TransportOrder.SuppliersContractNumber, True),
                        DALLogistik.C_Data.ParBindNVarCh("SuppliersInformationNumber", 50, tmpJalveviaData.TransportOrder.SuppliersInformationNumber, True),
                        DALLogistik.C_Data.ParBindNVarCh("CarrierContractNumber", 50, tmpJalveviaData.TransportOrder.CarrierContractNumber, True),
                        DALLogistik.C_Data.ParBindNVarCh("DeliveryConfirmationNumber", 50, tmpJalveviaData.TransportOrder.DeliveryConfirmationNumber, True),
                        DALLogistik.C_Data.ParBindNVarCh("TransportPurchaseNumber", 50, tmpJalveviaData.TransportOrder.TransportPurchaseNumber, True),
                        DALLogistik.C_Data.ParBindNVarCh("ServiceContractNumber", 50, tmpJalveviaData.TransportOrder.ServiceContractNumber, True),
                        DALLogistik.C_Data.ParBindNVarCh("SuppliersProjectNumber", 50, tmpJalveviaData.TransportOrder.SuppliersProjectNumber, True),
                        DALLogistik.C_Data.ParBindNVarCh("PreTransportation", 1, tmpJalveviaData.TransportOrder.PreTransportation, True),
                        DALLogistik.C_Data.ParBindNVarCh("ResidualAmount", 20, tmpJalveviaData.TransportOrder.ResidualAmount, True),
                        DALLogistik.C_Data.ParBindNVarCh("RAQuantityUnit", 10, tmpJalveviaData.TransportOrder.RAQuantityUnit, True),
                        DALLogistik.C_Data.ParBindNVarCh("Status_CreationDate", 10, tmpJalveviaData.Status(idx).CreationDate, True),
                        DALLogistik.C_Data.ParBindNVarCh("Status_CreationTime", 10, tmpJalveviaData.Status(idx).CreationTime, True),
                        DALLogistik.C_Data.ParBindNVarCh("StatusID", 10, tmpJalveviaData.Status(idx).StatusID, True),
                        DALLogistik.C_Data.ParBindNVarCh("ID_T_JALVEVIA_STATUS", 10, tmpJalveviaData.Status(idx).StatusID, True),
                        DALLogistik.C_Data.ParBindNVarCh("StatusAdditionalInformation", 2000, tmpJalveviaData.Status(idx).AdditionalInformation, True),
                        DALLogistik.C_Data.ParBindNVarCh("XCoordinate", 10, Left(tmpJalveviaData.Status(idx).XCoordinate.Replace(",", "."), 10), True),
                        DALLogistik.C_Data.ParBindNVarCh("YCoordinate", 10, Left(tmpJalveviaData.Status(idx).YCoordinate.Replace(",", "."), 10), True),
                        DALLogistik.C_Data.ParBindNVarCh("Graticule", 10, tmpJalveviaData.Status(idx).Graticule, True)
                        }
                ' The transport order columns are repeated on each status row; only the Status_
                ' and coordinate columns differ between rows of the same file.
                rslt = DALLogistik.C_Data.Table(strJALVEVIAInsSQL, pars2)
                ' The procedure returns the new JALVEVIA_TRANSPORT_ORDER ID in the first cell.
                ' This ID is the key used by the free field update and by the ID_JALVEVIA_TABLE
                ' result.
                jalveviaDataID = CInt(rslt.Rows(0)(0))
                ' StatusID is overwritten on every iteration, so after the loop it holds the last
                ' status actually inserted, not the last status in the file.
                StatusID = tmpJalveviaData.Status(idx).StatusID
#End Region
#Region "Additional/ Free data "
                ' Runs for every inserted status with the row ID just returned. It runs before the
                ' free fields and the job link are written, so that data exists even if a later
                ' step throws.
                InsertJALVEVIA_DATA(fileJALVEVIA, jalveviaDataID)
                With tmpJalveviaData.TransportOrder
                    ' The free fields go onto the row just inserted into JalveviaTyp.JALVEVIA_Table. Numeric
                    ' free fields get a decimal point instead of a comma, e.g. "12,5" becomes
                    ' "12.5".
                    DALLogistik.C_Data.ExecuteSQL(
                    $"UPDATE  {JalveviaTyp.JALVEVIA_Table} SET " &
                   $"[FREIDATUM1] =@FREIDATUM1 " &
                   $" ,[FREIDATUM2] = @FREIDATUM2" &
                   $" ,[FREIDATUM3] = @FREIDATUM3" &
                   $" ,[FREIDATUM4] = @FREIDATUM4" &
                   $" ,[FREIDATUM5] = @FREIDATUM5" &
                   $" ,[FREITEXT1] = @FREITEXT1" &
                   $" ,[FREITEXT2] = @FREITEXT2" &
                   $" ,[FREITEXT3] = @FREITEXT3" &
                   $" ,[FREITEXT4] = @FREITEXT4" &
                   $" ,[FREITEXT5] = @FREITEXT5" &
                   $" ,[FREINUM1] = @FREINUM1" &
                   $" ,[FREINUM2] = @FREINUM2" &
                   $" ,[FREINUM3] = @FREINUM3" &
                   $" ,[FREINUM4] = @FREINUM4" &
                   $" ,[FREINUM5] = @FREINUM5" &
                   $" ,[FREIBIT1] = @FREIBIT1" &
                   $" ,[FREIBIT2] = @FREIBIT2" &
                   $" ,[FREIBIT3] = @FREIBIT3" &
                   $" ,[FREIBIT4] = @FREIBIT4" &
                   $" ,[FREIBIT5] = @FREIBIT5" & $" WHERE ID=0{jalveviaDataID}",
                    New Microsoft.Data.SqlClient.SqlParameter() {
                   DALLogistik.C_Data.ParBindNVarCh("FREIDATUM1", 50, .Freidatum1, True),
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

                ' Linking JALVEVIA_FILE to the transport job found by GUID is what makes
                ' CheckUnq_JALVEVIA_DATA treat this status as already imported. When no job matches
                ' (ID_KOPF = 0), ID_TRANSPORTAUFTRAG keeps whatever the insert procedure stored.
                ID_KOPF = GetKopfIDByGUID(tmpJalveviaData.TransportOrder.GUID)
                If ID_KOPF > 0 Then
                    ' The ID is an Integer, so building it into the statement text keeps the SQL
                    ' numeric. The leading 0 in "0{jalveviaFileId}" does not change the value.
                    DALLogistik.C_Data.ExecuteSQL("UPDATE JALVEVIA_FILE SET " & $" ID_TRANSPORTAUFTRAG ={ID_KOPF} WHERE ID=0{jalveviaFileId}")
                End If
#End Region
            Next
        Catch ex As Exception
            ' The message names only this method and the exception text. The caller has to read
            ' StrErrMessage, because the exception itself is not rethrown.
            StrErrMessage = $"Fehler in TO [InsertIntoJALVEVIA]{vbNewLine}" & ex.Message
            importFailed = True
        End Try
        ' These fields receive the IDs from the last successful insert. For example, if the second
        ' of three statuses is new and the third is a duplicate, they hold the second status's
        ' IDs.
        ID_JALVEVIA_File = jalveviaFileId
        ID_JALVEVIA_TABLE = jalveviaDataID
        ' True needs at least one inserted file and no exception. A failure after the first insert
        ' still returns False, even though earlier rows remain.
        Return jalveviaFileId <> 0 AndAlso Not importFailed
    End Function
    ''' <summary>
    ''' get data from table and insert to JALVEVIA
    ''' </summary>
    ''' <param name="_IdKopf">kopf key</param>
    ''' <param name="_IdStatus">status key</param>
    ''' <returns></returns>
    Public Overrides Function InsertIntoJALVEVIA(ByVal _IdKopf As Integer, ByVal _IdStatus As String) As Boolean
        ' Rebuilds the transport order file from database data for one job and status, then stores
        ' it through the XML overload. IDs and error handling therefore behave exactly as for an
        ' imported file.
        Dim bRslt As Boolean = False
        ' Cleared first so that the check below sees only errors raised by this data source
        ' lookup, not errors left over from earlier calls.
        StrErrMessage = ""
        ' _IdStatus is a String here but an Integer in GetDatasourceForJALVEVIA, so it is
        ' converted implicitly at this call.
        Dim ds As DataSet = GetDatasourceForJALVEVIA(_IdKopf, _IdStatus)
        If ds Is Nothing Then Return bRslt
        ' GetDatasourceForJALVEVIA reports failures through StrErrMessage and returns an empty DataSet
        ' rather than Nothing. This check is what stops a failed lookup from being imported.
        If StrErrMessage <> "" Then Throw New Exception($"Fehler in TO [InsertIntoJALVEVIA]{vbNewLine}" & StrErrMessage)

        Dim JalveviaData As C_LogistikDataJALVEVIA
        Try
            JalveviaData = C_LogistikDataJALVEVIA.CreateFromDataSet(JalveviaTyp, ds)
        Catch ex As Exception

            ' Unlike the XML overload, conversion errors are thrown, not stored. The message
            ' carries both the short text and the full exception with its stack trace.
            Throw New Exception($"Fehler in TO [InsertIntoJALVEVIA]{vbNewLine}" & ex.Message & vbNewLine & vbNewLine & ex.ToString())
        End Try
        ' JalveviaData.JalveviaData is the file entity built from the DataSet, so the per-status
        ' duplicate check also applies to rebuilt data.
        bRslt = InsertIntoJALVEVIA(JalveviaData.JalveviaData)
        Return bRslt
    End Function

    ''' <summary>
    ''' Fill data to next table from JALVEVIA
    ''' </summary>
    ''' <param name="JalveviaFileID"></param>
    ''' <param name="JalveviaTableID"></param>
    ''' <returns></returns>
    Public Overrides Function FillTableFromJALVEVIA(JalveviaFileID As Integer, JalveviaTableID As Integer) As Integer
        ' Turns one stored transport order row into a TRANSPORTAUFTRAG job. The procedure returns
        ' the job ID in its first cell, and the result stays 0 when it returns no rows.
        Dim idKopf As Integer = 0
        Dim strSQL As String = $"midetor_BRIRIVO_TRANSPORTAUFTRAG_AUS_JALVEVIA"

        Dim pars = New Microsoft.Data.SqlClient.SqlParameter() {
            DALLogistik.C_Data.ParBindInt32("pID_JALVEVIA_FILE", JalveviaFileID),
            DALLogistik.C_Data.ParBindInt32("pID_JALVEVIA_TABLE", JalveviaTableID),
            DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
             DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)}
        Dim rslt As DataTable = DALLogistik.C_Data.Table(strSQL, pars)
        If rslt.Rows.Count > 0 Then
            ' Every step below runs only when the procedure returned a job.
            idKopf = CInt(rslt.Rows(0)(0))

            ' The LEFT JOIN yields an empty project row when no JALVEVIA_PROJECT exists; ToString then
            ' gives "" for those columns. Only the first project row is used.
            Dim rsltJALVEVIA As DataTable = DALLogistik.C_Data.Table($"SELECT JALVEVIA_PROJECT.MeansOfTransportation, JALVEVIA_PROJECT.Species, JALVEVIA_PROJECT.Assortment, jalvevia.QuantityUnit , JALVEVIA_PROJECT.Quality " &
                                                  $" FROM JALVEVIA_TRANSPORT_ORDER jalvevia " &
                                                  $" LEFT JOIN JALVEVIA_PROJECT ON JALVEVIA_PROJECT.ID_JALVEVIA_TRANSPORT_ORDER = jalvevia.ID  " &
                                                  $" WHERE jalvevia.ID =0{JalveviaTableID}")
            If rsltJALVEVIA.Rows.Count > 0 Then
                Dim rw As DataRow = rsltJALVEVIA.Rows(0)
                ' Each Find function's output is placed directly into the SQL text. When it
                ' evaluates to NULL, ISNULL keeps the job's current column value, so a lookup with
                ' no match never clears a code the procedure has already set.
                DALLogistik.C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET " &
            $" ID_T_TRANSPORTMITTEL = ISNULL({FindTransportmittelID(rw("MeansOfTransportation").ToString)} , ID_T_TRANSPORTMITTEL) " &
            $" ,ID_T_HOLZART = ISNULL({FindHolzartID(rw("Species").ToString, rw("Assortment").ToString, rw("QuantityUnit").ToString, rw("Quality").ToString)} , ID_T_HOLZART) " &
            $" ,ID_T_HOLZSORTE = ISNULL({FindHolzsorteID(rw("Species").ToString, rw("Assortment").ToString, rw("QuantityUnit").ToString, rw("Quality").ToString)} , ID_T_HOLZSORTE) " &
            $" ,ID_T_ME = ISNULL({FindEinheitID(rw("Species").ToString, rw("Assortment").ToString, rw("QuantityUnit").ToString, rw("Quality").ToString)} , ID_T_ME) " &
            $" ,ID_T_GKL = ISNULL({FindGKLID(rw("Species").ToString, rw("Assortment").ToString, rw("QuantityUnit").ToString, rw("Quality").ToString)} , ID_T_GKL) " &
            $" WHERE ID=0{idKopf}")
            End If
            rsltJALVEVIA = Nothing
            ' Only jobs that are not cancelled (DATUM_STORNO IS NULL) are passed on to
            ' C_LogistikComm.CreateAnlieferunFromTransport.
            If DALLogistik.C_Data.Table($"SELECT ID FROM TRANSPORTAUFTRAG WHERE DATUM_STORNO IS NULL AND ID =0{idKopf}").Rows.Count > 0 Then
                C_LogistikComm.CreateAnlieferunFromTransport(idKopf, True)

            End If
        End If
        rslt = Nothing
        ' ID_KOPF is overwritten even when no job was produced. In that case it becomes 0 and
        ' callers must not rely on an earlier value.
        ID_KOPF = idKopf
        Return idKopf
    End Function

    ''' <summary>
    ''' The transport type needs no extra sync, so it does nothing and always reports success.
    ''' </summary>
    Public Overrides Function CustomSyncJALVEVIA(ByVal fileJALVEVIA As XmlFNLogistik, _IdKopf As Integer) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Calls the customer procedure cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_IMPORT_UPD with the job,
    ''' the user, the ACL and the action name. Its result table is discarded, and True is returned
    ''' unless the call throws, in which case the exception reaches the caller.
    ''' </summary>
    Public Overrides Function CustUpadteAfterImport(_IdKopf As Integer, _ActionName As String) As Boolean
        Dim rslt As Boolean = True
        Dim strSQL As String = "cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_IMPORT_UPD"
        Dim pars = New Microsoft.Data.SqlClient.SqlParameter() {
                                       DALLogistik.C_Data.ParBindInt32("pID", _IdKopf),
                                       DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                                       DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
                                       DALLogistik.C_Data.ParBindNVarCh("pACTION", 50, _ActionName)}
        DALLogistik.C_Data.Table(strSQL, pars)
        Return rslt
    End Function
#End Region
#Region "Data source and report "
    ''' <summary>
    ''' Get datasorce for generate of email
    ''' </summary>
    ''' <param name="_IdKopf"></param>
    ''' <returns></returns>
    Public Overrides Function GetDatasourceForEmailData(_IdKopf As Integer, _IdAdr As Integer) As DataSet
        ' Calls the mail procedure once per table name and names each result after that name.
        ' pID_ADR passes the recipient address to the procedure.
        Dim dsRslt As New DataSet
        Dim dsOut As New DataSet
        Dim strStoreProc As String = GetSP_Data_ForMail
        ' Same table names as for the JALVEVIA data source, without SIGNATURE and DOCUMENT.
        Dim strParamValues As New List(Of String) From {JalveviaTyp.ToString, "ADDRESS", "CERT", "TRANSPORT", "STATUS", "PROJECT", "PICTURE", "KARTE"}
        Dim actParam As String = ""

        Try
            ' Unlike GetDatasourceForJALVEVIA, dsOut is returned even after an exception. The
            ' caller then receives the tables loaded before the failing name, and StrErrMessage
            ' names the procedure and the failing name.
            For l = 0 To strParamValues.Count - 1

                actParam = strParamValues(l)
                Dim rslt As DataTable = DALLogistik.C_Data.Table(strStoreProc,
                                                                New Microsoft.Data.SqlClient.SqlParameter() {
                                                                DALLogistik.C_Data.ParBindInt32("pID_KOPF", _IdKopf),
                                                                DALLogistik.C_Data.ParBindNVarCh("pTYP_XML", 50, actParam),
                                                                DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                                                                DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
                                                                DALLogistik.C_Data.ParBindInt32("pID_ADR", _IdAdr)
                                                                 })
                rslt.TableName = actParam : dsOut.Tables.Add(rslt)
            Next
        Catch ex As Exception
            StrErrMessage = $"Fehler in Transport Datenquelle XML  {vbNewLine}" &
                            $"Storage procedure: {strStoreProc}{vbNewLine}" &
                            $"Param : {actParam}{vbNewLine}{vbNewLine}" &
                            ex.Message
        End Try
        Return dsOut
    End Function
    ''' <summary>
    ''' Get datasorce for generate of JALVEVIA
    ''' </summary>
    ''' <param name="_IdKopf"></param>
    ''' <returns></returns>
    Public Overrides Function GetDatasourceForJALVEVIA(ByVal _IdKopf As Integer, ByVal _IdStatus As Integer) As DataSet
        ' Calls the data procedure once per table name with the job and status IDs. The whole set
        ' is built in dsOut and copied to dsRslt only after every name loaded.
        Dim dsRslt As New DataSet
        Dim dsOut As New DataSet
        Dim strStoreProc As String = GetSP_Data
        ' Each name is sent as pTYP_XML, and the resulting table is named after it, so readers
        ' find tables by these names. The first name is the JalveviaTyp name. SIGNATURE and DOCUMENT
        ' are only loaded here, not for mail.
        Dim strParamValues As New List(Of String) From {JalveviaTyp.ToString, "ADDRESS", "CERT", "TRANSPORT", "STATUS", "PROJECT", "PICTURE", "KARTE", "SIGNATURE", "DOCUMENT"}
        Dim actParam As String = ""

        Try
            For l = 0 To strParamValues.Count - 1

                actParam = strParamValues(l)
                Dim rslt As DataTable = DALLogistik.C_Data.Table(strStoreProc,
                                                                New Microsoft.Data.SqlClient.SqlParameter() {
                                                                DALLogistik.C_Data.ParBindInt32("pID_KOPF", _IdKopf),
                                                                DALLogistik.C_Data.ParBindNVarCh("pTYP_XML", 50, actParam),
                                                                DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                                                                DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
                                                                DALLogistik.C_Data.ParBindInt32("pSTATUS_ID", _IdStatus)})
                rslt.TableName = actParam : dsOut.Tables.Add(rslt)
            Next
            ' Because the copy happens only on full success, a failure returns an empty DataSet,
            ' not a partial one. This method does not clear StrErrMessage, so callers such as
            ' InsertIntoJALVEVIA clear it before the call.
            dsRslt = dsOut
        Catch ex As Exception
            StrErrMessage = $"Fehler in Transport Datenquelle JALVEVIA  {vbNewLine}" &
                            $"Storage procedure: {strStoreProc}{vbNewLine}" &
                            $"Param : {actParam}{vbNewLine}{vbNewLine}" &
                            ex.Message
        End Try
        Return dsRslt
    End Function

    ''' <summary>
    ''' Generate report  For TA
    ''' </summary>
    ''' <param name="ID_Kopf">ID of TA record</param>
    ''' <param name="strTemplate">Report Template</param>
    ''' <returns>DevExpress.XtraReports.UI.XtraReport</returns>
    Public Overrides Function GenerateReport(ID_Kopf As Integer, ByRef strTemplate As String) As DevExpress.XtraReports.UI.XtraReport
        ' A template path that does not exist is cleared. Since strTemplate is ByRef, the caller
        ' also sees the empty value, and R_BririvoTA receives "" rather than a broken path.
        If strTemplate <> "" AndAlso Not IO.File.Exists(strTemplate) Then strTemplate = ""
        Return New R_BririvoTA(strTemplate, ID_Kopf)
    End Function

    ''' <summary>
    ''' Returns the written PDF path, or "" when the export directory is missing or no file exists
    ''' after the export. strTemplate passes ByRef through GenerateReport, so a missing template is
    ''' also cleared for the caller.
    ''' </summary>
    Public Overrides Function GenerateReportPDF(ID_Kopf As Integer, ByRef strTemplate As String, exportDirectory As String) As String

        Dim strRslt As String = ""
        If IO.Directory.Exists(exportDirectory) Then
            Using RW As DevExpress.XtraReports.UI.XtraReport =
                                    GenerateReport(ID_Kopf, strTemplate)
                Dim reportFileName As String = GetFileName(ID_Kopf, "pdf")
                ' GetFileName can produce characters that are not allowed in file names; each one
                ' is replaced with "_" before the path is combined.
                reportFileName = c_format.replaceIlegallCharFilename(reportFileName, "_")

                Dim pdfPath As String = IO.Path.Combine(exportDirectory, reportFileName)
                ' The Using block disposes of the report whether or not the export produced a
                ' file.
                RW.ExportToPdf(pdfPath, Nothing)
                If IO.File.Exists(pdfPath) Then
                    strRslt = pdfPath
                Else
                    strRslt = ""
                End If
            End Using
        End If
        Return strRslt
    End Function
#End Region
#Region "technische Funktionen"
    ''' <summary>
    ''' Finds the client address for a job. It follows the job's ACL to its five parent levels and
    ''' takes the first non-NULL ID_ADR, starting with level 0. For example, if ACL0 has no address
    ''' and ACL1 has 17, the result is 17.
    ''' </summary>
    Private Shared Function GetMandantId(_IDKopf As Integer) As Integer
        Dim iRslt As Integer = 0
        Dim rsltKopf As DataTable = DALLogistik.C_Data.Table(
            $"SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT    FROM TRANSPORTAUFTRAG   LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = " &
            $"(SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR  " &
            $"  FROM TRANSPORTAUFTRAG L_TEMP " &
            $" LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID " &
            $" LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
            $" LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
            $" LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
            $" LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
            $" LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
            $" WHERE L_TEMP.ID = TRANSPORTAUFTRAG.ID)  " &
            $"WHERE TRANSPORTAUFTRAG.ID = 0{_IDKopf}")

        If rsltKopf.Rows.Count > 0 Then
            ' Returns 0 when the job does not exist or no ACL level has an address. The value is
            ' converted implicitly from the DataRow object to Integer.
            iRslt = If(IsDBNull(rsltKopf.Rows(0)("ID_ADR_MANDANT")), 0, rsltKopf.Rows(0)("ID_ADR_MANDANT"))
        End If
        Return iRslt
    End Function
#End Region
End Class
