' Stores, reloads and reports acceptance notes for the JALVEVIA exchange, on top of
' C_JALVEVIABase. Incoming files go through the file-based InsertIntoJALVEVIA, which writes one
' JALVEVIA_FILE row and one note row for each new status. It leaves the last IDs in
' ID_JALVEVIA_File and ID_JALVEVIA_TABLE, the same pair FillTableFromJALVEVIA takes to create the
' local note and patch its detail rows. Going the other way, GetDatasourceForJALVEVIA collects one
' table per section, and the integer-keyed InsertIntoJALVEVIA rebuilds a file object from them and
' sends it back through the file-based overload. State is shared through inherited members such as
' ID_KOPF, StrErrMessage, StatusID and List_ID_JALVEVIA_File, which the methods set for later
' calls.
Imports Microsoft.Data.SqlClient
Imports SoltaRo.DALLogistik
Imports SoltaRo.DALLogistik.C_Data
Public Class C_JALVEVIA_AN
    Inherits C_JALVEVIABase
    ''' <summary>
    ''' Name of the procedure that returns note data section by section. The option SQLspJALVEVIA_AN
    ''' overrides it, and an empty option falls back to the built-in name. GetDatasourceForJALVEVIA
    ''' reads it on each call.
    ''' </summary>
    Public Overrides ReadOnly Property GetSP_Data As String
        Get
            Dim ret = C_LogistikDLL.OptionenGetText("SQLspJALVEVIA_AN")
            If ret = "" Then
                ret = "midetor_BRIRIVO_JALVEVIA_ACCEPTANCE_NOTE_DATA_SEL"
            End If
            Return ret
        End Get
    End Property
    ''' <summary>
    ''' Uses the same fallback rule as GetSP_Data under the option SQLspJALVEVIA_AN_MAIL.
    ''' GetDatasourceForEmailData reads it.
    ''' </summary>
    Public Overrides ReadOnly Property GetSP_Data_ForMail As String
        Get

            Dim ret = C_LogistikDLL.OptionenGetText("SQLspJALVEVIA_AN_MAIL")
            If ret = "" Then
                ret = "midetor_BRIRIVO_JALVEVIA_ACCEPTANCE_NOTE_MAIL_DATA_SEL"
            End If
            Return ret
        End Get
    End Property
    Sub New()
        ' JalveviaTyp feeds several places: its ToString is the first section name in both
        ' data-source methods, its Table is sent as pTABLE on file insert, and CreateFromDataSet
        ' receives it.
        JalveviaTyp = JalveviaType.Annahmeschein
    End Sub
    ''' <summary>
    ''' Resolves the local note only from the GUID of the first DS entry. Any further entries are
    ''' not looked at.
    ''' </summary>
    Public Overrides Function GetKopfID(ByVal fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Integer

        Return GetKopfIDByGUID(fileJALVEVIA.DS(0).AcceptanceNote.GUID)
    End Function
    Public Overrides Function GetKopfID(ByVal _ID_JALVEVIA_FILE As Integer) As Integer
        Dim res As Integer
        ' Reads the note ID linked to the file row; the ORDER BY has no effect on a lookup by the
        ' ID key.
        Dim strSQL = "SELECT ID_ANNAHMESCHEIN FROM JALVEVIA_FILE where ID =@ID ORDER BY ID DESC"

        Dim dt = C_Data.Table(strSQL, {ParBindInt32("ID", _ID_JALVEVIA_FILE)}, False)
        If dt.Rows.Count > 0 Then
            ' The "0" prefix turns DBNull into "0", so an unlinked file yields 0 just like a
            ' missing file row. For example, DBNull gives "0" → 0, and 42 gives "042" → 42.
            res = ("0" & dt.Rows(0)(0))
        Else
            dt = Nothing
            res = 0
        End If

        Return res
    End Function
    ''' <summary>
    ''' Returns True when no non-failed file that is linked to a note already holds a note row with
    ''' the same GUID, status date, status time and StatusID. Empty values are matched with IS NULL
    ''' instead of a parameter, so an empty StatusID only matches rows whose StatusID is NULL.
    ''' </summary>
    Protected Overrides Function CheckUnq_JALVEVIA_DATA(jalveviaData As EntityJALVEVIA.FNDS, jalveviaStatus As EntityJALVEVIA.FNDSStatus) As Boolean
        Dim strSQL As String
        Dim dt As DataTable

        strSQL = " SELECT COUNT(JALVEVIA_DATA.ID) CNT" & _
                 "   FROM JALVEVIA_FILE " & _
                 " LEFT JOIN JALVEVIA_ACCEPTANCE_NOTE JALVEVIA_DATA ON JALVEVIA_DATA.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " & _
                 " WHERE JALVEVIA_DATA.GUID " & If(jalveviaData.AcceptanceNote.GUID = "", " IS NULL", " = @GUID") & _
                 " AND JALVEVIA_DATA.Status_CreationDate " & If(jalveviaStatus.CreationDate = "", " IS NULL", " = @Status_CreationDate") & _
                 " AND  JALVEVIA_DATA.Status_CreationTime " & If(jalveviaStatus.CreationTime = "", " IS NULL", " = @Status_CreationTime") & _
                 " AND  JALVEVIA_DATA.StatusID  " & If(jalveviaStatus.StatusID = "", " IS NULL", " = @StatusID") & _
                 " AND  JALVEVIA_FILE.ID_ANNAHMESCHEIN IS NOT NULL " & _
                 " AND ISNULL(JALVEVIA_FILE.POST_PRUF_TYPE, '') <> 'FEHLER'"
        ' All four parameters are always bound, including those the query text leaves out because
        ' their value was empty.
        dt = C_Data.Table(strSQL, {ParBindNVarCh("GUID", 100, jalveviaData.AcceptanceNote.GUID), ParBindNVarCh("Status_CreationDate", 100, jalveviaStatus.CreationDate), ParBindNVarCh("Status_CreationTime", 100, jalveviaStatus.CreationTime), ParBindNVarCh("StatusID", 100, jalveviaStatus.StatusID)}, False)
        ' COUNT always returns exactly one row, so Rows(0) exists, and the "0" prefix guards the
        ' conversion.
        Dim res As Boolean = CInt("0" & dt.Rows(0)("CNT").ToString) = 0
        dt = Nothing
        Return res
    End Function
    ''' <summary>
    ''' Imports one parsed file but only reads DS(0). Exceptions are caught and reported through
    ''' StrErrMessage and a False result. Statuses handled before the failure are not undone here.
    ''' </summary>
    Public Overrides Function InsertIntoJALVEVIA(fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Boolean
        Dim IdJALVEVIA_File As Integer = 0
        Dim IdJALVEVIA_Data As Integer = 0
        Dim jalveviaData As EntityJALVEVIA.FNDS = fileJALVEVIA.DS(0)

        Dim strSQL As String
        Dim objID
        Dim importOk As Boolean = True
        Try
            ' Each status of the note gets its own JALVEVIA_FILE row and note row. Statuses already
            ' stored are skipped, so a file that repeats known statuses inserts nothing.
            For n As Integer = 0 To jalveviaData.Status.Length - 1 'an mehrere status denken
                If CheckUnq_JALVEVIA_DATA(jalveviaData, jalveviaData.Status(n)) Then
                    strSQL = "midetor_BRIRIVO_JALVEVIA_FILE_INS"
                    ' The file procedure returns the new JALVEVIA_FILE ID in the first cell. An
                    ' empty Filename is replaced by the note number plus ".xml", so note 4711 is
                    ' stored as 4711.xml.
                    objID = C_Data.Table(strSQL, {ParBindNVarCh("Filename", 100, If(fileJALVEVIA.Filename = "", jalveviaData.AcceptanceNote.AcceptanceNoteNumber & ".xml", fileJALVEVIA.Filename)), ParBindNVarCh("VersionID", 30, fileJALVEVIA.VersionID), ParBindNVarCh("Language", 3, fileJALVEVIA.Language), ParBindDateTime("DATUM", Date.Now), ParBindNVarCh("OrgRoot", 3, fileJALVEVIA.OrgRoot), ParBindNVarCh("DEVICE_ID", 50, fileJALVEVIA.App_DEVICE_ID, True), ParBindNVarCh("DEVICE_MODEL", 50, fileJALVEVIA.App_DEVICE_MODEL, True), ParBindNVarCh("DEVICE_NAME", 50, fileJALVEVIA.App_DEVICE_NAME, True), ParBindNVarCh("DEVICE_MANUFACTURER", 50, fileJALVEVIA.App_DEVICE_MANUFACTURER, True), ParBindNVarCh("APP_VERSION", 50, fileJALVEVIA.App_Version, True), ParBindNVarCh("pTABLE", 50, JalveviaTyp.Table, True), ParBindNVarCh("pJALVEVIA_GUID", 50, jalveviaData.AcceptanceNote.GUID, True), ParBindNVarCh("pSOURCE_TYPE", 50, C_LogistikDLL.ApplicationTypName, True), ParBindInt32("ID_USERS", C_LogistikDLL.ID_USER)}).Rows(0)(0)
                    IdJALVEVIA_File = objID
                    ' IdJALVEVIA_File is overwritten for each status, while this list keeps every
                    ' file row created.
                    List_ID_JALVEVIA_File.Add(objID)
                    strSQL = "midetor_BRIRIVO_JALVEVIA_ACCEPTANCE_NOTE_INS"
                    ' Coordinates get a dot as decimal separator and are cut to 10 characters,
                    ' e.g. "12,3456789012" becomes "12.3456789". StatusID is sent both as StatusID
                    ' and as ID_T_JALVEVIA_STATUS.
                    IdJALVEVIA_Data = C_Data.Table(strSQL, {ParBindInt32("ID_JALVEVIA_FILE", objID), ParBindNVarCh("AcceptanceNoteNumber", 50, jalveviaData.AcceptanceNote.AcceptanceNoteNumber, True), ParBindNVarCh("GUID", 50, jalveviaData.AcceptanceNote.GUID, True), ParBindNVarCh("GUID2", 50, jalveviaData.AcceptanceNote.GUID2, True), ParBindNVarCh("CreationDate", 10, jalveviaData.AcceptanceNote.CreationDate, True), ParBindNVarCh("CreationTime", 10, jalveviaData.AcceptanceNote.CreationTime, True), ParBindNVarCh("Quantity", 20, jalveviaData.AcceptanceNote.Quantity, True), ParBindNVarCh("QuantityUnit", 10, jalveviaData.AcceptanceNote.QuantityUnit, True), ParBindNVarCh("ForestTerritory", 50, jalveviaData.AcceptanceNote.ForestTerritory, True), ParBindNVarCh("AdditionalInformation", 2000, jalveviaData.AcceptanceNote.AdditionalInformation, True), ParBindNVarCh("Origin", 20, jalveviaData.AcceptanceNote.Origin, True), ParBindNVarCh("ClearingUnit", 20, jalveviaData.AcceptanceNote.ClearingUnit, True), ParBindNVarCh("NumberOfLoadingPoints", 10, jalveviaData.AcceptanceNote.NumberOfLoadingPoints, True), ParBindNVarCh("SnowChains", 1, jalveviaData.AcceptanceNote.SnowChains, True), ParBindNVarCh("PreTransportation", 1, jalveviaData.AcceptanceNote.PreTransportation, True), ParBindNVarCh("DeliveryReaction", 1, jalveviaData.AcceptanceNote.DeliveryReaction, True), ParBindNVarCh("CustomersContractNumber", 50, jalveviaData.AcceptanceNote.CustomersContractNumber, True), ParBindNVarCh("SuppliersContractNumber", 50, jalveviaData.AcceptanceNote.SuppliersContractNumber, True), ParBindNVarCh("SuppliersInformationNumber", 50, jalveviaData.AcceptanceNote.SuppliersInformationNumber, True), ParBindNVarCh("DeliveryConfirmationNumber", 50, jalveviaData.AcceptanceNote.DeliveryConfirmationNumber, True), ParBindNVarCh("TransportPurchaseRequisitionNumber", 50, jalveviaData.AcceptanceNote.TransportPurchaseRequisitionNumber, True), ParBindNVarCh("SupplierDeliveryNumber ", 50, jalveviaData.AcceptanceNote.SupplierDeliveryNumber, True), ParBindNVarCh("TransportOrderNumber", 50, jalveviaData.AcceptanceNote.TransportOrderNumber, True), ParBindNVarCh("TransportOrderGUID", 50, jalveviaData.AcceptanceNote.TransportOrderGUID, True), ParBindNVarCh("TransportOrderGUID2", 50, jalveviaData.AcceptanceNote.TransportOrderGUID2, True), ParBindNVarCh("TransportDeliveryNumber", 50, jalveviaData.AcceptanceNote.TransportDeliveryNumber, True), ParBindNVarCh("TransportDeliveryNoteGUID", 50, jalveviaData.AcceptanceNote.TransportDeliveryNoteGUID, True), ParBindNVarCh("TransportDeliveryNoteGUID2", 50, jalveviaData.AcceptanceNote.TransportDeliveryNoteGUID2, True), ParBindNVarCh("Status_CreationDate", 10, jalveviaData.Status(n).CreationDate, True), ParBindNVarCh("Status_CreationTime", 10, jalveviaData.Status(n).CreationTime, True), ParBindNVarCh("StatusID", 10, jalveviaData.Status(n).StatusID, True), ParBindNVarCh("ID_T_JALVEVIA_STATUS", 10, jalveviaData.Status(n).StatusID, True), ParBindNVarCh("StatusAdditionalInformation", 2000, jalveviaData.Status(n).AdditionalInformation, True), ParBindNVarCh("XCoordinate", 10, Left(jalveviaData.Status(n).XCoordinate.Replace(",", "."), 10), True), ParBindNVarCh("YCoordinate", 10, Left(jalveviaData.Status(n).YCoordinate.Replace(",", "."), 10), True), ParBindNVarCh("Graticule", 10, jalveviaData.Status(n).Graticule, True), ParBindNVarCh("UA_ID", 50, jalveviaData.AcceptanceNote.UA_ID, True), ParBindNVarCh("FUHR_ID", 50, jalveviaData.AcceptanceNote.FUHR_ID, True), ParBindNVarCh("MESS_DAT", 50, jalveviaData.AcceptanceNote.MESS_DATUM, True), ParBindNVarCh("MESS_TIME_IN", 50, jalveviaData.AcceptanceNote.MESS_TIME_IN, True), ParBindNVarCh("MESS_TIME_OUT", 50, jalveviaData.AcceptanceNote.MESS_TIME_OUT, True), ParBindNVarCh("KU_UEBRNR_ID", 50, jalveviaData.AcceptanceNote.KU_UEBRNR_ID, True), ParBindNVarCh("FUHR_BRUTTO", 50, jalveviaData.AcceptanceNote.FUHR_BRUTTO, True), ParBindNVarCh("FUHR_TARA", 50, jalveviaData.AcceptanceNote.FUHR_TARA, True), ParBindNVarCh("FUHR_NETTO", 50, jalveviaData.AcceptanceNote.FUHR_NETTO, True), ParBindNVarCh("EH_GES_MENGE", 50, jalveviaData.AcceptanceNote.EH_GES_MENGE, True), ParBindNVarCh("EINGABE_BRUTTO", 50, jalveviaData.AcceptanceNote.EINGABE_BRUTTO, True), ParBindNVarCh("EINGABE_TARA", 50, jalveviaData.AcceptanceNote.EINGABE_TARA, True)}).Rows(0)(0)
                    ' StatusID is set to the current status before InsertJALVEVIA_DATA runs with
                    ' the new note row ID.
                    StatusID = jalveviaData.Status(n).StatusID
                    InsertJALVEVIA_DATA(fileJALVEVIA, IdJALVEVIA_Data)
                    ' Looked up after the inserts. When a local note with this GUID exists, the
                    ' new file row is linked to it; otherwise ID_ANNAHMESCHEIN keeps whatever the
                    ' insert left.
                    ID_KOPF = GetKopfIDByGUID(jalveviaData.AcceptanceNote.GUID)

                    ' ID_KOPF erfasst um Post Update im Zuweisungsmodus durchzuführen
                    If ID_KOPF > 0 Then C_Data.ExecuteSQL("UPDATE JALVEVIA_FILE SET  ID_ANNAHMESCHEIN =" & ID_KOPF & " WHERE ID=0" & IdJALVEVIA_File)
                End If

            Next
        Catch ex As Exception
            StrErrMessage = "Fehler in AN [InsertIntoJALVEVIA]" & vbCrLf & ex.Message
            importOk = False
        End Try

        ' These hold the IDs from the last inserted status. They are 0 when every status was a
        ' duplicate, and then the function returns False, as it does when an insert failed.
        ID_JALVEVIA_File = IdJALVEVIA_File
        ID_JALVEVIA_TABLE = IdJALVEVIA_Data
        Return importOk AndAlso IdJALVEVIA_File <> 0
    End Function
    ''' <summary>
    ''' Re-imports a stored note for one status. It loads the sections, builds a file object with
    ''' CreateFromDataSet and hands it to the file-based overload, so the same duplicate check and
    ''' inserts apply. Errors in loading or building are raised as exceptions, while failed inserts
    ''' come back as False.
    ''' </summary>
    Public Overrides Function InsertIntoJALVEVIA(_IdKopf As Integer, _IdStatus As String) As Boolean
        ' Cleared here because GetDatasourceForJALVEVIA reports failure only through StrErrMessage. It
        ' returns an empty DataSet, never Nothing.
        StrErrMessage = ""
        Dim res As Boolean = False
        Dim datas As DataSet = GetDatasourceForJALVEVIA(_IdKopf, _IdStatus)

        If Not datas Is Nothing Then
            If Not StrErrMessage = "" Then
                Throw New Exception("Fehler in Annahmeschein [InsertIntoJALVEVIA]" & vbCrLf & StrErrMessage)
            End If
            Dim JALVEVIAObject As C_LogistikDataJALVEVIA
            Try
                JALVEVIAObject = C_LogistikDataJALVEVIA.CreateFromDataSet(JalveviaTyp, datas)
            Catch ex As Exception
                ' The rethrown message carries both the message and the full exception text,
                ' including the stack trace.
                Throw New Exception("Fehler in Annahmeschein [InsertIntoJALVEVIA]" & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString)
            End Try


            res = InsertIntoJALVEVIA(JALVEVIAObject.JalveviaData)

        End If
        Return res
    End Function

    ''' <summary>
    ''' Does no work and always reports success.
    ''' </summary>
    Public Overrides Function CustomSyncJALVEVIA(fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik, _IdKopf As Integer) As Boolean

        Return True
    End Function
    ''' <summary>
    ''' Runs the customer update procedure with the note ID, the current user and ACL, and the
    ''' action name. The procedure's result is not read, and the method returns True whenever the
    ''' call comes back.
    ''' </summary>
    Public Overrides Function CustUpadteAfterImport(_IdKopf As Integer, _ActionName As String) As Boolean
        Dim res As Boolean = True
        Dim strSQL As String = "cust_midetor_BRIRIVO_ANNAHMESCHEIN_IMPORT_UPD"
        C_Data.Table(strSQL, {ParBindInt32("pID", _IdKopf), ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER), ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL), ParBindNVarCh("pACTION", 50, _ActionName)})
        Return res
    End Function


    ''' <summary>
    ''' Creates the local note from a stored file row and note row through a procedure whose first
    ''' cell is the new note ID. When the procedure returns no rows, no detail updates run, and both
    ''' the result and ID_KOPF are 0.
    ''' </summary>
    Public Overrides Function FillTableFromJALVEVIA(ByVal JalveviaFileID As Integer, ByVal JalveviaTableID As Integer) As Integer
        Dim ID_PurchInv As Integer = 0
        Dim strSQL As String
        'Fülle JALVEVIA Tabelle mit Daten aus JALVEVIA_FILE 
        strSQL = "midetor_BRIRIVO_ANNAHMESCHEIN_AUS_JALVEVIA"
        Dim dt As DataTable = C_Data.Table(strSQL, {ParBindInt32("pID_JALVEVIA_FILE", JalveviaFileID), ParBindInt32("pID_JALVEVIA_TABLE", JalveviaTableID), ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER), ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)})
        If dt.Rows.Count > 0 Then
            ID_PurchInv = dt.Rows(0)(0)
            ' Project rows are selected by the note row ID, not by the file ID. The "0" prefix
            ' keeps the SQL valid, so ID 15 becomes "=015".
            Dim dtProject As DataTable =
                C_Data.Table(
                    "SELECT JALVEVIA_PROJECT.ID," &
                    " JALVEVIA_PROJECT.MeansOfTransportation, " &
                    " JALVEVIA_PROJECT.Species, " &
                    " JALVEVIA_PROJECT.Assortment, " &
                    " JALVEVIA_PROJECT.QuantityUnit , " &
                    " JALVEVIA_PROJECT.Quality " &
                    " FROM  JALVEVIA_PROJECT   " &
                    " WHERE ID_JALVEVIA_ACCEPTANCE_NOTE =0" & JalveviaTableID)
            ' Each JALVEVIA_PROJECT row of the note updates the detail rows created from it. Transport,
            ' species, grade and unit codes are translated to local IDs.
            For Each drvw As DataRow In dtProject.Rows
                ' Each lookup result is wrapped in ISNULL, so a NULL result keeps the column's
                ' current value. Only detail rows of this note that carry this project's ID are
                ' changed.
                C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN_DETAIL SET " &
                                  " ID_T_TRANSPORTMITTEL = ISNULL(" & FindTransportmittelID(drvw("MeansOfTransportation").ToString) & " , ID_T_TRANSPORTMITTEL) " &
                                  " ,ID_T_HOLZART = ISNULL(" & FindHolzartID(drvw("Species").ToString, drvw("Assortment").ToString, drvw("QuantityUnit").ToString, drvw("Quality").ToString) & " , ID_T_HOLZART) " &
                                  " ,ID_T_HOLZSORTE = ISNULL(" & FindHolzsorteID(drvw("Species").ToString, drvw("Assortment").ToString, drvw("QuantityUnit").ToString, drvw("Quality").ToString) & " , ID_T_HOLZSORTE) " &
                                  " ,ID_T_ME = ISNULL(" & FindEinheitID(drvw("Species").ToString, drvw("Assortment").ToString, drvw("QuantityUnit").ToString, drvw("Quality").ToString) & " , ID_T_ME) " &
                                  " WHERE ID_ANNAHMESCHEIN=0" & ID_PurchInv & " AND JALVEVIA_PROJECT_ID =0" & drvw("ID").ToString)
            Next
        End If
        dt = Nothing
        ' ID_KOPF is set even when nothing was created, and is then 0.
        ID_KOPF = ID_PurchInv
        Return ID_PurchInv
    End Function
    ''' <summary>
    ''' Builds one table per section from the mail procedure, passing the address ID where
    ''' GetDatasourceForJALVEVIA passes a status ID. On error it returns an empty DataSet and
    ''' records the failing section in StrErrMessage, so callers must check StrErrMessage to tell
    ''' failure from no data.
    ''' </summary>
    Public Overrides Function GetDatasourceForEmailData(ByVal _IdKopf As Integer, ByVal _IdAdr As Integer) As DataSet
        Dim DS As New DataSet
        Dim dsTemp As New DataSet
        Dim strSQL As String = GetSP_Data_ForMail
        ' This list matches the JALVEVIA list without "DOCUMENT". Each name is sent as pTYP_XML, so the
        ' procedure runs once per table.
        Dim tableNames As New List(Of String) From {JalveviaTyp.ToString, "ADDRESS", "CERT", "TRANSPORT", "STATUS", "PROJECT", "PICTURE", "BILLINGINFORMATION", "KARTE"}
        Dim param As String = ""
        Try
            For i As Integer = 0 To tableNames.Count - 1
                param = tableNames(i)
                Dim dt As DataTable = C_Data.Table(strSQL, {ParBindInt32("pID_KOPF", _IdKopf), ParBindNVarCh("pTYP_XML", 50, param), ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER), ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL), ParBindInt32("pID_ADR", _IdAdr)})
                ' Each table is named after the section sent in pTYP_XML, so sections can be found
                ' by name in the result.
                dt.TableName = param
                dsTemp.Tables.Add(dt)
            Next
        Catch ex As Exception
            StrErrMessage = "Fehler in Annahmeschein Datenquelle XML  " & vbCrLf &
                "Storage procedure: " & strSQL & vbCrLf &
                "Param : " & param & vbCrLf & vbCrLf &
                ex.Message
            ' Tables already added to dsTemp are dropped, because the empty DS is returned
            ' instead.
            Return DS
        End Try
        DS = dsTemp
        Return DS
    End Function
    ''' <summary>
    ''' Same loop as the mail variant, but with the procedure named by GetSP_Data, pSTATUS_ID for
    ''' each section and an extra DOCUMENT section at the end.
    ''' </summary>
    Public Overrides Function GetDatasourceForJALVEVIA(ByVal _IdKopf As Integer, ByVal _IdStatus As Integer) As DataSet
        Dim DS As New DataSet

        Dim strSQL As String = GetSP_Data
        Dim dsTemp As New DataSet
        ' The first table is named after JalveviaTyp, which the constructor sets to Annahmeschein.
        Dim tableNames As New List(Of String) From {JalveviaTyp.ToString, "ADDRESS", "CERT", "TRANSPORT", "STATUS", "PROJECT", "PICTURE", "BILLINGINFORMATION", "KARTE", "DOCUMENT"}
        Dim param As String = ""
        Try
            For i As Integer = 0 To tableNames.Count - 1
                param = tableNames(i)
                Dim dt As DataTable = C_Data.Table(strSQL, {ParBindInt32("pID_KOPF", _IdKopf), ParBindNVarCh("pTYP_XML", 50, param), ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER), ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL), ParBindInt32("pSTATUS_ID", _IdStatus)})
                dt.TableName = param
                dsTemp.Tables.Add(dt)
            Next
        Catch ex As Exception
            ' On failure an empty DataSet is returned, not a partial one. InsertIntoJALVEVIA detects
            ' this through StrErrMessage.
            StrErrMessage = "Fehler in Annahmeschein Datenquelle JALVEVIA  " & vbCrLf &
                "Storage procedure: " & strSQL & vbCrLf &
                "Param : " & param & vbCrLf & vbCrLf &
                ex.Message
            Return DS
        End Try
        DS = dsTemp
        Return DS
    End Function

    ''' <summary>
    ''' Resolves the client address of the note and builds the DevExpress report from it. An empty
    ''' or missing template path is reset to "" through the ByRef parameter, so both the caller and
    ''' R_LgsaANH receive "".
    ''' </summary>
    Public Overrides Function GenerateReport(ID_Kopf As Integer, ByRef strTemplate As String) As DevExpress.XtraReports.UI.XtraReport


        Dim mandant_id = GetMandantId(ID_Kopf)
        ' Or evaluates both sides, so File.Exists also runs on an empty path, where it returns
        ' False.
        If strTemplate = "" Or Not IO.File.Exists(strTemplate) Then
            strTemplate = ""
        End If

        Dim ret As DevExpress.XtraReports.UI.XtraReport = New ObtaTro.R_LgsaANH(strTemplate, ID_Kopf, mandant_id)
        Return ret
    End Function

    ''' <summary>
    ''' Writes the report as a PDF into an existing directory. It returns the full path, or "" when
    ''' the directory is missing or no file exists after the export.
    ''' </summary>
    Public Overrides Function GenerateReportPDF(ID_Kopf As Integer, ByRef strTemplate As String, exportDirectory As String) As String
        Dim ret As String = ""
        ' X Xor True equals Not X, so this returns "" when the directory does not exist.
        If IO.Directory.Exists(exportDirectory) Xor True Then Return ""

        ' Using disposes the report after the export, including when ExportToPdf throws.
        Using report As DevExpress.XtraReports.UI.XtraReport = GenerateReport(ID_Kopf, strTemplate)
            Dim file As String = GetFileName(ID_Kopf, "pdf")
            ' The generated name goes through replaceIlegallCharFilename with "_" before it is
            ' joined to the directory.
            file = CalbeTra.c_format.replaceIlegallCharFilename(file, "_")
            Dim fullFilePath = System.IO.Path.Combine(exportDirectory, file)
            report.ExportToPdf(fullFilePath)
            If IO.File.Exists(fullFilePath) Then
                ret = fullFilePath
            Else
                ret = ""
            End If
        End Using

        Return ret
    End Function
    ''' <summary>
    ''' Finds the client address of a note through its ACL. The subquery follows ID_ACL_0 to
    ''' ID_ACL_4 of the note's ACL row and takes the first non-null ID_ADR in that order: if level 0
    ''' has none and level 1 has address 7, the result is 7. Returns 0 when the note is missing or
    ''' no level has an address.
    ''' </summary>
    Private Shared Function GetMandantId(_IDKopf As Integer) As Integer
        Dim ret As Integer = 0
        Dim dt = C_Data.Table("SELECT  " &
                              " ADR_MANDANT.ID AS ID_ADR_MANDANT   " &
                              " FROM ANNAHMESCHEIN  " &
                              " LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT" &
                              " ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR   " &
                              " FROM ANNAHMESCHEIN L_TEMP " &
                              " LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID " &
                              " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
                              " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
                              " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
                              " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
                              " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
                              " WHERE L_TEMP.ID = ANNAHMESCHEIN.ID) " &
                              " WHERE ANNAHMESCHEIN.ID = 0" & _IDKopf)
        If dt.Rows.Count > 0 Then
            ' The LEFT JOIN yields DBNull when no address matches, and that is mapped to 0.
            ret = If(IsDBNull(dt.Rows(0)("ID_ADR_MANDANT")), 0, dt.Rows(0)("ID_ADR_MANDANT"))
        End If
        Return ret
    End Function
End Class
