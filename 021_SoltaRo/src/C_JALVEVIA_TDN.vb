' Imports the report, SQL client and JALVEVIA entity namespaces used below. The class imports
' JALVEVIA transport delivery notes. For each status entry not stored yet, it writes one
' JALVEVIA_FILE row, one delivery note row, its custom fields and its stacks. It can then clone
' the linked transport order's newest record for each transport order status. From a stored note
' it builds or updates the LIEFERSCHEIN and its detail lookups, loads the export and mail data
' sets, and renders the report and PDF. Results pass between steps through inherited fields
' (ID_KOPF, ID_JALVEVIA_File, ID_JALVEVIA_TABLE, StatusID, StrErrMessage).
Imports DevExpress.XtraReports.UI
Imports Microsoft.Data.SqlClient
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports SoltaRo.EntityJALVEVIA
Imports ObtaTro

''' <summary>
''' Delivery note variant of the JALVEVIA base class. Stored procedure names come from options with
''' built-in defaults, and table names come from the JalveviaTyp set in the constructor.
''' </summary>
Public Class C_JALVEVIA_TDN
    Inherits C_JALVEVIABase

    Sub New()
        MyBase.New()
        ' JalveviaTyp drives several later steps: its name is the first pTYP_XML requested from
        ' the data procedures, its Table value is sent as pTABLE when a file row is inserted, and
        ' its JALVEVIA_Table value names the table that receives the custom field update.
        JalveviaTyp = JalveviaType.Lieferschein
    End Sub


    Public Overrides ReadOnly Property GetSP_Data() As String
        Get
            ' The option value wins when set. An empty option falls back to the built-in procedure
            ' name, so with no "SQLspJALVEVIA_TDN" configured, GetDatasourceForJALVEVIA calls
            ' midetor_BRIRIVO_JALVEVIA_TRANSPORT_DELIVERY_NOTE_DATA_SEL.
            Dim mySP As String = ""
            mySP = C_LogistikDLL.OptionenGetText("SQLspJALVEVIA_TDN")
            If mySP = "" Then mySP = "midetor_BRIRIVO_JALVEVIA_TRANSPORT_DELIVERY_NOTE_DATA_SEL"

            Return mySP
        End Get
    End Property

    Public Overrides ReadOnly Property GetSP_Data_ForMail() As String
        Get
            ' Same option-then-default lookup as GetSP_Data, under the option key
            ' "SQLspJALVEVIA_TDN_MAIL". GetDatasourceForEmailData uses the result.
            Dim mySP As String = ""
            mySP = C_LogistikDLL.OptionenGetText("SQLspJALVEVIA_TDN_MAIL")
            If mySP = "" Then mySP = "midetor_BRIRIVO_JALVEVIA_TRANSPORT_DELIVERY_NOTE_MAIL_DATA_SEL"

            Return mySP
        End Get

    End Property


    ''' <summary>
    ''' Only the first DS entry is considered. Its delivery note GUID is handed to GetKopfIDByGUID,
    ''' and that result is returned unchanged.
    ''' </summary>
    Public Overrides Function GetKopfID(ByVal fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Integer
        Return GetKopfIDByGUID(fileJALVEVIA.DS(0).TransportDeliveryNote.GUID)
    End Function
    ''' <summary>
    ''' Returns the ID_LIEFERSCHEIN linked to one JALVEVIA_FILE row, or 0 when that file id does not
    ''' exist.
    ''' </summary>
    Public Overrides Function GetKopfID(_ID_JALVEVIA_FILE As Integer) As Integer
        Dim myID_Kopf As Integer

        Dim mySQL As String = "SELECT ID_LIEFERSCHEIN FROM JALVEVIA_FILE where ID =@ID ORDER BY ID DESC"

        Dim mypara() As SqlParameter = {DALLogistik.C_Data.ParBindInt32("ID", _ID_JALVEVIA_FILE)}
        Dim myTABLE As DataTable = DALLogistik.C_Data.Table(mySQL, mypara, False)

        If myTABLE.Rows.Count > 0 Then

            ' The "0" prefix does not change a numeric value: a stored 57 becomes "057" and
            ' converts to 57.
            myID_Kopf = CInt("0" & myTABLE.Rows(0)(0))

        Else
            myTABLE = Nothing
            myID_Kopf = 0
        End If

        Return myID_Kopf
    End Function

    ''' <summary>
    ''' Returns True when no stored delivery note row already has this GUID and the same status
    ''' date, time and id. Only rows whose file is linked to a LIEFERSCHEIN and whose POST_PRUF_TYPE
    ''' is not 'FEHLER' count, so failed or unlinked imports do not block a re-import.
    ''' </summary>
    Protected Overrides Function CheckUnq_JALVEVIA_DATA(ByVal jalveviaData As FNDS, ByVal jalveviaStatus As FNDSStatus) As Boolean
        ' Each empty value is matched with IS NULL rather than with an empty-string parameter. For
        ' example, a status with no CreationTime matches stored rows whose Status_CreationTime is
        ' NULL.
        Dim sqlSel As String = " SELECT COUNT(JALVEVIA_DATA.ID) CNT " &
               "  FROM JALVEVIA_FILE " &
               " LEFT JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE JALVEVIA_DATA ON JALVEVIA_DATA.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " &
               " WHERE JALVEVIA_DATA.GUID " & If(jalveviaData.TransportDeliveryNote.GUID = "", " IS NULL", " = @GUID") &
               " AND JALVEVIA_DATA.Status_CreationDate " & If(jalveviaStatus.CreationDate = "", " IS NULL", " = @Status_CreationDate") &
               " AND  JALVEVIA_DATA.Status_CreationTime " & If(jalveviaStatus.CreationTime = "", " IS NULL", " = @Status_CreationTime") &
               " AND  JALVEVIA_DATA.StatusID  " & If(jalveviaStatus.StatusID = "", " IS NULL", " = @StatusID") &
               " AND  JALVEVIA_FILE.ID_LIEFERSCHEIN IS NOT NULL " &
               " AND ISNULL(JALVEVIA_FILE.POST_PRUF_TYPE, '') <> 'FEHLER'"

        ' All four parameters are always bound. The SQL text decides which ones it actually
        ' references.
        Dim myParas() As SqlParameter = {DALLogistik.C_Data.ParBindNVarCh("GUID", 100, jalveviaData.TransportDeliveryNote.GUID),
                                         DALLogistik.C_Data.ParBindNVarCh("Status_CreationDate", 100, jalveviaStatus.CreationDate),
                                         DALLogistik.C_Data.ParBindNVarCh("Status_CreationTime", 100, jalveviaStatus.CreationTime),
                                         DALLogistik.C_Data.ParBindNVarCh("StatusID", 100, jalveviaStatus.StatusID)}


        Dim myTable As DataTable = DALLogistik.C_Data.Table(sqlSel, myParas, False)
        ' COUNT always returns exactly one row, so Rows(0) exists. A count of 0 means the status
        ' is new and the method returns True.
        Dim myRet As Boolean = CInt("0" & myTable.Rows(0)("CNT").ToString) = 0
        myTable = Nothing
        Return myRet

    End Function
    ''' <summary>
    ''' Imports the first DS entry of a parsed file. The return is True only when at least one
    ''' status produced new rows.
    ''' </summary>
    Public Overrides Function InsertIntoJALVEVIA(ByVal fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Boolean
        Dim ID_JALVEVIA_File As Integer = 0
        Dim ID_JALVEVIA_TABLE As Integer = 0
        Dim jalveviaData As EntityJALVEVIA.FNDS = fileJALVEVIA.DS(0)

        Try
            ' Every status entry that is not yet stored gets its own JALVEVIA_FILE row and its own
            ' delivery note row, with the note fields repeated. ID_JALVEVIA_File and ID_JALVEVIA_TABLE keep
            ' the ids of the last inserted status. If every status is a duplicate, both stay 0 and
            ' the method returns False.
            For i As Integer = 0 To jalveviaData.Status.Length - 1

                ' A status that is already stored is skipped entirely: no file row, note row,
                ' stacks or custom fields are written for it.
                If CheckUnq_JALVEVIA_DATA(jalveviaData, jalveviaData.Status(i)) Then
                    Dim mySQL_JALVEVIA_FILE As String = "midetor_BRIRIVO_JALVEVIA_FILE_INS"


                    ' When the file has no name, one is built from the delivery note number. For
                    ' example, note "4711" gives "4711.xml".
                    Dim myParasF() As SqlParameter = {DALLogistik.C_Data.ParBindNVarCh("Filename", 100, If(fileJALVEVIA.Filename = "", jalveviaData.TransportDeliveryNote.TransportationDeliveryNoteNumber & ".xml", fileJALVEVIA.Filename)),
                                                       DALLogistik.C_Data.ParBindNVarCh("VersionID", 30, fileJALVEVIA.VersionID),
                                                       DALLogistik.C_Data.ParBindNVarCh("Language", 3, fileJALVEVIA.Language),
                                                       DALLogistik.C_Data.ParBindDateTime("DATUM", Now),
                                                       DALLogistik.C_Data.ParBindNVarCh("OrgRoot", 3, fileJALVEVIA.OrgRoot),
                                                    DALLogistik.C_Data.ParBindNVarCh("DEVICE_ID", 50, fileJALVEVIA.App_DEVICE_ID, True),
                                                    DALLogistik.C_Data.ParBindNVarCh("DEVICE_MODEL", 50, fileJALVEVIA.App_DEVICE_MODEL, True),
                                                    DALLogistik.C_Data.ParBindNVarCh("DEVICE_NAME", 50, fileJALVEVIA.App_DEVICE_NAME, True),
                                                    DALLogistik.C_Data.ParBindNVarCh("DEVICE_MANUFACTURER", 50, fileJALVEVIA.App_DEVICE_MANUFACTURER, True),
                                                    DALLogistik.C_Data.ParBindNVarCh("APP_VERSION", 50, fileJALVEVIA.App_Version, True),
                                                    DALLogistik.C_Data.ParBindNVarCh("pTABLE", 50, JalveviaTyp.Table, True),
                                                    DALLogistik.C_Data.ParBindNVarCh("pJALVEVIA_GUID", 50, jalveviaData.TransportDeliveryNote.GUID, True),
                                                    DALLogistik.C_Data.ParBindNVarCh("pSOURCE_TYPE", 50, C_LogistikDLL.ApplicationTypName, True),
                                                    DALLogistik.C_Data.ParBindInt32("ID_USERS", C_LogistikDLL.ID_USER)}

                    ' The file insert procedure returns the new JALVEVIA_FILE id in the first
                    ' cell. That id becomes the foreign key of the note row below.
                    Dim myNewFileID As Object = DALLogistik.C_Data.Table(mySQL_JALVEVIA_FILE, myParasF).Rows(0)(0)
                    ID_JALVEVIA_File = CInt(myNewFileID)
                    ' List_ID_JALVEVIA_File gathers every file id created in this call. The local
                    ' ID_JALVEVIA_File keeps only the latest one.
                    List_ID_JALVEVIA_File.Add(CInt(myNewFileID))


                    Dim mySQL As String = "midetor_BRIRIVO_JALVEVIA_TRANSPORT_DELIVERY_NOTE_INS"

                    ' The note fields are the same for every status, and the status fields come
                    ' from entry i. StatusID is bound a second time as ID_T_JALVEVIA_STATUS.
                    ' Coordinates get commas replaced by dots and are cut to 10 characters, so
                    ' "47,1234567891" is stored as "47.1234567".
                    Dim myParas() As SqlParameter = {DALLogistik.C_Data.ParBindInt32("ID_JALVEVIA_FILE", myNewFileID),
                                                     DALLogistik.C_Data.ParBindNVarCh("TransportationDeliveryNoteNumber", 50, jalveviaData.TransportDeliveryNote.TransportationDeliveryNoteNumber, True),
                                                     DALLogistik.C_Data.ParBindNVarCh("ExternalDeliveryNoteNumber", 50, jalveviaData.TransportDeliveryNote.ExternalDeliveryNoteNumber, True),
                                                     DALLogistik.C_Data.ParBindNVarCh("GUID", 50, jalveviaData.TransportDeliveryNote.GUID, True),
                                                     DALLogistik.C_Data.ParBindNVarCh("GUID2", 50, jalveviaData.TransportDeliveryNote.GUID2, True),
                                                     DALLogistik.C_Data.ParBindNVarCh("GUID_GROUPING", 50, jalveviaData.TransportDeliveryNote.GUID_GROUPING, True),
                                                     DALLogistik.C_Data.ParBindNVarCh("NUMMER_GROUPING", 200, jalveviaData.TransportDeliveryNote.NUMMER_GROUPING, True),
                                                     DALLogistik.C_Data.ParBindNVarCh("GUID_LADUNG", 50, jalveviaData.TransportDeliveryNote.GUID_LADUNG, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("CreationDate", 10, jalveviaData.TransportDeliveryNote.CreationDate, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("CreationTime", 10, jalveviaData.TransportDeliveryNote.CreationTime, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("Quantity", 20, jalveviaData.TransportDeliveryNote.Quantity, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("QuantityUnit", 10, jalveviaData.TransportDeliveryNote.QuantityUnit, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("ResidualAmount", 20, jalveviaData.TransportDeliveryNote.ResidualAmount, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("RAQuantityUnit", 10, jalveviaData.TransportDeliveryNote.RAQuantityUnit, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("ForestTerritory", 50, jalveviaData.TransportDeliveryNote.ForestTerritory, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("AdditionalInformation", 2000, jalveviaData.TransportDeliveryNote.AdditionalInformation, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("Origin", 20, jalveviaData.TransportDeliveryNote.Origin, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("ClearingUnit", 20, jalveviaData.TransportDeliveryNote.ClearingUnit, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("NumberOfLoadingPoints", 10, jalveviaData.TransportDeliveryNote.NumberOfLoadingPoints, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("SnowChains", 1, jalveviaData.TransportDeliveryNote.SnowChains, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("PreTransportation", 1, jalveviaData.TransportDeliveryNote.PreTransportation, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("AcceptanceNoteNumber", 50, jalveviaData.TransportDeliveryNote.AcceptanceNoteNumber, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("CustomersContractNumber", 50, jalveviaData.TransportDeliveryNote.CustomersContractNumber, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("SuppliersContractNumber", 50, jalveviaData.TransportDeliveryNote.SuppliersContractNumber, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("SuppliersInformationNumber", 50, jalveviaData.TransportDeliveryNote.SuppliersInformationNumber, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("CarrierContractNumber", 50, jalveviaData.TransportDeliveryNote.CarrierContractNumber, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("DeliveryConfirmationNumber", 50, jalveviaData.TransportDeliveryNote.DeliveryConfirmationNumber, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("TransportPurchaseRequisitionNumber", 50, jalveviaData.TransportDeliveryNote.TransportPurchaseRequisitionNumber, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("TransportOrderNumber", 50, jalveviaData.TransportDeliveryNote.TransportOrderNumber, True),
                                                  DALLogistik.C_Data.ParBindNVarCh("TransportOrderGUID", 50, jalveviaData.TransportDeliveryNote.TransportOrderGUID, True),
                                                   DALLogistik.C_Data.ParBindNVarCh("TransportOrderGUID2", 50, jalveviaData.TransportDeliveryNote.TransportOrderGUID2, True),
                                                   DALLogistik.C_Data.ParBindNVarCh("Status_CreationDate", 10, jalveviaData.Status(i).CreationDate, True),
                                                   DALLogistik.C_Data.ParBindNVarCh("Status_CreationTime", 10, jalveviaData.Status(i).CreationTime, True),
                                                   DALLogistik.C_Data.ParBindNVarCh("StatusID", 10, jalveviaData.Status(i).StatusID, True),
                                                   DALLogistik.C_Data.ParBindNVarCh("ID_T_JALVEVIA_STATUS", 10, jalveviaData.Status(i).StatusID, True),
                                                   DALLogistik.C_Data.ParBindNVarCh("StatusAdditionalInformation", 2000, jalveviaData.Status(i).AdditionalInformation, True),
                                                   DALLogistik.C_Data.ParBindNVarCh("XCoordinate", 10, Left(jalveviaData.Status(i).XCoordinate.Replace(",", "."), 10), True),
                                                   DALLogistik.C_Data.ParBindNVarCh("YCoordinate", 10, Left(jalveviaData.Status(i).YCoordinate.Replace(",", "."), 10), True),
                                                   DALLogistik.C_Data.ParBindNVarCh("Graticule", 10, jalveviaData.Status(i).Graticule, True)}

                    ' The note insert procedure returns the new note row id. StatusID is
                    ' overwritten on every pass, so after the loop it holds the last inserted
                    ' status.
                    ID_JALVEVIA_TABLE = DALLogistik.C_Data.Table(mySQL, myParas).Rows(0)(0)
                    StatusID = jalveviaData.Status(i).StatusID


                    ' The base data is stored before the custom field update below, which targets
                    ' the same ID_JALVEVIA_TABLE row.
                    InsertJALVEVIA_DATA(fileJALVEVIA, ID_JALVEVIA_TABLE)
                    '---------------------------------------------------------- EDI
                    Dim myEDI As FNDSTransportDeliveryNote = jalveviaData.TransportDeliveryNote

                    ' The target table name comes from JalveviaTyp rather than being fixed. The
                    ' row id is appended after a literal 0, so id 812 gives "WHERE ID=0812", which
                    ' SQL Server reads as 812.
                    Dim mySqlUP As String = "UPDATE  " & JalveviaTyp.JALVEVIA_Table &
                                   " SET [FREIDATUM1] =@FREIDATUM1 " &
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
                                       " WHERE ID=0" & ID_JALVEVIA_TABLE

                    ' All twenty custom fields are bound as nvarchar. Only the numeric ones get
                    ' commas turned into dots, so "12,5" is sent as "12.5".
                    Dim myParas2() As SqlParameter =
                                    {
                                     DALLogistik.C_Data.ParBindNVarCh("FREIDATUM1", 50, myEDI.Freidatum1, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREIDATUM2", 50, myEDI.Freidatum2, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREIDATUM3", 50, myEDI.Freidatum3, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREIDATUM4", 50, myEDI.Freidatum4, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREIDATUM5", 50, myEDI.Freidatum5, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREITEXT1", 50, myEDI.Freitext1, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREITEXT2", 50, myEDI.Freitext2, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREITEXT3", 50, myEDI.Freitext3, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREITEXT4", 50, myEDI.Freitext4, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREITEXT5", 50, myEDI.Freitext5, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREINUM1", 50, myEDI.Freinum1.Replace(",", "."), True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREINUM2", 50, myEDI.Freinum2.Replace(",", "."), True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREINUM3", 50, myEDI.Freinum3.Replace(",", "."), True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREINUM4", 50, myEDI.Freinum4.Replace(",", "."), True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREINUM5", 50, myEDI.Freinum5.Replace(",", "."), True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREIBIT1", 50, myEDI.Freibit1, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREIBIT2", 50, myEDI.Freibit2, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREIBIT3", 50, myEDI.Freibit3, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREIBIT4", 50, myEDI.Freibit4, True),
                                     DALLogistik.C_Data.ParBindNVarCh("FREIBIT5", 50, myEDI.Freibit5, True)
                                     }

                    DALLogistik.C_Data.ExecuteSQL(mySqlUP, myParas2)
                    myEDI = Nothing
                    '---------------------------------------------------------- EDI
                    ID_KOPF = GetKopfIDByGUID(jalveviaData.TransportDeliveryNote.GUID)
                    ' The file row is linked to a LIEFERSCHEIN only when the GUID lookup finds
                    ' one. Otherwise ID_LIEFERSCHEIN stays as the insert procedure left it.
                    If ID_KOPF > 0 Then
                        DALLogistik.C_Data.ExecuteSQL("UPDATE JALVEVIA_FILE SET " &
                         " ID_LIEFERSCHEIN =" & ID_KOPF &
                         " WHERE ID=0" & ID_JALVEVIA_File)
                    End If

                    ' Stacks are written for every inserted status row, so each JALVEVIA row has its
                    ' own copy of the stack list.
                    InsertJALVEVIA_Stapel(fileJALVEVIA, ID_JALVEVIA_TABLE)

                End If
            Next

        Catch ex As Exception
            ' The exception is rethrown with only the message text, which is also kept in
            ' StrErrMessage. Rows written for earlier statuses before the failure are not removed
            ' here.
            StrErrMessage = "Fehler in TDN [InsertIntoJALVEVIA]" & vbCrLf & ex.Message
            Throw New Exception(StrErrMessage)
        End Try


        ' The inherited ids are updated only when something was inserted. With all statuses
        ' duplicated they keep their previous values.
        If ID_JALVEVIA_File <> 0 Then
            Me.ID_JALVEVIA_File = ID_JALVEVIA_File
            Me.ID_JALVEVIA_TABLE = ID_JALVEVIA_TABLE

            ' Transport order statuses are imported only after a successful insert and only when
            ' the file carries a Status_TO block that has a status array.
            If Not jalveviaData.Status_TO Is Nothing AndAlso Not jalveviaData.Status_TO.Status Is Nothing Then
                ImportStatus_TO(jalveviaData.Status_TO, jalveviaData.TransportDeliveryNote.TransportOrderGUID, jalveviaData.TransportDeliveryNote.TransportOrderGUID2)
            End If
        End If

        ' True exactly when at least one file row was created in this call.
        Return ID_JALVEVIA_File <> 0
    End Function
    ''' <summary>
    ''' Clones the newest stored record of the matching transport order once per status in statusTo.
    ''' Each clone gets fresh file and order rows, the new status values and copies of the order's
    ''' child tables.
    ''' </summary>
    Private Sub ImportStatus_TO(ByVal statusTo As FNDSStatus_TO, ByVal to_GUID As String, ByVal to_GUID_2 As String)
        ' This finds the transport order by GUID or GUID2, using only its newest JALVEVIA_FILE (the
        ' highest id per TRANSPORTAUFTRAG). Only the first matching row is used.
        Dim sSQL = "SELECT TRANSPORTAUFTRAG.ID,JALVEVIA_TRANSPORT_ORDER.ID  as ID_JALVEVIA_TRANSPORT_ORDER," & vbTab & "JALVEVIA_TRANSPORT_ORDER.ID_JALVEVIA_FILE " &
        " FROM TRANSPORTAUFTRAG " &
        " INNER JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID " &
        " AND JALVEVIA_FILE.ID = (SELECT max(id) " &
            " FROM JALVEVIA_FILE" &
            " WHERE JALVEVIA_FILE.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID ) " &
        "   INNER JOIN " &
        " JALVEVIA_TRANSPORT_ORDER ON JALVEVIA_TRANSPORT_ORDER.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " &
        "  WHERE JALVEVIA_TRANSPORT_ORDER.GUID = @GUID or " &
        " JALVEVIA_TRANSPORT_ORDER.GUID2 =@GUID2 "


        ' Both GUIDs are bound. Either one matching is enough because the WHERE uses OR.
        Dim pParas() As SqlParameter = {DALLogistik.C_Data.ParBindNVarCh("GUID", 50, to_GUID, True),
                                                    DALLogistik.C_Data.ParBindNVarCh("GUID2", 50, to_GUID_2, True)}
        Dim myID_Kopf As Integer = 0
        Dim myID_File As Integer = 0
        Dim myID_JALVEVIA_TABLE As Integer = 0
        Dim mytab As DataTable = DALLogistik.C_Data.Table(sSQL, pParas, False)


        ' When no stored transport order matches either GUID, nothing is imported and the method
        ' returns silently.
        If mytab.Rows.Count = 0 Then
        Else

            ' ToString turns a NULL cell into "", and the "0" prefix then yields 0, so a missing
            ' id becomes 0 instead of throwing.
            myID_Kopf = CInt("0" & mytab.Rows(0)("ID").ToString)
            myID_File = CInt("0" & mytab.Rows(0)("ID_JALVEVIA_FILE").ToString)
            myID_JALVEVIA_TABLE = CInt("0" & mytab.Rows(0)("ID_JALVEVIA_TRANSPORT_ORDER").ToString)
            mytab = Nothing

            Dim myCols_JALVEVIA_FILE As String = ""

            ' The column list is read from the live schema (TOP 0 returns no rows), so new
            ' JALVEVIA_FILE columns are copied automatically. ID is the identity column, and ID_USERS
            ' and DATUM are set explicitly in the insert below, so they are left out here.
            Dim mytabCOL As DataTable = DALLogistik.C_Data.Table(" SELECT TOP 0 * FROM JALVEVIA_FILE")

            ' Builds a comma list of all remaining JALVEVIA_FILE columns, such as "A,B,C", which
            ' is used as both the insert and the select column list.
            For icol = 0 To mytabCOL.Columns.Count - 1
                Dim myCol As String = mytabCOL.Columns(icol).ColumnName
                Select Case myCol
                    Case "ID", "ID_USERS", "DATUM"

                    Case Else
                        myCols_JALVEVIA_FILE &= If(myCols_JALVEVIA_FILE = "", "", ",") & mytabCOL.Columns(icol).ColumnName
                End Select
            Next

            mytabCOL = Nothing


            Dim myCols_JALVEVIA_TO As String = ""
            ' ID and ID_JALVEVIA_FILE are set by the insert below. Status_Date is left out, so the copy
            ' gets the column default rather than the source value.
            Dim mytabCOL_TO As DataTable = DALLogistik.C_Data.Table(" SELECT TOP 0 * FROM JALVEVIA_TRANSPORT_ORDER")

            ' Same column list build for JALVEVIA_TRANSPORT_ORDER. Its result is used as both the
            ' insert and the select list of the order clone.
            For icol = 0 To mytabCOL_TO.Columns.Count - 1
                Dim myCol As String = mytabCOL_TO.Columns(icol).ColumnName
                Select Case myCol
                    Case "ID", "ID_JALVEVIA_FILE", "Status_Date"

                    Case Else
                        myCols_JALVEVIA_TO &= If(myCols_JALVEVIA_TO = "", "", ",") & mytabCOL_TO.Columns(icol).ColumnName
                End Select
            Next

            mytabCOL_TO = Nothing

            ' Every status entry creates its own pair of cloned rows. Three statuses give three
            ' new JALVEVIA_FILE rows and three new order rows, all copied from the same source
            ' records.
            For i As Integer = 0 To statusTo.Status.Length - 1

                Dim myStatusTO As FNDSStatus = statusTo.Status(i)

                ' Copies the source file row with the current user and GETDATE() in place of
                ' ID_USERS and DATUM. SCOPE_IDENTITY in the same batch returns the new row id.
                Dim myNewIdKopf_JALVEVIA As Integer = CInt(DALLogistik.C_Data.Table(" INSERT INTO JALVEVIA_FILE (ID_USERS, DATUM," & myCols_JALVEVIA_FILE & ") " &
                            " SELECT  " & C_LogistikDLL.ID_USER & " ID_USERS , GETDATE() DATUM , " & myCols_JALVEVIA_FILE &
                            " FROM JALVEVIA_FILE WHERE  ID=0" & myID_File & " SELECT SCOPE_IDENTITY() ").Rows(0)(0))
                ' The cloned order row is tied to the new file row by putting that file id into
                ' ID_JALVEVIA_FILE. All other non-excluded columns are taken from the source order
                ' row.
                Dim myNewIdTYP_JALVEVIA As Integer = CInt(DALLogistik.C_Data.Table(" INSERT INTO JALVEVIA_TRANSPORT_ORDER (ID_JALVEVIA_FILE," & myCols_JALVEVIA_TO & ") " &
                            " SELECT  " & myNewIdKopf_JALVEVIA & " ID_JALVEVIA_FILE  , " & myCols_JALVEVIA_TO & " FROM JALVEVIA_TRANSPORT_ORDER WHERE  ID=0" & myID_JALVEVIA_TABLE & " SELECT SCOPE_IDENTITY() ").Rows(0)(0))

                ' An empty status value writes a literal NULL, and only filled values use
                ' parameters. ID_T_JALVEVIA_STATUS is bound with CInt(StatusID), so a non-numeric
                ' status id throws an InvalidCastException before the update runs. For example,
                ' "20" is bound as 20.
                DALLogistik.C_Data.ExecuteSQL(" UPDATE JALVEVIA_TRANSPORT_ORDER SET " &
                           " Status_CreationDate =" & If(myStatusTO.CreationDate = "", "NULL", "@Status_CreationDate") &
                           " ,  Status_CreationTime =" & If(myStatusTO.CreationTime = "", "NULL", "@Status_CreationTime") &
                           " ,  StatusID =" & If(myStatusTO.StatusID = "", "NULL", "@StatusID") &
                           " ,  ID_T_JALVEVIA_STATUS =" & If(myStatusTO.StatusID = "", "NULL", "@ID_T_JALVEVIA_STATUS") &
                           " ,  StatusAdditionalInformation =" & If(myStatusTO.AdditionalInformation = "", "NULL", "@StatusAdditionalInformation") &
                           " ,  Graticule =" & If(myStatusTO.Graticule = "", "NULL", "@Graticule") &
                           " ,  XCoordinate =" & If(myStatusTO.XCoordinate = "", "NULL", "@XCoordinate") &
                           " ,  YCoordinate =" & If(myStatusTO.YCoordinate = "", "NULL", "@YCoordinate") &
                           " WHERE ID =0" & myNewIdTYP_JALVEVIA,
                                 {DALLogistik.C_Data.ParBindNVarCh("Status_CreationDate", 50, myStatusTO.CreationDate, True),
                                   DALLogistik.C_Data.ParBindNVarCh("Status_CreationTime", 50, myStatusTO.CreationTime, True),
                                   DALLogistik.C_Data.ParBindNVarCh("StatusID", 50, myStatusTO.StatusID, True),
                                   DALLogistik.C_Data.ParBindNVarCh("ID_T_JALVEVIA_STATUS", 50, If(myStatusTO.StatusID = "", 10, CInt(myStatusTO.StatusID)), True),
                                   DALLogistik.C_Data.ParBindNVarCh("StatusAdditionalInformation", 2000, myStatusTO.AdditionalInformation, True),
                                   DALLogistik.C_Data.ParBindNVarCh("Graticule", 50, myStatusTO.Graticule, True),
                                   DALLogistik.C_Data.ParBindNVarCh("XCoordinate", 50, Left(myStatusTO.XCoordinate.Replace(",", "."), 10), True),
                                   DALLogistik.C_Data.ParBindNVarCh("YCoordinate", 50, Left(myStatusTO.YCoordinate.Replace(",", "."), 10), True)}
                                 )


                ' Each child table is passed with its order foreign key column, the source order
                ' row id and the new order row id.
                CopyJALVEVIA_Tables("JALVEVIA_ADDRESS", "ID_JALVEVIA_TRANSPORT_ORDER", myID_JALVEVIA_TABLE, myNewIdTYP_JALVEVIA)
                CopyJALVEVIA_Tables("JALVEVIA_TRANSPORT", "ID_JALVEVIA_TRANSPORT_ORDER", myID_JALVEVIA_TABLE, myNewIdTYP_JALVEVIA)
                CopyJALVEVIA_Tables("JALVEVIA_PICTURE", "ID_JALVEVIA_TRANSPORT_ORDER", myID_JALVEVIA_TABLE, myNewIdTYP_JALVEVIA)
                CopyJALVEVIA_Tables("JALVEVIA_PROJECT", "ID_JALVEVIA_TRANSPORT_ORDER", myID_JALVEVIA_TABLE, myNewIdTYP_JALVEVIA)
            Next


        End If
    End Sub


    ''' <summary>
    ''' Creates or refreshes the LIEFERSCHEIN from one stored file row and note row. It returns the
    ''' LIEFERSCHEIN id, or 0 when the procedure returns no row, and it also stores that value in
    ''' ID_KOPF.
    ''' </summary>
    Public Overrides Function FillTableFromJALVEVIA(ByVal JalveviaFileID As Integer, ByVal JalveviaTableID As Integer) As Integer
        Dim IDLieferschein As Integer = 0

        Dim NewLieferschein As Boolean = True

        Dim mySP As String = ""
        mySP = C_LogistikDLL.OptionenGetText("SQLspBRIRIVO_LIEFERSCHEIN_JALVEVIA")
        ' As with the other procedure names, an empty option falls back to the built-in procedure.
        If mySP = "" Then mySP = "midetor_BRIRIVO_LIEFERSCHEIN_AUS_JALVEVIA"

        Dim myPara() As SqlParameter = {DALLogistik.C_Data.ParBindInt32("pID_JALVEVIA_FILE", JalveviaFileID),
                              DALLogistik.C_Data.ParBindInt32("pID_JALVEVIA_TABLE", JalveviaTableID),
                              DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                              DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)}

        Dim myTab As DataTable = DALLogistik.C_Data.Table(mySP, myPara)

        If myTab.Rows.Count > 0 Then
            ' The procedure returns the LIEFERSCHEIN id in the first cell.
            IDLieferschein = myTab.Rows(0)(0)
            ' IS_NEW is optional in the result. When the column is missing the note is treated as
            ' new.
            If myTab.Columns.Contains("IS_NEW") Then
                NewLieferschein = myTab.Rows(0)("IS_NEW")
            End If

            ' A new delivery number is generated only for a newly created note and only when the
            ' application runs as the service type.
            If NewLieferschein AndAlso C_LogistikDLL.ApplicationTyp = C_LogistikDLL.AppTyp.Service Then
                C_LogistikComm.generateNewLieferscheinNummer(IDLieferschein)
            End If

            '--------------------------------------------------------------------------------------
            ' Eingebaut für Reload
            Dim tabPROJ As DataTable = DALLogistik.C_Data.Table("SELECT JALVEVIA_PROJECT.ID, JALVEVIA_PROJECT.MeansOfTransportation, " &
                                                                "JALVEVIA_PROJECT.Species, " &
                                                                "JALVEVIA_PROJECT.Assortment, " &
                                                                "JALVEVIA_PROJECT.QuantityUnit , " &
                                                                "JALVEVIA_PROJECT.Quality " &
                                                                " FROM  JALVEVIA_PROJECT  " &
                                                                "  WHERE ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE =0" & JalveviaTableID)

            ' Each stored JALVEVIA_PROJECT row of this note updates only the detail rows of this
            ' LIEFERSCHEIN that carry that project's id.
            For i = 0 To tabPROJ.Rows.Count - 1
                Dim rPROJ As DataRow = tabPROJ.Rows(i)

                ' Each Find* result is pasted into the SQL as an expression inside ISNULL. When
                ' the expression yields NULL, the detail keeps its current value for that column
                ' instead of being cleared.
                DALLogistik.C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_DETAIL SET " &
                                              " ID_T_TRANSPORTMITTEL = ISNULL(" & FindTransportmittelID(rPROJ("MeansOfTransportation").ToString) & " , ID_T_TRANSPORTMITTEL) " &
                                              " ,ID_T_HOLZART = ISNULL(" & FindHolzartID(rPROJ("Species").ToString, rPROJ("Assortment").ToString, rPROJ("QuantityUnit").ToString, rPROJ("Quality").ToString) & " , ID_T_HOLZART) " &
                                              " ,ID_T_HOLZSORTE = ISNULL(" & FindHolzsorteID(rPROJ("Species").ToString, rPROJ("Assortment").ToString, rPROJ("QuantityUnit").ToString, rPROJ("Quality").ToString) & " , ID_T_HOLZSORTE) " &
                                              " ,ID_T_ME = ISNULL(" & FindEinheitID(rPROJ("Species").ToString, rPROJ("Assortment").ToString, rPROJ("QuantityUnit").ToString, rPROJ("Quality").ToString) & " , ID_T_ME) " &
                                              " ,ID_T_GKL = ISNULL(" & FindGKLID(rPROJ("Species").ToString, rPROJ("Assortment").ToString, rPROJ("QuantityUnit").ToString, rPROJ("Quality").ToString) & " , ID_T_GKL) " &
                                            " WHERE ID_LIEFERSCHEIN=0" & IDLieferschein & " AND JALVEVIA_PROJECT_ID =0" & rPROJ("ID").ToString)

            Next

        End If
        myTab = Nothing


        ' The marketing update runs only when a LIEFERSCHEIN id was returned.
        If IDLieferschein > 0 Then
            C_LogistikComm.UpdateLieferscheinVermarktung(IDLieferschein, 0)
        End If

        ID_KOPF = IDLieferschein

        Return IDLieferschein
    End Function

    ''' <summary>
    ''' For a delivery note flagged IST_VORFRACHT that has a transport order not yet referenced by
    ''' any pretransport order, this creates a follow-up transport order copied from it and sends
    ''' that order to JALVEVIA with status 10.
    ''' </summary>
    Public Function CreatePretransportation_OLD(ByVal IdLieferschen As Integer) As Integer


        Dim IDLieferschein As Integer = 0
        Dim IDTransportAuftrag As Integer = 0


        Dim myTID As Object
        Dim num As Integer
        ' The LEFT JOIN finds transport orders that already serve as the pretransport source of
        ' another order. Requiring T.ID_TRANSPORTAUFTRAG_PRETRANSP IS NULL keeps only flagged
        ' notes whose order has no such follow-up yet, so calling this twice creates at most one
        ' copy.
        Dim spData = "SELECT L.ID_TRANSPORTAUFTRAG " &
            "  FROM LIEFERSCHEIN L " &
            "  LEFT JOIN TRANSPORTAUFTRAG T ON T.ID_TRANSPORTAUFTRAG_PRETRANSP = L.ID_TRANSPORTAUFTRAG " &
            " WHERE L.ID=0" & IdLieferschen & " AND ISNULL(L.IST_VORFRACHT,0) = 1 AND L.ID_TRANSPORTAUFTRAG IS NOT NULL " &
            " AND T.ID_TRANSPORTAUFTRAG_PRETRANSP IS  NULL "

        Dim myTab As DataTable = DALLogistik.C_Data.Table(spData)

        If myTab.Rows.Count > 0 Then
            ' The "0" prefix turns an empty cell into 0 on conversion, and "0123" becomes 123.
            IDTransportAuftrag = "0" & myTab.Rows(0)("ID_TRANSPORTAUFTRAG").ToString
        End If
        myTab = Nothing

        If IDTransportAuftrag <> 0 Then

            Dim myCols_TA As String = ""

            ' Only the column names of this result are used. Its row content is ignored.
            Dim mytabCOL As DataTable = DALLogistik.C_Data.Table(" SELECT TOP 1 * FROM TRANSPORTAUFTRAG ")

            For icol = 0 To mytabCOL.Columns.Count - 1
                Dim myCol As String = mytabCOL.Columns(icol).ColumnName
                Select Case myCol
                    ' These columns are not copied from the source: identities, audit and send
                    ' dates, numbering, GUIDs, geo and map data and link columns. The new order
                    ' keeps what the insert procedure and the update below set for them.
                    Case "ID", "ROW_VERSION", "ID_ACL", "ID_TRANSPORTAUFTRAG", "ID_USERS", "DATUM_ANDERUNG", "DATUM", "ID_USERS_ANDERUNG", "ID_GEO_POSITION",
                         "DATUM_SENDEN", "NUMMER", "NUMBER_", "GUID", "GUID2", "DATUM_STORNO", "ID_USERS_STORNO", "ID_USERS_FREIGABE", "DATUM_FREIGABE",
                    "MAP", "MAP_FILE", "ID_GEO_POSITION_ROUTE", "DISTANCE_KM", "ID_TRANSPORTAUFTRAG_PRETRANSP", "ID_ANLIEFERBESTAETIGUNG", "GUID_GROUPING"


                    Case Else
                        ' Each copied column becomes an "X = T_SOURCE.X" assignment for the UPDATE
                        ' ... FROM below.
                        myCols_TA &= IIf(myCols_TA = "", "", " , ") & mytabCOL.Columns(icol).ColumnName & " = T_SOURCE." & mytabCOL.Columns(icol).ColumnName
                End Select
            Next

            mytabCOL = Nothing

            Dim StrNr As String = ""

            num = 1

            ' The follow-up number is the source number with "/" and the counter appended. With
            ' num fixed at 1, source "A100" gives "A100/1".
            Dim mysNW As DataTable = DALLogistik.C_Data.Table("SELECT NUMMER FROM TRANSPORTAUFTRAG " &
                                                                 " WHERE ID = " & IDTransportAuftrag)
            If mysNW.Rows.Count > 0 Then
                StrNr = mysNW.Rows(0)("NUMMER").ToString & "/" & num
            End If
            mysNW = Nothing

            Dim myPara() As SqlParameter = {DALLogistik.C_Data.ParBindNVarCh("pNUMMER", 50, StrNr),
                                            DALLogistik.C_Data.ParBindInt32("pNUMBER_", num),
                                            DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
                                            DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER)}
            ' The insert procedure returns the new transport order id in the first cell.
            myTID = (DALLogistik.C_Data.Table("midetor_BRIRIVO_TRANSPORTAUFTRAG_INS", myPara)).Rows(0)(0)

            ' The self-join aliases the source order as T_SOURCE, so the new row takes over every
            ' copied column. In the same statement the row is linked back to the source and given
            ' send and release dates and the releasing user.
            DALLogistik.C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG" &
                                          " SET " &
                                          " DATUM_SENDEN =GETDATE()," &
                                          " ID_TRANSPORTAUFTRAG_PRETRANSP = " & IDTransportAuftrag & "," &
                                          " DATUM_FREIGABE =GETDATE()," &
                                          " ID_USERS_FREIGABE = " & C_LogistikDLL.ID_USER & "," &
                                          myCols_TA &
                                          " FROM TRANSPORTAUFTRAG INNER JOIN TRANSPORTAUFTRAG AS T_SOURCE  " &
                                          " ON T_SOURCE.ID = 0" & IDTransportAuftrag &
                                          " WHERE TRANSPORTAUFTRAG.ID =0" & myTID)


            ' The source order is marked as a pretransport order after the copy.
            DALLogistik.C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET" &
                                       " IST_VORFRACHT =1 " &
                                       " WHERE ID =0" & IDTransportAuftrag)


            Dim GeoPosID As Integer = 0

            Dim myTab3 As DataTable = DALLogistik.C_Data.Table("SELECT  ID_GEO_POSITION FROM LIEFERSCHEIN " &
                                                                 " WHERE ID = " & IdLieferschen)
            If myTab3.Rows.Count > 0 Then
                ' A NULL geo position gives 0, and the geo copy is then skipped.
                GeoPosID = "0" & myTab3.Rows(0)("ID_GEO_POSITION").ToString
            End If
            myTab3 = Nothing
            If GeoPosID > 0 Then
                ' The note's geo position is duplicated into a new GEO_POSITION row, so the new
                ' order gets its own record instead of sharing the note's. SCOPE_IDENTITY returns
                ' the new id.
                Dim mySQLins As DataTable = DALLogistik.C_Data.Table("INSERT INTO GEO_POSITION " &
                                                                    "(ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG, GEO ) " &
                                                                    " SELECT " & C_LogistikDLL.ID_USER & "," & C_LogistikDLL.ID_USER & ",GETDATE(),GETDATE(), GEO " &
                                                                    " FROM GEO_POSITION WHERE ID = 0" & GeoPosID &
                                                                    " SELECT SCOPE_IDENTITY()")

                If mySQLins.Rows.Count > 0 Then
                    DALLogistik.C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET " &
                        "ID_GEO_POSITION =" & mySQLins.Rows(0)(0) &
                     " WHERE ID=0" & myTID)
                End If
                mySQLins = Nothing
            End If

            ' The new transport order is sent to JALVEVIA through the transport order handler, not
            ' through this class.
            Dim myJALVEVIA_TO As C_JALVEVIA_TO = New C_JALVEVIA_TO

            ' The new order is pushed to JALVEVIA with status "10".
            myJALVEVIA_TO.InsertIntoJALVEVIA(CInt(myTID), CStr(10))

        End If


        Return IDLieferschein

    End Function
    ''' <summary>
    ''' Loads the export data for a stored note and status, converts it into a JALVEVIA entity and
    ''' imports it through the file overload. The per-status duplicate check therefore also applies
    ''' here. _IdStatus must be numeric, so "10" becomes 10, and any other text throws when
    ''' converted.
    ''' </summary>
    Public Overrides Function InsertIntoJALVEVIA(ByVal _IdKopf As Integer, ByVal _IdStatus As String) As Boolean
        StrErrMessage = ""
        Dim bRet As Boolean = False
        Dim myJalveviaKopf As DataSet = GetDatasourceForJALVEVIA(_IdKopf, CInt(_IdStatus))

        If Not myJalveviaKopf Is Nothing Then
            ' GetDatasourceForJALVEVIA does not throw. It records failures in StrErrMessage and returns
            ' an empty DataSet, not Nothing. StrErrMessage is cleared at the start and checked
            ' here, and that check is what turns a load failure into an exception.
            If StrErrMessage <> "" Then
                Throw New Exception("Fehler in TDN [InsertIntoJALVEVIA]" & vbCrLf & StrErrMessage)
            End If
            Dim xL As C_LogistikDataJALVEVIA
            Try
                ' Conversion errors are rethrown with both the message and the full exception
                ' text.
                xL = C_LogistikDataJALVEVIA.CreateFromDataSet(JalveviaTyp, myJalveviaKopf)

            Catch ex As Exception
                Throw New Exception("Fehler in TDN [InsertIntoJALVEVIA]" & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString)
            End Try

            ' An exception from the file overload propagates unchanged to the caller.
            bRet = InsertIntoJALVEVIA(xL.JalveviaData)

        End If

        Return bRet
    End Function

    ''' <summary>
    ''' Fails only when the first DS entry has no delivery note. _IdKopf is not used.
    ''' </summary>
    Public Overrides Function CustomSyncJALVEVIA(ByVal fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik, ByVal _IdKopf As Integer) As Boolean
        If fileJALVEVIA.DS(0).TransportDeliveryNote Is Nothing Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs the customer update procedure for one LIEFERSCHEIN and action name. Its result table is
    ''' discarded, so the return is always True unless the call throws.
    ''' </summary>
    Public Overrides Function CustUpadteAfterImport(_IdKopf As Integer, _ActionName As String) As Boolean
        Dim bRet As Boolean = True
        Dim mySP As String = "cust_midetor_BRIRIVO_LIEFERSCHEIN_IMPORT_UPD"

        Dim pParas() As SqlParameter = {
              DALLogistik.C_Data.ParBindInt32("pID", _IdKopf),
              DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
              DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
              DALLogistik.C_Data.ParBindNVarCh("pACTION", 50, _ActionName)}
        DALLogistik.C_Data.Table(mySP, pParas)
        Return bRet
    End Function

    ''' <summary>
    ''' Loads the mail data one table per type from the mail procedure, passing the address id as
    ''' pID_ADR. Each table is named after its type.
    ''' </summary>
    Public Overrides Function GetDatasourceForEmailData(_IdKopf As Integer, _IdAdr As Integer) As DataSet
        Dim DSempty As New DataSet

        ' Quelle laden
        Dim myDS As New DataSet

        Dim mySP As String = Me.GetSP_Data_ForMail


        ' The first entry is the JALVEVIA type name, so the first table is named after it. The
        ' rest name the child sets in this fixed order.
        Dim myList As New List(Of String)({JalveviaTyp.ToString, "ADDRESS", "CERT", "TRANSPORT", "STATUS", "PROJECT", "PICTURE", "BILLINGINFORMATION", "KARTE", "STAPEL", "SIGNATURE"})

        Dim sTyp As String = ""
        Try

            For i As Integer = 0 To myList.Count - 1

                sTyp = myList(i)
                Dim sPara = {DALLogistik.C_Data.ParBindInt32("pID_KOPF", _IdKopf),
                              DALLogistik.C_Data.ParBindNVarCh("pTYP_XML", 50, sTyp),
                              DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                                 DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
                                    DALLogistik.C_Data.ParBindInt32("pID_ADR", _IdAdr)}
                ' Unlike GetDatasourceForJALVEVIA, tables are added to the result as they load. On
                ' failure the caller gets the tables loaded before the failing type, plus
                ' StrErrMessage. DOCUMENT is not in this list.
                Dim myTable As DataTable = DALLogistik.C_Data.Table(mySP, sPara)
                ' Naming each table after its type makes the tables addressable by name in the
                ' returned DataSet.
                myTable.TableName = sTyp
                myDS.Tables.Add(myTable)
            Next

        Catch ex As Exception
            StrErrMessage = "Fehler in Lieferschein Datenquelle XML  " & vbCrLf _
                                      & "Storage procedure: " & mySP & vbCrLf &
                                      "Param : " & sTyp & vbCrLf & vbCrLf & ex.Message

        End Try


        Return myDS
    End Function

    ''' <summary>
    ''' Loads the export data set from the data procedure, one call per type, with the status id
    ''' passed as pSTATUS_ID. Each table is named after its type.
    ''' </summary>
    Public Overrides Function GetDatasourceForJALVEVIA(_IdKopf As Integer, _IdStatus As Integer) As DataSet
        Dim myRet As DataSet = New DataSet

        ' Quelle laden
        Dim mySP As String = Me.GetSP_Data

        Dim DSempty As New DataSet
        ' The first entry is the name of the JALVEVIA type set in the constructor. The data procedure
        ' picks its result set by this name.
        Dim myListofSP = New List(Of String)({JalveviaTyp.ToString, "ADDRESS", "CERT", "TRANSPORT", "STATUS", "PROJECT", "PICTURE", "BILLINGINFORMATION", "KARTE", "STAPEL", "SIGNATURE", "DOCUMENT"})

        Dim sTyp As String = ""
        Try

            ' Tables are collected in DSempty and published only after all twelve have loaded, so
            ' any failure returns the empty DataSet.
            For i As Integer = 0 To myListofSP.Count - 1

                sTyp = myListofSP(i)
                Dim sPara = {DALLogistik.C_Data.ParBindInt32("pID_KOPF", _IdKopf),
                              DALLogistik.C_Data.ParBindNVarCh("pTYP_XML", 50, sTyp),
                              DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                                 DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
                                    DALLogistik.C_Data.ParBindInt32("pSTATUS_ID", _IdStatus)}


                Dim myTable As DataTable = DALLogistik.C_Data.Table(mySP, sPara)
                myTable.TableName = sTyp
                DSempty.Tables.Add(myTable)
            Next

            ' Reached only when every type loaded, making the result all-or-nothing.
            myRet = DSempty

        Catch ex As Exception
            StrErrMessage = "Fehler in Lieferschein Datenquelle JALVEVIA  " & vbCrLf _
                                      & "Storage procedure: " & mySP & vbCrLf &
                                      "Param : " & sTyp & vbCrLf & vbCrLf & ex.Message

        End Try

        Return myRet
    End Function

    ''' <summary>
    ''' Instance entry point that renders the report with address id 0.
    ''' </summary>
    Public Overrides Function GenerateReport(ID_Kopf As Integer, ByRef strTemplate As String) As DevExpress.XtraReports.UI.XtraReport
        Return GenerateReport(ID_Kopf, 0, strTemplate)
    End Function

    ''' <summary>
    ''' Builds the LIEFERSCHEIN report for a given note and address using the note's client address
    ''' id.
    ''' </summary>
    Public Shared Overloads Function GenerateReport(ID_Kopf As Integer, ID_Adr As Integer, ByRef strTemplate As String) As DevExpress.XtraReports.UI.XtraReport
        Dim tmpMandantID As Integer = GetMandantId(ID_Kopf)

        ' A template path that is empty or points to a missing file is cleared. Because the
        ' parameter is ByRef, the caller sees the cleared value, and the report receives "".
        If strTemplate = "" Or Not System.IO.File.Exists(strTemplate) Then strTemplate = ""
        Dim myRep = New R_BririvoLI(strTemplate, ID_Kopf, tmpMandantID, ID_Adr)
        Return myRep
    End Function
    ''' <summary>
    ''' Instance entry point that exports the PDF with address id 0.
    ''' </summary>
    Public Overloads Overrides Function GenerateReportPDF(ID_Kopf As Integer, ByRef strTemplate As String, exportDirectory As String) As String
        Return GenerateReportPDF(ID_Kopf, 0, strTemplate, exportDirectory)
    End Function

    ''' <summary>
    ''' Exports the report to PDF in exportDirectory and returns the full path, or "" when the
    ''' directory does not exist or no file appears after the export.
    ''' </summary>
    Public Overloads Function GenerateReportPDF(ID_Kopf As Integer, ID_Adr As Integer, ByRef strTemplate As String, exportDirectory As String) As String
        Dim sRetFileName As String = ""
        If System.IO.Directory.Exists(exportDirectory) Then
            Using myRep As DevExpress.XtraReports.UI.XtraReport = C_JALVEVIA_TDN.GenerateReport(ID_Kopf, ID_Adr, strTemplate)
                ' Illegal file name characters are replaced with "_" before the name is combined
                ' with the directory.
                Dim sFile As String = Me.GetFileName(ID_Kopf, "pdf")
                sFile = c_format.replaceIlegallCharFilename(sFile, "_")
                Dim sFileToSave As String = IO.Path.Combine(exportDirectory, sFile)

                myRep.ExportToPdf(sFileToSave)
                If System.IO.File.Exists(sFileToSave) Then
                    sRetFileName = sFileToSave
                    Return sRetFileName
                End If
            End Using
            sRetFileName = ""
        End If
        Return sRetFileName
    End Function

    ''' <summary>
    ''' Inserts every stack of the first DS entry under the given note row id. Nothing is written
    ''' when there is no delivery note or the stack list is null or empty.
    ''' </summary>
    Private Shared Sub InsertJALVEVIA_Stapel(ByVal fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik, ByVal TableID As Integer)
        Dim arrStapels As New List(Of FNDSStapel)

        Dim jalveviaData As EntityJALVEVIA.FNDS = fileJALVEVIA.DS(0)

        If jalveviaData.TransportDeliveryNote Is Nothing Then
        Else
            If Not jalveviaData.Stapels Is Nothing Then arrStapels = jalveviaData.Stapels.ToList()
            If arrStapels.Count > 0 Then
                For i As Integer = 0 To arrStapels.Count - 1
                    Dim stp As FNDSStapel = arrStapels(i)

                    ' Commas become dots and missing values become "", so a width of "1,20" is
                    ' passed on as "1.20".
                    Dim myBreite As String = If(String.IsNullOrEmpty(stp.Breite), "", stp.Breite.Replace(",", "."))
                    Dim myHohe As String = If(String.IsNullOrEmpty(stp.Hohe), "", stp.Hohe.Replace(",", "."))
                    Dim myLange As String = If(String.IsNullOrEmpty(stp.Lange), "", stp.Lange.Replace(",", "."))


                    ' The dimensions are formatted into the statement text by the ToSQL extension,
                    ' while GUID and NUMMER are parameters. A stack without a GUID gets a new
                    ' random one, and one without a number gets its 1-based position, so the third
                    ' such stack is numbered "3".
                    DALLogistik.C_Data.ExecuteSQL("INSERT JALVEVIA_TRANSPORT_DELIVERY_NOTE_STAPEL " &
                                                    "(ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE, GUID, NUMMER, BREITE,HOHE,LANGE) " &
                                                    "VALUES " &
                                                     String.Format(" ( {0}, @GUID,@NUMMER,{1},{2},{3} )",
                                                                                  TableID,
                                                                                    myBreite.ToSQL(),
                                                                                    myHohe.ToSQL(),
                                                                                    myLange.ToSQL()),
                                                  {DALLogistik.C_Data.ParBindNVarCh("GUID", 50, If(String.IsNullOrEmpty(stp.GUID), Guid.NewGuid.ToString(), stp.GUID)),
                                                   DALLogistik.C_Data.ParBindNVarCh("NUMMER", 50, If(String.IsNullOrEmpty(stp.Nummer), CStr(i + 1), stp.Nummer))})

                Next

            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns the client address id of a LIEFERSCHEIN, or 0 when the note has none or does not
    ''' exist.
    ''' </summary>
    Private Shared Function GetMandantId(_IDKopf As Integer) As Integer
        Dim mandantId As Integer = 0
        ' The client address is the first non-null ID_ADR along the note's ACL levels 0 to 4. For
        ' example, when ACL0 has no address and ACL1 does, ACL1's address is used.
        Dim myTab As DataTable = DALLogistik.C_Data.Table("SELECT " &
                                                      "  ADR_MANDANT.ID AS ID_ADR_MANDANT  " &
                                                      "  FROM LIEFERSCHEIN  " &
                                                      " LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR  " &
                                                      "  FROM LIEFERSCHEIN L_TEMP " &
                                                      " LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID " &
                                                      " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
                                                      " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
                                                       " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
                                                       " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
                                                       " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
                                                       " WHERE L_TEMP.ID = LIEFERSCHEIN.ID) " &
                                                      " WHERE LIEFERSCHEIN.ID = 0" & _IDKopf)

        If myTab.Rows.Count > 0 Then
            ' A NULL address id from the LEFT JOIN becomes 0 rather than raising a cast error.
            mandantId = If(IsDBNull(myTab.Rows(0)("ID_ADR_MANDANT")), 0, myTab.Rows(0)("ID_ADR_MANDANT"))
        End If


        Return mandantId
    End Function
End Class
