' Provides shared database routines for the logistics module: reading the latest JALVEVIA message
' status of a document, copying transport-order JALVEVIA data and delivery notes for sub-freight,
' creating pre-transport orders and delivery confirmations, filling billing rows, filling mail
' texts and generating document numbers. Most routines compose SQL text and run it through
' DALLogistik.C_Data. Many copies read a table's column names at run time and leave out identity,
' audit and explicitly set columns, so new columns are carried along without code changes. Several
' paths end by recording a JALVEVIA entry, and C_GenNr needs gen before Check, which writes the
' counter.
Imports Microsoft.Data.SqlClient
Imports CalbeTra
Imports SoltaRo.EntityJALVEVIA

''' <summary>
''' Shared helpers for JALVEVIA message status, copies of transport orders and delivery notes,
''' billing-data filling, e-mail texts and number generation.
''' </summary>
Public Class C_LogistikComm

    ''' <summary>
    ''' The constructor is private, so code outside the class cannot create an instance and the
    ''' members are reached through the class name.
    ''' </summary>
    Private Sub New()
        'Helper Class
    End Sub

    ''' <summary>
    ''' Returns the status of the most recent JALVEVIA message for the document. It is 10 when the type
    ''' is not handled or no message exists. It is 30 when the document has a cancellation date,
    ''' whatever the message status. Otherwise it is ID_T_JALVEVIA_STATUS of the message with the highest
    ''' ID, where a null status reads as 0.
    ''' </summary>
    Public Shared Function GetLastStatusID(pID_Kopf As Integer, jalveviaTyp As JalveviaType) As Integer
        ' 10 is the result whenever no message row is read. Because of the inner joins, a document
        ' without any JALVEVIA message returns 10 even when it is cancelled, since the
        ' cancellation date is only seen through a returned row.
        Dim defaultID As Integer = 10  'Create
        Dim SQL As String = ""
        Select Case jalveviaTyp
            Case JalveviaType.Lieferschein, JalveviaType.Lieferantenleiferschien
                ' Each supported type reads its own header table and message table through
                ' JALVEVIA_FILE, and Lieferantenleiferschien shares the delivery-note tables with
                ' Lieferschein. The ID is appended after a literal 0, so 57 becomes 057, which SQL
                ' Server still reads as 57. DATUM_STORNO repeats on every joined row, and ORDER BY
                ' FT.ID DESC puts the newest message first.
                SQL = "" &
                    "SELECT  FT.ID_T_JALVEVIA_STATUS, T.DATUM_STORNO " &
                    "from LIEFERSCHEIN T " &
                    "INNER JOIN JALVEVIA_FILE F ON F.ID_LIEFERSCHEIN = T.ID " &
                    "INNER JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE FT ON FT.ID_JALVEVIA_FILE = F.ID " &
                    "where T.ID = 0" & pID_Kopf & " " &
                    "ORDER BY FT.ID DESC"
            Case JalveviaType.Anlieferung
                SQL = "" &
                    "SELECT  FT.ID_T_JALVEVIA_STATUS, T.DATUM_STORNO " &
                    "from ANLIEFERBESTAETIGUNG T " &
                    "INNER JOIN JALVEVIA_FILE F ON F.ID_ANLIEFERBESTAETIGUNG = T.ID " &
                    "INNER JOIN JALVEVIA_DELIVERY_CONFIRMATION FT ON FT.ID_JALVEVIA_FILE = F.ID " &
                    "where T.ID = 0" & pID_Kopf & " " &
                    "ORDER BY FT.ID DESC"
            Case JalveviaType.Transport
                SQL = "" &
                    "SELECT  FT.ID_T_JALVEVIA_STATUS, T.DATUM_STORNO " &
                    "from TRANSPORTAUFTRAG T " &
                    "INNER JOIN JALVEVIA_FILE F ON F.ID_TRANSPORTAUFTRAG = T.ID " &
                    "INNER JOIN JALVEVIA_TRANSPORT_ORDER FT ON FT.ID_JALVEVIA_FILE = F.ID " &
                    "where T.ID = 0" & pID_Kopf & " " &
                    "ORDER BY FT.ID DESC"
            Case JalveviaType.Bereitstellungsmeldung
                SQL = "" &
                    "SELECT  FT.ID_T_JALVEVIA_STATUS, T.DATUM_STORNO " &
                    "from BEREITSMELDUNG T " &
                    "INNER JOIN JALVEVIA_FILE F ON F.ID_BEREITSMELDUNG = T.ID " &
                    "INNER JOIN JALVEVIA_SUPPLY_INFORMATION_NOTE FT ON FT.ID_JALVEVIA_FILE = F.ID " &
                    "where T.ID = 0" & pID_Kopf & " " &
                    "ORDER BY FT.ID DESC"
            Case JalveviaType.Annahmeschein
                SQL = "" &
                    "SELECT  FT.ID_T_JALVEVIA_STATUS, T.DATUM_STORNO " &
                    "from ANNAHMESCHEIN T " &
                    "INNER JOIN JALVEVIA_FILE F ON F.ID_ANNAHMESCHEIN = T.ID " &
                    "INNER JOIN JALVEVIA_ACCEPTANCE_NOTE FT ON FT.ID_JALVEVIA_FILE = F.ID " &
                    "where T.ID = 0" & pID_Kopf & " " &
                    "ORDER BY FT.ID DESC"
        End Select

        ' A type without a case leaves SQL empty and never reaches the database.
        If SQL = "" Then Return defaultID

        ' Only the first row is read, and because of the descending order that is the message with
        ' the highest ID.
        Dim t As DataTable = DALLogistik.C_Data.Table(SQL)
        If t.Rows.Count > 0 Then
            If t.Rows(0)("DATUM_STORNO").ToString <> "" Then
                defaultID = 30
            Else
                ' Prefixing 0 turns a NULL status, read as empty text, into 0, and a status of 20
                ' into 020, which CInt reads as 20.
                defaultID = CInt("0" & t.Rows(0)("ID_T_JALVEVIA_STATUS").ToString)
            End If
        End If
        t = Nothing

        Return defaultID
    End Function

    ''' <summary>
    ''' True when at least one JALVEVIA message row exists for the document. Types not handled return
    ''' False without a query.
    ''' </summary>
    Public Shared Function HasJalveviaEntry(pID_Kopf As Integer, jalveviaTyp As JalveviaType) As Boolean

        Dim SQL As String = ""

        Select Case jalveviaTyp
            Case JalveviaType.Lieferschein, JalveviaType.Lieferantenleiferschien
                ' COUNT without GROUP BY returns exactly one row even when no message exists, so
                ' the Rows(0) read at the end finds a row holding 0 or more.
                SQL = "" &
                    "SELECT COUNT(FT.ID) CNT " &
                    "from LIEFERSCHEIN T " &
                    "INNER JOIN JALVEVIA_FILE F ON F.ID_LIEFERSCHEIN = T.ID " &
                    "INNER JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE FT ON FT.ID_JALVEVIA_FILE = F.ID " &
                    "where T.ID = 0" & pID_Kopf
            Case JalveviaType.Anlieferung
                SQL = "" &
                    "SELECT COUNT(FT.ID) CNT " &
                    "from ANLIEFERBESTAETIGUNG T " &
                    "INNER JOIN JALVEVIA_FILE F ON F.ID_ANLIEFERBESTAETIGUNG = T.ID " &
                    "INNER JOIN JALVEVIA_DELIVERY_CONFIRMATION FT ON FT.ID_JALVEVIA_FILE = F.ID " &
                    "where T.ID = 0" & pID_Kopf
            Case JalveviaType.Transport
                SQL = "" &
                    "SELECT COUNT(FT.ID) CNT " &
                    "from TRANSPORTAUFTRAG T " &
                    "INNER JOIN JALVEVIA_FILE F ON F.ID_TRANSPORTAUFTRAG = T.ID " &
                    "INNER JOIN JALVEVIA_TRANSPORT_ORDER FT ON FT.ID_JALVEVIA_FILE = F.ID " &
                    "where T.ID = 0" & pID_Kopf
            Case JalveviaType.Bereitstellungsmeldung
                SQL = "" &
                    "SELECT COUNT(FT.ID) CNT " &
                    "from BEREITSMELDUNG T " &
                    "INNER JOIN JALVEVIA_FILE F ON F.ID_BEREITSMELDUNG = T.ID " &
                    "INNER JOIN JALVEVIA_SUPPLY_INFORMATION_NOTE FT ON FT.ID_JALVEVIA_FILE = F.ID " &
                    "where T.ID = 0" & pID_Kopf
            Case JalveviaType.Annahmeschein
                SQL = "" &
                    "SELECT COUNT(FT.ID) CNT " &
                    "from ANNAHMESCHEIN T " &
                    "INNER JOIN JALVEVIA_FILE F ON F.ID_ANNAHMESCHEIN = T.ID " &
                    "INNER JOIN JALVEVIA_ACCEPTANCE_NOTE FT ON FT.ID_JALVEVIA_FILE = F.ID " &
                    "where T.ID = 0" & pID_Kopf
        End Select

        If SQL = "" Then
            Return False
        End If

        Dim t As DataTable = DALLogistik.C_Data.Table(SQL)
        ' A count of 3 becomes 03 and then 3, giving True, and a count of 0 gives False.
        Return CInt("0" & t.Rows(0)("CNT").ToString) > 0

    End Function

    ''' <summary>
    ''' For a transport order that names an original order for sub-freight, mirrors each status of
    ''' the first DS element onto that original. Per status, the latest JALVEVIA_FILE and latest
    ''' JALVEVIA_TRANSPORT_ORDER of this transport are copied under the original order, and the status
    ''' fields are then overwritten. Returns the original order's ID, or 0 when ID_Transport is 0 or
    ''' no original is set.
    ''' </summary>
    Public Shared Function SubTransport(ID_Transport As Integer, fileJALVEVIA As EntityJALVEVIA.XmlFNLogistik) As Integer
        Dim ID_TransportSubFracht As Integer = 0
        ' An ID of 0 stops before any query, so no JALVEVIA rows are created.
        If ID_Transport = 0 Then Return ID_TransportSubFracht

        Dim ID_TransportAuftrag_ORIG As Integer = 0
        ' The original order comes from ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT. A NULL value
        ' reads as empty text and leaves the ID at 0, which skips the whole copy and returns 0.
        Dim tDataTable As DataTable = DALLogistik.C_Data.Table("SELECT TRANSPORTAUFTRAG.ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT " &
                                            " FROM TRANSPORTAUFTRAG " &
                                            " WHERE TRANSPORTAUFTRAG.ID = 0" & ID_Transport)
        If tDataTable.Rows.Count > 0 AndAlso tDataTable.Rows(0)("ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT").ToString <> "" Then
            ID_TransportAuftrag_ORIG = CInt(tDataTable.Rows(0)("ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT").ToString)
        End If
        tDataTable = Nothing

        If ID_TransportAuftrag_ORIG <> 0 Then

            ' -------------------------------------------------------    
            ' read informations from Jalvevia Order to copy into sub-order
            ' -------------------------------------------------------    

            Dim objStatusSubRoot = fileJALVEVIA.DS(0)
            ' These are the source file ID and the source order ID. Both stay 0 when nothing is
            ' found, and the inserts below then select no row.
            Dim ID_T_JALVEVIA_FILE As Integer = 0
            Dim ID_JALVEVIA_TRANSPORT_ORDER As Integer = 0

            ' MAX(ID) picks the most recent JALVEVIA file of this transport. Its latest transport order
            ' is picked the same way below.
            Dim dtJalveviaFile As DataTable = DALLogistik.C_Data.Table("SELECT  MAX(ID) ID_JALVEVIA_FILE from JALVEVIA_FILE where ID_TRANSPORTAUFTRAG =" & ID_Transport)
            If dtJalveviaFile.Rows.Count > 0 Then
                ' MAX over no rows still returns one row with NULL, which the 0 prefix reads as 0.
                ID_T_JALVEVIA_FILE = CInt("0" & dtJalveviaFile.Rows(0)("ID_JALVEVIA_FILE").ToString)
            End If
            dtJalveviaFile = Nothing

            ' Without a source file the filter becomes =00, which matches no order, so the order
            ' ID stays 0 as well.
            Dim dtJalveviaOrder As DataTable = DALLogistik.C_Data.Table("SELECT  MAX(ID) ID from JALVEVIA_TRANSPORT_ORDER where ID_JALVEVIA_FILE =0" & ID_T_JALVEVIA_FILE)
            If dtJalveviaOrder.Rows.Count > 0 Then
                ID_JALVEVIA_TRANSPORT_ORDER = CInt("0" & dtJalveviaOrder.Rows(0)("ID").ToString)
            End If
            dtJalveviaOrder = Nothing

            ' One helper instance serves the child-table copies of every status entry.
            Dim u As New C_JALVEVIA_TO

            '-----------------------------------------------
            'read Columns from JALVEVIA_FILE
            '-----------------------------------------------
            Dim columns_JalveviaFile As String = ""
            ' TOP 0 returns no data but the full column schema, so the list follows the live
            ' table. ID, ID_USERS, DATUM and ID_TRANSPORTAUFTRAG are left out because the INSERT
            ' below sets them itself: the original order, the current user and the server time.
            Dim dt_JalveviaFile As DataTable = DALLogistik.C_Data.Table(" SELECT TOP 0 * FROM JALVEVIA_FILE")
            For k As Integer = 0 To dt_JalveviaFile.Columns.Count - 1
                Dim ColumnName As String = dt_JalveviaFile.Columns(k).ColumnName
                If ColumnName <> "ID" AndAlso
                    ColumnName <> "ID_USERS" AndAlso
                    ColumnName <> "DATUM" AndAlso
                    ColumnName <> "ID_TRANSPORTAUFTRAG" Then
                    ' Names are joined with a comma between them and none in front, so columns A,
                    ' B and C give A,B,C, ready for both the column list and the SELECT list.
                    columns_JalveviaFile = columns_JalveviaFile & If(columns_JalveviaFile = "", "", ",") & dt_JalveviaFile.Columns(k).ColumnName
                End If
            Next
            dt_JalveviaFile = Nothing

            '-------------------------------------------------- 
            'read Columns from sub-Transport - JalveviaTransportOrder
            '-------------------------------------------------- 
            Dim columns_Order As String = ""
            ' The same schema read is done for the transport-order table, giving the columns
            ' copied from the latest order row.
            Dim dt_Order As DataTable = DALLogistik.C_Data.Table(" SELECT TOP 0 * FROM JALVEVIA_TRANSPORT_ORDER")
            For k As Integer = 0 To dt_Order.Columns.Count - 1
                Dim ColumnName As String = dt_Order.Columns(k).ColumnName
                ' ID_JALVEVIA_FILE is set to the new file and ID is the identity. Status_Date and
                ' GUID_GROUPING are not carried into the copy.
                If ColumnName <> "ID" AndAlso
                    ColumnName <> "ID_JALVEVIA_FILE" AndAlso
                    ColumnName <> "Status_Date" AndAlso
                    ColumnName <> "GUID_GROUPING" Then
                    columns_Order = columns_Order & If(columns_Order = "", "", ",") & dt_Order.Columns(k).ColumnName
                End If
            Next
            dt_Order = Nothing

            ' Creates one new JALVEVIA_FILE and JALVEVIA_TRANSPORT_ORDER pair per status entry, each copied
            ' from the same source rows. The new IDs are read with SCOPE_IDENTITY() in the same batch
            ' as each insert, and a status entry is skipped when an insert adds no row.
            For Each statusSub In objStatusSubRoot.Status
                '--------------
                'insert of new JALVEVIA_FILE
                '--------------
                Dim newFileID As Object = DALLogistik.C_Data.Table(" INSERT INTO JALVEVIA_FILE (ID_TRANSPORTAUFTRAG, ID_USERS, DATUM," & columns_JalveviaFile & ") " &
                                                                     " SELECT  " & ID_TransportAuftrag_ORIG & "ID_TRANSPORTAUFTRAG , " &
                                                                     C_LogistikDLL.ID_USER & " ID_USERS , GETDATE() DATUM , " & columns_JalveviaFile &
                                                                     " FROM JALVEVIA_FILE" &
                                                                     " WHERE  ID=0" & ID_T_JALVEVIA_FILE &
                                                                     " SELECT SCOPE_IDENTITY() ").Rows(0).Item(0)
                ' Table returns the result of the trailing SELECT SCOPE_IDENTITY(). It is NULL
                ' when the source file ID matched no row, and then this status entry is skipped
                ' with nothing written.
                If IsDBNull(newFileID) Then Continue For
                Dim newID_T_JALVEVIA_FILE = CInt(newFileID)


                '--------------
                'insert of new JALVEVIA_TRANSPORT_ORDER
                '--------------
                Dim newOrderID As Object = DALLogistik.C_Data.Table(" INSERT INTO JALVEVIA_TRANSPORT_ORDER (ID_JALVEVIA_FILE," & columns_Order & ") " &
                                                                              " SELECT TOP 1  " & newID_T_JALVEVIA_FILE & " ID_JALVEVIA_FILE  , " & columns_Order &
                                                                              " FROM JALVEVIA_TRANSPORT_ORDER" &
                                                                              " WHERE  ID =" & ID_JALVEVIA_TRANSPORT_ORDER &
                                                                              " SELECT SCOPE_IDENTITY() ").Rows(0).Item(0)
                ' The order copy is keyed to the new file. It likewise yields NULL when the source
                ' order ID is 0 or no longer exists, and the file row inserted just before then
                ' stays without an order.
                If IsDBNull(newOrderID) Then Continue For
                ' The new order ID is the target of the status UPDATE that follows and the
                ' destination key for the four child-table copies.
                Dim newID_JALVEVIA_TRANSPORT_ORDER = CInt(newOrderID)

                ' Empty status fields are written as NULL, not as empty text. Coordinates have
                ' commas replaced by dots and are cut to 10 characters, so "47,12345678" becomes
                ' "47.1234567". ID_T_JALVEVIA_STATUS takes StatusID as a number, so a non-numeric
                ' StatusID makes CInt throw.
                DALLogistik.C_Data.ExecuteSQL(" UPDATE JALVEVIA_TRANSPORT_ORDER" &
                         " SET  Status_CreationDate =" & If(statusSub.CreationDate = "", "NULL", "@Status_CreationDate") &
                         " ,  Status_CreationTime =" & If(statusSub.CreationTime = "", "NULL", "@Status_CreationTime") &
                         " ,  StatusID =" & If(statusSub.StatusID = "", "NULL", "@StatusID") &
                         " ,  ID_T_JALVEVIA_STATUS =" & If(statusSub.StatusID = "", "NULL", "@ID_T_JALVEVIA_STATUS") &
                         " ,  StatusAdditionalInformation =" & If(statusSub.AdditionalInformation = "", "NULL", "@StatusAdditionalInformation") &
                         " ,  Graticule =" & If(statusSub.Graticule = "", "NULL", "@Graticule") &
                         " ,  XCoordinate =" & If(statusSub.XCoordinate = "", "NULL", "@XCoordinate") &
                         " ,  YCoordinate =" & If(statusSub.YCoordinate = "", "NULL", "@YCoordinate") &
                         " WHERE ID =0" & newID_JALVEVIA_TRANSPORT_ORDER,
                         DALLogistik.C_Data.ParBindNVarCh("Status_CreationDate", 50, statusSub.CreationDate, True),
                         DALLogistik.C_Data.ParBindNVarCh("Status_CreationTime", 50, statusSub.CreationTime, True),
                         DALLogistik.C_Data.ParBindNVarCh("StatusID", 50, statusSub.StatusID, True),
                         DALLogistik.C_Data.ParBindNVarCh("ID_T_JALVEVIA_STATUS", 50, CStr(If(statusSub.StatusID = "", 10, CInt(statusSub.StatusID))), True),
                         DALLogistik.C_Data.ParBindNVarCh("StatusAdditionalInformation", 2000, statusSub.AdditionalInformation, True),
                         DALLogistik.C_Data.ParBindNVarCh("Graticule", 50, statusSub.Graticule, True),
                         DALLogistik.C_Data.ParBindNVarCh("XCoordinate", 50, Left(statusSub.XCoordinate.Replace(",", "."), 10), True),
                         DALLogistik.C_Data.ParBindNVarCh("YCoordinate", 50, Left(statusSub.YCoordinate.Replace(",", "."), 10), True))

                ' Each call passes a child table, its key column, the source order ID and the new
                ' order ID. The source ID is the same for every status entry, so every new order
                ' is paired with that one source order.
                u.CopyJALVEVIA_Tables("JALVEVIA_ADDRESS", "ID_JALVEVIA_TRANSPORT_ORDER", ID_JALVEVIA_TRANSPORT_ORDER, newID_JALVEVIA_TRANSPORT_ORDER)
                u.CopyJALVEVIA_Tables("JALVEVIA_TRANSPORT", "ID_JALVEVIA_TRANSPORT_ORDER", ID_JALVEVIA_TRANSPORT_ORDER, newID_JALVEVIA_TRANSPORT_ORDER)
                u.CopyJALVEVIA_Tables("JALVEVIA_PICTURE", "ID_JALVEVIA_TRANSPORT_ORDER", ID_JALVEVIA_TRANSPORT_ORDER, newID_JALVEVIA_TRANSPORT_ORDER)
                u.CopyJALVEVIA_Tables("JALVEVIA_PROJECT", "ID_JALVEVIA_TRANSPORT_ORDER", ID_JALVEVIA_TRANSPORT_ORDER, newID_JALVEVIA_TRANSPORT_ORDER)

            Next

            ' The value returned is the original order's ID, not an ID of the new JALVEVIA rows.
            ID_TransportSubFracht = ID_TransportAuftrag_ORIG

        End If

        Return ID_TransportSubFracht
    End Function

    ''' <summary>
    ''' Erstellt ein Subfrachtauftrag zu Einem Lieferschein
    ''' Wenn im Auftrag ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT gefüllt ist und Lieferschein der Vorfrachtauftrag zugeordnet ist, 
    ''' soll beim Lieferschein ein Subfrachtauftrag erzeugt werden
    ''' </summary>
    Public Shared Function SubLieferscheintTransport(ID_Lieferschein As Integer) As Integer

        ' This is the status passed to the JALVEVIA entry at the end: 20 when the sub-freight note
        ' already existed, 10 when it is created in this call.
        Dim defaultID As Integer = 20 'Updated

        Dim tDataTable As DataTable

        Dim ID_TransportAuftrag_ORIG As Integer = 0
        Dim ID_LieferscheinSubFracht_ORIG As Integer = 0
        Dim NUMMER_Lieferschee As String = ""
        ' The LEFT JOIN keeps the note even when it has no transport order, but the original-order
        ' column is then NULL and the method returns 0 below. The source note's NUMMER is kept for
        ' the project numbers of copied details.
        tDataTable = DALLogistik.C_Data.Table("SELECT TA.ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT, LIEFERSCHEIN.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT, LIEFERSCHEIN.NUMMER " &
                                            " FROM LIEFERSCHEIN " &
                                            " LEFT JOIN TRANSPORTAUFTRAG TA ON TA.ID=LIEFERSCHEIN.ID_TRANSPORTAUFTRAG " &
                                            " WHERE LIEFERSCHEIN.ID = 0" & ID_Lieferschein)
        If tDataTable.Rows.Count > 0 AndAlso tDataTable.Rows(0)("ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT").ToString <> "" Then
            ID_TransportAuftrag_ORIG = CInt(tDataTable.Rows(0)("ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT").ToString)
            ' A NULL link reads as 0 and means no sub-freight note exists yet, which leads to
            ' creating one.
            ID_LieferscheinSubFracht_ORIG = CInt("0" & tDataTable.Rows(0)("ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT").ToString)
            NUMMER_Lieferschee = tDataTable.Rows(0)("NUMMER").ToString
        End If
        tDataTable = Nothing

        If ID_TransportAuftrag_ORIG = 0 Then Return 0

        '--------------
        'insert or update von Transportauftrag (Subfrachtauftrag)
        '--------------
        Dim columnsLief As New List(Of String)
        ' TOP 1 * supplies the column names. The excluded columns are identity, row version,
        ' audit, release, cancellation, GUID, map and template fields, and the geo position. Also
        ' excluded are the transport and address columns that the UPDATE below takes from the
        ' original order or the current ACL. NUMMER is not excluded, so the sub-freight note
        ' receives the source note's number.
        tDataTable = DALLogistik.C_Data.Table(" SELECT TOP 1 * FROM LIEFERSCHEIN ")
        For i As Integer = 0 To tDataTable.Columns.Count - 1
            Dim ColumnName As String = tDataTable.Columns(i).ColumnName
            Select Case ColumnName
                Case "ID",
                     "ROW_VERSION",
                     "ID_ACL",
                     "ID_TRANSPORTAUFTRAG",
                     "ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT",
                     "DATUM_LIEFERSCHEIN",
                     "ID_USERS",
                     "DATUM_ANDERUNG",
                     "DATUM",
                     "ID_USERS_ANDERUNG",
                     "ID_GEO_POSITION",
                     "DATUM_SENDEN",
                     "GUID",
                     "GUID2",
                     "DATUM_STORNO",
                     "ID_USERS_STORNO",
                     "ID_USERS_FREIGABE",
                     "DATUM_FREIGABE",
                     "DATUM_ABGESCHLOSSEN",
                     "ID_USERS_ABGESCHLOSSEN",
                     "MAP",
                     "MAP_FILE",
                     "GUID_GROUPING",
                     "IST_VORLAGE",
                     "GUID_LADUNG",
                     "ID_ADR_FAHRER",
                     "ID_ADR_TRANSPORTER",
                     "ID_ADR_LOGISTIKKOORDINATOR",
                     "ID_ADR_ERSTELLER",
                     "ADR_TRANSPORTER_KURZBEZEICHNUNG"
                Case Else
                    columnsLief.Add(tDataTable.Columns(i).ColumnName)
            End Select
        Next
        tDataTable = Nothing

        Dim ID_GEO_POSITION As Integer = 0
        ' ID_GEO_POSITION is excluded from the column copy. The source's geo row is therefore read
        ' here and cloned further down, giving the sub-freight note its own GEO_POSITION row.
        tDataTable = DALLogistik.C_Data.Table("SELECT ID_GEO_POSITION FROM LIEFERSCHEIN  WHERE ID = " & ID_Lieferschein)
        If tDataTable.Rows.Count > 0 AndAlso tDataTable.Rows(0)("ID_GEO_POSITION").ToString <> "" Then
            ID_GEO_POSITION = CInt(tDataTable.Rows(0)("ID_GEO_POSITION").ToString)
        End If
        tDataTable = Nothing

        Dim strColumnsLief As String = ""
        For i As Integer = 0 To columnsLief.Count - 1
            ' Each entry becomes COL = T_SOURCE.COL, joined by commas, for example A = T_SOURCE.A
            ' , B = T_SOURCE.B. T_SOURCE is the alias of the source note in the UPDATE.
            strColumnsLief = strColumnsLief & IIf(strColumnsLief = "", "", " , ") & columnsLief(i) & " = T_SOURCE." & columnsLief(i)
        Next

        ' There is no sub-freight note yet, so the insert procedure creates a note for the current
        ' ACL and user and returns its ID in the first cell.
        If ID_LieferscheinSubFracht_ORIG = 0 Then
            '--------------
            'insert von Lieferschein (Subfracht)
            '--------------
            Dim spName = "wfp_BRIRIVO_LIEFERSCHEIN_INS"

            Dim pars() As SqlParameter = {
                DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
                DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                DALLogistik.C_Data.ParBindInt32("pID_USERS_ANDERUNG", C_LogistikDLL.ID_USER)
            }
            ID_LieferscheinSubFracht_ORIG = CInt(DALLogistik.C_Data.Table(spName, pars).Rows(0).Item(0))

            ' Storing the new ID on the source note makes later calls take the update path instead
            ' of creating another note.
            DALLogistik.C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET " &
                                " ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT =" & ID_LieferscheinSubFracht_ORIG &
                                " WHERE LIEFERSCHEIN.ID =0" & ID_Lieferschein)
            defaultID = 10 'Create

        End If

        '--------------
        'Update vom Lieferschein (Subfracht)
        '--------------
        DALLogistik.C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET " &
                                strColumnsLief &
                        " ,ID_TRANSPORTAUFTRAG =" & ID_TransportAuftrag_ORIG &
                        " , ID_ADR_LOGISTIKKOORDINATOR = TRANSPORTAUFTRAG.ID_ADR_LOGISTIKKOORDINATOR  " &
                        " , ID_ADR_TRANSPORTER = TRANSPORTAUFTRAG.ID_ADR_TRANSPORTER  " &
                        " , ADR_TRANSPORTER_KURZBEZEICHNUNG = ADR_TRANSPORTER.KURZBEZEICHNUNG  " &
                        " , ID_ADR_ERSTELLER = ( SELECT TOP 1  ACL.ID_ADR " &
                        " FROM ACL WHERE " &
                        " ACL.ID =" & C_LogistikDLL.ID_ACL &
                        " )  " &
                        " , DATUM_LIEFERSCHEIN = GETDATE() " &
                        " FROM LIEFERSCHEIN INNER JOIN LIEFERSCHEIN AS T_SOURCE  " &
                        " ON T_SOURCE.ID = 0" & ID_Lieferschein &
                        " LEFT JOIN TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID=0" & ID_TransportAuftrag_ORIG &
                        " LEFT JOIN ADR ADR_TRANSPORTER ON ADR_TRANSPORTER.ID = TRANSPORTAUFTRAG.ID_ADR_TRANSPORTER " &
                        " WHERE LIEFERSCHEIN.ID =0" & ID_LieferscheinSubFracht_ORIG)

        ' By here the sub-freight note carries the copied source columns and the original
        ' transport order. It also has that order's coordinator, transporter and transporter short
        ' name, the address of the current ACL as creator, and the server time as
        ' DATUM_LIEFERSCHEIN.
        Dim tDT As DataTable
        ' The geo row is copied, and OUTPUT INSERTED.ID returns the new key. Without a source geo
        ' position, or when the source row is gone, the sub-freight note keeps whatever
        ' ID_GEO_POSITION it had.
        If ID_GEO_POSITION > 0 Then
            tDT = DALLogistik.C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG, GEO ) " &
                        " OUTPUT INSERTED.ID " &
                        " SELECT " & C_LogistikDLL.ID_USER & "," & C_LogistikDLL.ID_USER & ",GETDATE(),GETDATE(), GEO  FROM GEO_POSITION WHERE ID = 0" & ID_GEO_POSITION)
            If tDT.Rows.Count > 0 Then
                DALLogistik.C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_GEO_POSITION =" & tDT.Rows(0)(0) & " WHERE ID=0" & ID_LieferscheinSubFracht_ORIG)
            End If

            tDT = Nothing
        End If

        '--------------
        'insert or update von LIEFERSCHEIN_WAREN (Subfrachtauftrag)
        '--------------
        columnsLief = New List(Of String)
        ' The goods columns leave out identity, audit, the parent link, ORDNUNG and the
        ' ID_RECH_WAREN link, which are either set in the copy or not carried.
        tDataTable = DALLogistik.C_Data.Table("SELECT TOP 1 * FROM LIEFERSCHEIN_WAREN")
        For i As Integer = 0 To tDataTable.Columns.Count - 1
            Dim ColumnName As String = tDataTable.Columns(i).ColumnName
            Select Case ColumnName
                Case "ID",
                     "ID_ACL",
                     "ID_USERS",
                     "DATUM_ANDERUNG",
                     "DATUM",
                     "ID_USERS_ANDERUNG",
                     "ID_LIEFERSCHEIN",
                     "ORDNUNG",
                     "ID_RECH_WAREN"
                Case Else
                    columnsLief.Add(tDataTable.Columns(i).ColumnName)
            End Select
        Next
        ' The sub-freight note's goods are deleted and re-inserted in one batch, so they are
        ' replaced on every call rather than merged. ORDNUNG is renumbered as text by source ID,
        ' so source goods with IDs 80, 95 and 120 become 1, 2 and 3.
        tDataTable = Nothing
        '--------------
        DALLogistik.C_Data.ExecuteSQL(" DELETE FROM LIEFERSCHEIN_WAREN WHERE ID_LIEFERSCHEIN =0" & ID_LieferscheinSubFracht_ORIG &
                           " INSERT INTO LIEFERSCHEIN_WAREN (ID_LIEFERSCHEIN,ID_ACL,ID_USERS, ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG,ORDNUNG, " & Join(columnsLief.ToArray, ",") & ") " &
                           " SELECT " & ID_LieferscheinSubFracht_ORIG & "," & C_LogistikDLL.ID_ACL & "," & C_LogistikDLL.ID_USER & "," & C_LogistikDLL.ID_USER & ", GETDATE(), GETDATE() ," &
                           " CONVERT( NVARCHAR(10), row_number() OVER ( ORDER BY ID  )) , " &
                           Join(columnsLief.ToArray, ",") &
                           " FROM LIEFERSCHEIN_WAREN WHERE ID_LIEFERSCHEIN=0" & ID_Lieferschein)


        ' Detail rows are copied only when this call created the note. On later calls the header
        ' and goods are refreshed, but the existing details of the sub-freight note stay as they
        ' are.
        If defaultID = 10 Then
            '--------------
            'insert or update von LIEFERSCHEIN_DETAIL (Subfrachtauftrag)
            '--------------
            columnsLief = New List(Of String)
            ' PROJEKT_NUMMER is written explicitly below, and JALVEVIA_PROJECT_ID is not carried
            ' into the copy.
            tDataTable = DALLogistik.C_Data.Table("SELECT TOP 1 * FROM LIEFERSCHEIN_DETAIL")
            For i As Integer = 0 To tDataTable.Columns.Count - 1
                Dim ColumnName As String = tDataTable.Columns(i).ColumnName

                Select Case ColumnName
                    Case "ID",
                         "ID_ACL",
                         "ID_USERS",
                         "DATUM_ANDERUNG",
                         "DATUM",
                         "ID_USERS_ANDERUNG",
                         "ID_LIEFERSCHEIN",
                         "ORDNUNG",
                         "JALVEVIA_PROJECT_ID",
                         "PROJEKT_NUMMER"
                    Case Else
                        columnsLief.Add(tDataTable.Columns(i).ColumnName)
                End Select
            Next
            tDataTable = Nothing

            ' The source detail IDs come back without an ORDER BY, so the positions given to the
            ' copies follow the order the server returns.
            Dim dTable As DataTable = DALLogistik.C_Data.Table("SELECT  ID FROM LIEFERSCHEIN_DETAIL WHERE ID_LIEFERSCHEIN=0" & ID_Lieferschein)
            If dTable.Rows.Count > 0 Then
                ' insert only free fields:
                ' ----------------------------------------------------------------
                Dim lstFree As New List(Of String)
                ' Free-field and billing columns are read once, before the loop, and reused for
                ' every detail.
                Dim dTableFree As DataTable = DALLogistik.C_Data.Table("Select TOP 1 * FROM LIEFERSCHEIN_DETAIL_FREE")
                For i As Integer = 0 To dTableFree.Columns.Count - 1
                    Dim sNam As String = dTableFree.Columns(i).ColumnName
                    If sNam <> "ID" AndAlso
                   sNam <> "ID_LIEFERSCHEIN_DETAIL" Then
                        lstFree.Add(dTableFree.Columns(i).ColumnName)
                    End If
                Next
                dTableFree = Nothing

                ' insert only recherche fields:
                ' ----------------------------------------------------------------
                Dim lstRecherche As New List(Of String)
                ' Billing columns leave out identity, the parent link and audit fields. The INSERT
                ' sets the parent to the new detail and stamps the current user and time.
                Dim dTableRecherche As DataTable = DALLogistik.C_Data.Table("Select TOP 1 * FROM LIEFERSCHEIN_RECH_DATA")
                For i As Integer = 0 To dTableRecherche.Columns.Count - 1
                    Dim sNam As String = dTableRecherche.Columns(i).ColumnName
                    Select Case sNam
                        Case "ID",
                            "ID_LIEFERSCHEIN_DETAIL",
                            "ID_USERS",
                            "ID_USERS_ANDERUNG",
                            "DATUM",
                            "DATUM_ANDERUNG"
                            ' not allowed
                        Case Else
                            lstRecherche.Add(dTableRecherche.Columns(i).ColumnName)
                    End Select
                Next
                dTableRecherche = Nothing


                For i As Integer = 0 To dTable.Rows.Count - 1

                    ' The project number joins the source note's number and the 1-based position,
                    ' so the second detail of note LS100 becomes LS100_2. ORDNUNG gets the same
                    ' position.
                    Dim ProjektNummer As String = NUMMER_Lieferschee & "_" & CStr(i + 1)

                    ' OUTPUT INSERTED.ID returns the new detail ID as the single cell of the
                    ' result. That ID becomes the parent of the copied billing and free-field
                    ' rows.
                    Dim tDTable As DataTable = DALLogistik.C_Data.Table(" INSERT INTO LIEFERSCHEIN_DETAIL (ID_LIEFERSCHEIN,ID_ACL,ID_USERS, ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG,ORDNUNG, PROJEKT_NUMMER, " & Join(columnsLief.ToArray, ",") & ") " &
                       " OUTPUT INSERTED.ID" &
                       " SELECT " & ID_LieferscheinSubFracht_ORIG & "," & C_LogistikDLL.ID_ACL & "," & C_LogistikDLL.ID_USER & "," & C_LogistikDLL.ID_USER & ", GETDATE(), GETDATE() ," & (i + 1) & " , '" & ProjektNummer.Replace("'", "''") & "' , " &
                       Join(columnsLief.ToArray, ",") &
                       " FROM LIEFERSCHEIN_DETAIL " &
                       " WHERE ID=0" & dTable.Rows(i)("ID").ToString)

                    ' When the source detail no longer exists, nothing is inserted and its billing
                    ' and free-field rows are not copied.
                    If tDTable.Rows.Count > 0 Then
                        ' All billing rows of the source detail are copied under the new detail,
                        ' with the source values kept.
                        DALLogistik.C_Data.ExecuteSQL(" INSERT INTO LIEFERSCHEIN_RECH_DATA (ID_LIEFERSCHEIN_DETAIL,ID_USERS, ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG, " & Join(lstRecherche.ToArray, ",") & ") " &
                            " SELECT " & tDTable.Rows(0)(0) & "," & C_LogistikDLL.ID_USER & "," & C_LogistikDLL.ID_USER & ", GETDATE(), GETDATE() ," & Join(lstRecherche.ToArray, ",") &
                            " FROM LIEFERSCHEIN_RECH_DATA" &
                            " WHERE ID_LIEFERSCHEIN_DETAIL=0" & dTable.Rows(i)("ID").ToString)

                        DALLogistik.C_Data.ExecuteSQL(" INSERT INTO LIEFERSCHEIN_DETAIL_FREE (ID_LIEFERSCHEIN_DETAIL, " & Join(lstFree.ToArray, ",") & ") " &
                            " SELECT " & tDTable.Rows(0)(0) & "," & Join(lstFree.ToArray, ",") &
                            " FROM LIEFERSCHEIN_DETAIL_FREE" &
                            " WHERE ID_LIEFERSCHEIN_DETAIL=0" & dTable.Rows(i)("ID").ToString)
                    End If

                Next

            End If


        End If

        ' Records the JALVEVIA delivery-note entry for the sub-freight note with status 10 or 20.
        Dim objTDN As New C_JALVEVIA_TDN
        objTDN.InsertIntoJALVEVIA(ID_LieferscheinSubFracht_ORIG, defaultID)

        ' Returns the sub-freight note's ID, whether it was created now or found from an earlier
        ' call.
        Return ID_LieferscheinSubFracht_ORIG
    End Function

    ''' <summary>
    ''' Runs the marketing update procedure for a note header and detail. When option
    ''' INCOTERM_MATRIX is set, it then fills contract and customer address into those billing rows
    ''' of the header's details that have neither, using contracts linked to the note's delivery
    ''' contract.
    ''' </summary>
    Public Shared Sub UpdateLieferscheinVermarktung(ID_Kopf As Integer, ID_Detail As Integer)

        'Serverprozedur ausführen
        Dim SPName As String = C_LogistikDLL.OptionenGetText("SQLspBRIRIVO_VERM_UPD")
        ' An option text can name a different procedure, and an empty option falls back to the
        ' built-in name.
        If SPName = "" Then SPName = "wfp_BRIRIVO_LIEFERSCHEIN_VERMARKTUNG_UPD"

        ' pACTION is passed as an empty string.
        Dim pars() As SqlParameter = {
            DALLogistik.C_Data.ParBindInt32("pID_KOPF", ID_Kopf),
            DALLogistik.C_Data.ParBindInt32("pID_DETAIL", ID_Detail),
            DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
            DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
            DALLogistik.C_Data.ParBindNVarCh("pACTION", 50, "")
        }
        ' The procedure's result table is discarded, and only its effect on the database counts.
        DALLogistik.C_Data.Table(SPName, pars)

        'Ab hier WbVertrag- und Incoterm-Logik
        Dim useVM_WbVertrag_und_Incoterm_Del As Boolean = False
        Dim dTableOpt As DataTable = DALLogistik.C_Data.Table("SELECT NUMBER_VALUE FROM OPTIONEN  WHERE PROPERTY_NAME ='INCOTERM_MATRIX'")
        If dTableOpt.Rows.Count > 0 Then
            ' Only the exact text 1 turns on the contract and incoterm step, and a missing option
            ' row leaves it off.
            useVM_WbVertrag_und_Incoterm_Del = dTableOpt.Rows(0)("NUMBER_VALUE").ToString = "1"
        End If
        dTableOpt = Nothing

        If useVM_WbVertrag_und_Incoterm_Del Then

            '--------------------------------------------------------versucht die gewünschte Logistikvertrag-Adresse zu ermitteln - Start---------------------------------------------------------------------------------------------------------------
            Dim SPName_LiefVertrag As String = C_LogistikDLL.OptionenGetText("SQLspBRIRIVO_WB_VERTRAG_SEL")
            If SPName_LiefVertrag = "" Then SPName_LiefVertrag = "wfp_BRIRIVO_LIEFERSCHEIN_WB_VERTRAG_SEL"

            Dim LiefVertragID As Integer = 0
            Dim pars_LiefVertrag() As SqlParameter = {
               DALLogistik.C_Data.ParBindInt32("pID_KOPF", ID_Kopf)
            }

            Dim dTable_LiefVertrag As DataTable = DALLogistik.C_Data.Table(SPName_LiefVertrag, pars_LiefVertrag)
            If dTable_LiefVertrag.Rows.Count > 0 Then
                ' The first row's ID_VERTRAG_KOPF is the delivery contract. NULL or no row leaves
                ' 0.
                LiefVertragID = CInt("0" & dTable_LiefVertrag.Rows(0)("ID_VERTRAG_KOPF").ToString)
            End If
            dTable_LiefVertrag = Nothing

            Dim dTable_LV_VK_ADR As DataTable
            Dim dTableIncoterm As DataTable

            ' A nonzero integer converts to True, so the block runs for any contract ID that was
            ' found.
            If LiefVertragID Then

                ' These are the candidate contracts per address category: the open, released
                ' contracts linked to this one through VERTRAG_KOPF_KV, plus the delivery contract
                ' itself under its own category. Linked contracts are kept only for categories
                ' with exactly one such contract, so a category with two open linked contracts is
                ' dropped by HAVING COUNT = 1. Each row carries the contract ID and number and the
                ' contract's customer address.
                dTable_LV_VK_ADR = DALLogistik.C_Data.Table("SELECT A.ID_T_KAT_ADRESS,A.ID_VERTRAG_KOPF,VERTRAG_KOPF.NUMMER VKNR,ADR.ID AS ADR_ID,ADR.NUMMER AS ADR_NUMMER,ADR.KURZBEZEICHNUNG FROM " &
                                           "(SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,MAX(VERTRAG_KOPF.ID) ID_VERTRAG_KOPF FROM VERTRAG_KOPF_KV " &
                                           "INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " &
                                           " WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & LiefVertragID & " " &
                                           "GROUP BY VERTRAG_KOPF.ID_T_KAT_ADRESS HAVING COUNT(VERTRAG_KOPF.ID_T_KAT_ADRESS) = 1 " &
                                           "UNION ALL SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,VERTRAG_KOPF.ID FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0" & LiefVertragID & ") A " &
                                           "LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = A.ID_VERTRAG_KOPF " &
                                           "LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU")

                '--------------------------------------------------------versucht die gewünschte Logistikvertrag-Adresse zu ermitteln - Ende---------------------------------------------------------------------------------------------------------------

                '--------------------------------------------------------versucht die erlaubten Incoterms im Logistikvertrag zu ermitteln - Start------------------------------------------------------------------------------------------------------------

                dTableIncoterm = DALLogistik.C_Data.Table("DECLARE @Incoterm TABLE (ID INT, ID_T_LIEFERART INT, ID_T_KAT_ADRESS INT, PFLICHT BIT, NOT_VISIBLE BIT) " &
                                                              ";  " &
                                                              "INSERT INTO @Incoterm (ID, ID_T_LIEFERART, ID_T_KAT_ADRESS, PFLICHT, NOT_VISIBLE) " &
                                                              " SELECT A.ID,MAIN.ID_T_LIEFERART,MAIN.ID_T_KAT_ADRESS,ISNULL(A.PFLICHT,0) PFLICHT,ISNULL(A.NOT_VISIBLE,0) AS NOT_VISIBLE " &
                                                              " FROM (SELECT T_LIEFERART.ID ID_T_LIEFERART,T_KAT_ADRESS.ID ID_T_KAT_ADRESS FROM T_LIEFERART LEFT JOIN T_KAT_ADRESS ON 1=1 " &
                                                              "WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1 AND T_KAT_ADRESS.IST_WALDBESITZER = 0 AND " &
                                                              "T_LIEFERART.IST_VK = CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN  1 " &
                                                              " ELSE T_LIEFERART.IST_VK " &
                                                              " END AND T_LIEFERART.IST_EK = CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN T_LIEFERART.IST_EK ELSE  1 END GROUP BY T_LIEFERART.ID,T_KAT_ADRESS.ID) MAIN " &
                                                              "LEFT JOIN TSP_LIEFERART_KAT_ADRESS_INC_MATRIX A ON A.ID_T_LIEFERART = MAIN.ID_T_LIEFERART AND A.ID_T_KAT_ADRESS = MAIN.ID_T_KAT_ADRESS " &
                                                              ";   " &
                                                              "SELECT I.ID_T_KAT_ADRESS FROM VERTRAG_KOPF KOPF INNER JOIN @Incoterm I ON I.ID_T_LIEFERART = KOPF.ID_T_LIEFERART AND I.NOT_VISIBLE = 0 AND KOPF.ID = " & LiefVertragID & " " &
                                                              "GROUP BY I.ID_T_KAT_ADRESS UNION ALL SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0" & LiefVertragID)

                '--------------------------------------------------------versucht die erlaubten Incoterms im Logistikvertrag zu ermitteln - Ende--------------------------------------------------------------------------------------------------------- 

                Dim dtJalvevia As DataTable = DALLogistik.C_Data.Table("SELECT LRD.ID, LRD.ID_T_KAT_ADRESS FROM LIEFERSCHEIN_RECH_DATA LRD " &
                                                                      " INNER JOIN LIEFERSCHEIN_DETAIL LD ON LD.ID = LRD.ID_LIEFERSCHEIN_DETAIL " &
                                                                      " WHERE LRD.ID_ADR IS NULL AND LRD.ID_VERTRAG_KOPF IS NULL AND LD.ID_LIEFERSCHEIN = 0" & ID_Kopf)

                ' dTableIncoterm pairs each delivery type with each billing category that is not
                ' blocked and not a forest-owner category. Outgoing-invoice categories need a
                ' sales type, and the others a purchase type. Pairs without a matrix row count as
                ' visible. Categories visible for the contract's delivery type remain, plus the
                ' contract's own category. dtJalvevia holds this note's billing rows with neither
                ' address nor contract.
                For i As Integer = 0 To dtJalvevia.Rows.Count - 1

                    ' Select with a filter such as ID_T_KAT_ADRESS = 7 returns the matching rows,
                    ' and a nonzero length converts to True. A billing row is therefore handled
                    ' only when its category is allowed.
                    If dTableIncoterm.Select("ID_T_KAT_ADRESS = " & dtJalvevia.Rows(i)("ID_T_KAT_ADRESS")).Length Then
                        Dim LiefVertragKandidat = dTable_LV_VK_ADR.Select("ID_T_KAT_ADRESS = " & dtJalvevia.Rows(i)("ID_T_KAT_ADRESS"))
                        ' DataTable.Select returns an empty array when nothing matches, so the
                        ' length test decides, and the first candidate is used.
                        If Not LiefVertragKandidat Is Nothing AndAlso LiefVertragKandidat.Length > 0 Then
                            ' Empty values are written as the literal NULL, so contract 512 with
                            ' no address gives ID_VERTRAG_KOPF = 512 and ID_ADR = NULL. The update
                            ' also stamps the current user and time.
                            DALLogistik.C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN_RECH_DATA SET  " &
                                                              " ID_USERS_ANDERUNG = " & C_LogistikDLL.ID_USER & " ,DATUM_ANDERUNG = GETDATE() " &
                                                              " ,LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF = " & If(LiefVertragKandidat(0)("ID_VERTRAG_KOPF").ToString = "", " NULL", LiefVertragKandidat(0)("ID_VERTRAG_KOPF")) &
                                                              " ,LIEFERSCHEIN_RECH_DATA.ID_ADR          = " & If(LiefVertragKandidat(0)("ADR_ID").ToString = "", " NULL", LiefVertragKandidat(0)("ADR_ID")) &
                                                              " WHERE LIEFERSCHEIN_RECH_DATA.ID =0" & dtJalvevia.Rows(i)("ID").ToString)
                        End If
                    End If

                Next
                dtJalvevia = Nothing

            End If

        End If

    End Sub

    ''' <summary>
    ''' Kopiert alle Werte von der Vorfrachtlieferschein zum neuen Vorfrachtauftrag
    ''' </summary>
    ''' <param name="IdLieferschen">Vorfracht-Lieferschein</param>
    ''' <returns>Transportauftrag-ID</returns>
    Public Shared Function CreateLieferschein_PreTransport(IdLieferschen As Integer) As Integer

        Dim ID_Transportbase As Integer = 0

        ' The note must be marked as pre-freight and linked to a transport order. No
        ' TRANSPORTAUFTRAG may yet name that order in ID_TRANSPORTAUFTRAG_PRETRANSP, and the LEFT
        ' JOIN with IS NULL tests this per transport order, not per note.
        Dim dTable As DataTable = DALLogistik.C_Data.Table("SELECT L.ID_TRANSPORTAUFTRAG  " &
                                                               " FROM LIEFERSCHEIN L  " &
                                                               " LEFT JOIN TRANSPORTAUFTRAG T ON T.ID_TRANSPORTAUFTRAG_PRETRANSP = L.ID_TRANSPORTAUFTRAG " &
                                                               " WHERE L.ID=0" & IdLieferschen & " AND ISNULL(L.IST_VORFRACHT,0) = 1 AND L.ID_TRANSPORTAUFTRAG IS NOT NULL " &
                                                               " AND T.ID_TRANSPORTAUFTRAG_PRETRANSP IS NULL ")
        If dTable.Rows.Count > 0 Then ID_Transportbase = CInt("0" & dTable.Rows(0)("ID_TRANSPORTAUFTRAG").ToString)
        dTable = Nothing

        If ID_Transportbase = 0 Then
            ' Es existiert kein Vorfracht-Lieferschein oder zu diesem Lieferschein existiert schon ein Vorfrachtauftrag
            Return 0
        End If

        Dim columns As String = ""
        ' These are the columns copied from the base order. Identity, audit, numbering, release,
        ' cancellation, GUID, map and route fields are left out, along with the geo position, the
        ' pre-transport link and the delivery confirmation, which are set separately below. Each
        ' column becomes COL = T_SOURCE.COL.
        dTable = DALLogistik.C_Data.Table(" SELECT TOP 1 * FROM TRANSPORTAUFTRAG ")
        For i As Integer = 0 To dTable.Columns.Count - 1
            Dim ColumnName As String = dTable.Columns(i).ColumnName
            Select Case ColumnName
                Case "ID",
                     "ROW_VERSION",
                     "ID_ACL",
                     "ID_TRANSPORTAUFTRAG",
                     "ID_USERS",
                     "DATUM_ANDERUNG",
                     "DATUM",
                     "ID_USERS_ANDERUNG",
                     "ID_GEO_POSITION",
                     "DATUM_SENDEN",
                     "NUMMER",
                     "NUMBER_",
                     "GUID",
                     "GUID2",
                     "DATUM_STORNO",
                     "ID_USERS_STORNO",
                     "ID_USERS_FREIGABE",
                     "DATUM_FREIGABE",
                     "MAP",
                     "MAP_FILE",
                     "ID_GEO_POSITION_ROUTE",
                     "DISTANCE_KM",
                     "ID_TRANSPORTAUFTRAG_PRETRANSP",
                     "ID_ANLIEFERBESTAETIGUNG",
                     "GUID_GROUPING"
                Case Else
                    columns = columns & IIf(columns = "", "", " , ") & dTable.Columns(i).ColumnName & " = T_SOURCE." & dTable.Columns(i).ColumnName
            End Select
        Next
        dTable = Nothing

        Dim NewNummer As String = ""
        Dim newNumber_ As Integer = 1

        Dim dT As DataTable = DALLogistik.C_Data.Table("SELECT NUMMER FROM TRANSPORTAUFTRAG WHERE ID = " & ID_Transportbase)
        If dT.Rows.Count > 0 Then
            Dim num As String = dT.Rows(0)("NUMMER").ToString

            ' The suffix is MAX(NUMBER_) over the base order's pre-transports plus 1. With none,
            ' ISNULL yields 0, so base number T100 gives NUMBER_ 1 and NUMMER T100_1.
            dTable = DALLogistik.C_Data.Table("SELECT ISNULL(MAX(NUMBER_), 0) AS MAX_NUM " &
                                                  " FROM TRANSPORTAUFTRAG " &
                                                  " WHERE ID_TRANSPORTAUFTRAG_PRETRANSP = " & ID_Transportbase)
            If dTable.Rows.Count > 0 Then
                newNumber_ = CInt(dTable.Rows(0)("MAX_NUM")) + 1
            End If
            dTable = Nothing

            NewNummer = num & "_" & newNumber_
        End If
        dT = Nothing


        ' The insert procedure creates the order with number, suffix, ACL and user and returns the
        ' new ID in the first cell.
        Dim spName = "wfp_BRIRIVO_TRANSPORTAUFTRAG_INS"
        Dim pars() As SqlParameter = {
            DALLogistik.C_Data.ParBindNVarCh("pNUMMER", 50, NewNummer),
            DALLogistik.C_Data.ParBindInt32("pNUMBER_", newNumber_),
            DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
            DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER)
            }
        Dim newID As Object = DALLogistik.C_Data.Table(spName, pars).Rows(0).Item(0)

        ' The new order is marked as sent and released now and linked to the base order. It takes
        ' every copied column from the base through the T_SOURCE self-join.
        DALLogistik.C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET " &
                                      " DATUM_SENDEN = GETDATE()" &
                                      ", ID_TRANSPORTAUFTRAG_PRETRANSP = " & ID_Transportbase &
                                      ", DATUM_FREIGABE = GETDATE(), ID_USERS_FREIGABE = " & C_LogistikDLL.ID_USER & "," &
                                      columns & " FROM" &
                                      " TRANSPORTAUFTRAG INNER JOIN TRANSPORTAUFTRAG AS T_SOURCE" &
                                      " ON T_SOURCE.ID = 0" & ID_Transportbase &
                                      " WHERE TRANSPORTAUFTRAG.ID = 0" & newID)

        ' The base order is flagged as having pre-freight.
        DALLogistik.C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET IST_VORFRACHT = 1 WHERE ID = 0" & ID_Transportbase)

        '--------------------------------------------------------
        'update Geo-Position of pre-transport base Transportauftrag
        '--------------------------------------------------------
        Dim ID_GEO_POSITION = 0
        ' The geo position comes from the delivery note, not the base order. It is cloned so the
        ' new order has its own GEO_POSITION row, and SCOPE_IDENTITY() in the same batch returns
        ' the new key.
        dT = DALLogistik.C_Data.Table("SELECT ID_GEO_POSITION FROM LIEFERSCHEIN WHERE ID = " & IdLieferschen)
        If dT.Rows.Count > 0 Then
            ID_GEO_POSITION = CInt("0" & dT.Rows(0)("ID_GEO_POSITION").ToString)
        End If
        dT = Nothing

        Dim O_GEO_POSITION As DataTable
        If ID_GEO_POSITION > 0 Then
            O_GEO_POSITION = DALLogistik.C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG, ID_USERS, DATUM, DATUM_ANDERUNG, GEO) " &
                                                      " SELECT " & C_LogistikDLL.ID_USER & "," & C_LogistikDLL.ID_USER & ", GETDATE(), GETDATE(), GEO " &
                                                      " FROM GEO_POSITION WHERE ID = 0" & ID_GEO_POSITION &
                                                      " SELECT SCOPE_IDENTITY()")
            If O_GEO_POSITION.Rows.Count > 0 Then
                DALLogistik.C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_GEO_POSITION = " & O_GEO_POSITION.Rows(0)(0) & " WHERE ID = 0" & newID)
            End If
            O_GEO_POSITION = Nothing
        End If

        ' Addresses, the remaining quantity and its unit, and the readiness message come from the
        ' note. They overwrite the values copied from the base order.
        DALLogistik.C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET " &
                                      "   [ID_ADR_KUNDE] = L.[ID_ADR_KUNDE] " &
                                      " , [ID_ADR_TRANSPORTER] = L.[ID_ADR_TRANSPORTER] " &
                                      " , [ID_ADR_EINKAUFER] = L.[ID_ADR_EINKAUFER] " &
                                      " , [ID_ADR_LIEFERANT] = L.[ID_ADR_LIEFERANT] " &
                                      " , [ID_ADR_SUBLIEFERANT] = L.[ID_ADR_SUBLIEFERANT] " &
                                      " , [ID_ADR_LOGISTIKANSPRECHPARTNER] = L.[ID_ADR_LOGISTIKANSPRECHPARTNER] " &
                                      " , [ID_ADR_LIEFERUNG] = L.[ID_ADR_LIEFERUNG] " &
                                      " , [ID_ADR_LOGISTIKKOORDINATOR] = L.[ID_ADR_LOGISTIKKOORDINATOR] " &
                                      " , [ID_ADR_FAHRER] = L.[ID_ADR_FAHRER] " &
                                      " , [ID_ADR_FRACHTZAHLER] = L.[ID_ADR_FRACHTZAHLER] " &
                                      " , [ID_ADR_LAGERPLATZ] = L.[ID_ADR_LAGERPLATZ] " &
                                      " , [ID_ADR_ERSTELLER] = L.[ID_ADR_ERSTELLER] " &
                                      " , [ID_ADR_ABHOLADRESSE] = L.[ID_ADR_ABHOLADRESSE] " &
                                      " , [RESTMENGE] = L.[RESTMENGE] " &
                                      " , [ID_T_ME_RM] = L.[ID_T_ME_RM] " &
                                      " , [ID_BEREITSMELDUNG] = L.[ID_BEREITSMELDUNG] " &
                                      " FROM TRANSPORTAUFTRAG T " &
                                      " INNER JOIN LIEFERSCHEIN L ON L.ID = " & IdLieferschen &
                                      " WHERE T.ID = 0" & newID)


        Dim ID_ANLIEFERBESTAETIGUNG = 0
        ' A delivery confirmation is matched by comparing the note's NUMMER_DCN with
        ' ANLIEFERBESTAETIGUNG.NUMMER. The first match is used, and no match leaves 0, which is
        ' written as NULL below.
        dT = DALLogistik.C_Data.Table("SELECT ANLIEFERBESTAETIGUNG.ID " &
                                      " FROM LIEFERSCHEIN " &
                                      " INNER JOIN ANLIEFERBESTAETIGUNG on ANLIEFERBESTAETIGUNG.NUMMER = LIEFERSCHEIN.NUMMER_DCN " &
                                      " WHERE LIEFERSCHEIN.ID = " & IdLieferschen)
        If dT.Rows.Count > 0 Then
            ID_ANLIEFERBESTAETIGUNG = CInt(dT.Rows(0)("ID").ToString)
        End If
        dT = Nothing

        ' CROSS APPLY with TOP 1 takes one detail row of the note. When the note has no detail,
        ' the apply yields no row, and none of these columns, including ID_ANLIEFERBESTAETIGUNG,
        ' is updated.
        DALLogistik.C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET " &
                                      "ID_ANLIEFERBESTAETIGUNG =" & If(ID_ANLIEFERBESTAETIGUNG = 0, " NULL", ID_ANLIEFERBESTAETIGUNG) &
                                      ", [ID_T_TRANSPORTMITTEL] = LD.[ID_T_TRANSPORTMITTEL] " &
                                      ", [TRANSPORTMITTEL_NR] = LD.[TRANSPORTMITTEL_NR] " &
                                      ", [ID_AUFTRAG_KOPF] = LD.[ID_AUFTRAG_KOPF] " &
                                      ", [ID_T_HOLZSORTE] = LD.[ID_T_HOLZSORTE] " &
                                      ", [ID_T_HOLZART] = LD.[ID_T_HOLZART] " &
                                      ", [MENGE] = LD.[MENGE] " &
                                      ", [ID_T_ME] = LD.[ID_T_ME] " &
                                      " FROM TRANSPORTAUFTRAG T " &
                                      " CROSS APPLY ( " &
                                      "   SELECT TOP 1 * FROM LIEFERSCHEIN_DETAIL " &
                                      "   WHERE ID_LIEFERSCHEIN = " & IdLieferschen &
                                      " ) LD " &
                                      " WHERE T.ID = 0" & newID)

        '-----------------------------------------
        'Vorfrachtladung für sammelvorfrachtaufträge
        '-----------------------------------------
        Dim GUID_LADUNG As String = ""
        dT = DALLogistik.C_Data.Table("SELECT GUID_LADUNG FROM LIEFERSCHEIN WHERE ID = " & IdLieferschen)
        If dT.Rows.Count > 0 AndAlso Not IsDBNull(dT.Rows(0)("GUID_LADUNG")) Then
            GUID_LADUNG = dT.Rows(0)("GUID_LADUNG").ToString
        End If
        dT = Nothing

        ' Grouping applies only when a load is spread over more than one pre-freight note on the
        ' same base order. A single note leaves GUID_GROUPING alone.
        If GUID_LADUNG <> "" Then
            Dim lieferscheinCount As Integer = 0
            dT = DALLogistik.C_Data.Table("SELECT COUNT(DISTINCT L.ID) AS CNT " &
                                      " FROM LIEFERSCHEIN L " &
                                      " WHERE L.GUID_LADUNG = '" & GUID_LADUNG.Replace("'", "''") & "' " &
                                      " AND L.ID_TRANSPORTAUFTRAG = " & ID_Transportbase & " " &
                                      " AND ISNULL(L.IST_VORFRACHT, 0) = 1")
            If dT.Rows.Count > 0 Then
                lieferscheinCount = CInt(dT.Rows(0)("CNT"))
            End If
            dT = Nothing

            If lieferscheinCount > 1 Then
                ' Ermittle vorhandenes GUID_GROUPING durch LIEFERSCHEIN.ID_TRANSPORTAUFTRAG = Vorfrachtauftrag
                Dim existingGUID As String = ""
                ' The join reaches every pre-transport order of the base order as long as a note
                ' of this load sits on the base. An existing GUID found there is reused, so all
                ' orders of the load share it.
                dT = DALLogistik.C_Data.Table("SELECT TOP 1 T.GUID_GROUPING " &
                                          " FROM TRANSPORTAUFTRAG T " &
                                          " INNER JOIN LIEFERSCHEIN L ON L.ID_TRANSPORTAUFTRAG = T.ID_TRANSPORTAUFTRAG_PRETRANSP " &
                                          " WHERE L.GUID_LADUNG = '" & GUID_LADUNG.Replace("'", "''") & "' " &
                                          " AND T.ID_TRANSPORTAUFTRAG_PRETRANSP = " & ID_Transportbase & " " &
                                          " AND T.GUID_GROUPING IS NOT NULL")
                If dT.Rows.Count > 0 AndAlso Not IsDBNull(dT.Rows(0)("GUID_GROUPING")) Then
                    existingGUID = dT.Rows(0)("GUID_GROUPING").ToString
                End If
                dT = Nothing

                ' A new GUID is created only when none of those orders carries one yet.
                Dim groupingGUID As String = If(existingGUID <> "", existingGUID, System.Guid.NewGuid().ToString())

                ' Writes the shared GUID to every pre-transport order of the base order that is
                ' found through the load's notes.
                DALLogistik.C_Data.ExecuteSQL("UPDATE T" &
                                                  " SET T.GUID_GROUPING = '" & groupingGUID.Replace("'", "''") & "' " &
                                                  " FROM TRANSPORTAUFTRAG T " &
                                                  " INNER JOIN LIEFERSCHEIN L ON L.ID_TRANSPORTAUFTRAG = T.ID_TRANSPORTAUFTRAG_PRETRANSP " &
                                                  " WHERE L.GUID_LADUNG = '" & GUID_LADUNG.Replace("'", "''") & "' " &
                                                  " AND T.ID_TRANSPORTAUFTRAG_PRETRANSP = " & ID_Transportbase)
            End If
        End If

        Dim u As New C_JALVEVIA_TO
        ' Records an JALVEVIA transport-order entry with status 10.
        u.InsertIntoJALVEVIA(CInt(newID), 10)

        Return CInt(newID)
    End Function

    ''' <summary>
    ''' Kopiert alle Rechdata vom Auftrag in Liefeschein und überschreibt alles
    ''' </summary>
    ''' <param name="ID_LieferscheinDetail"></param>
    ''' <Param name="ID_AuftragKopf"></Param>
    Public Shared Sub UpdateLieferscheinRechdataFromAuftrag_old(ID_LieferscheinDetail As Integer, ID_AuftragKopf As Integer)

        ' #UPD_DATA is created in its own call and used by later calls. A SQL Server temporary
        ' table lives only in its session, so this depends on C_Data running these statements on
        ' the same connection.
        DALLogistik.C_Data.ExecuteSQL("CREATE TABLE #UPD_DATA (ID int PRIMARY KEY)")

        Dim SQL As String

        ' A nonzero detail ID selects that one detail, and 0 selects every detail of the order
        ' header.
        If ID_LieferscheinDetail <> 0 Then
            SQL = "INSERT INTO #UPD_DATA (ID) VALUES (" & ID_LieferscheinDetail & ") "
        Else
            SQL = "INSERT INTO #UPD_DATA (ID) SELECT ID FROM LIEFERSCHEIN_DETAIL WHERE ID_AUFTRAG_KOPF = 0" & ID_AuftragKopf
        End If

        DALLogistik.C_Data.ExecuteSQL(SQL)

        ' Adds missing billing rows. Each qualifying order billing row is paired with each listed
        ' detail, and a row is inserted wherever that detail lacks the category. Only order rows
        ' with a contract, address, unit or price qualify. With two details and three qualifying
        ' categories, one already present, five rows are inserted.
        SQL = "INSERT INTO LIEFERSCHEIN_RECH_DATA " &
                                       "(ID_USERS,ID_USERS_ANDERUNG,ID_LIEFERSCHEIN_DETAIL,ID_T_KAT_ADRESS) " &
                                       "SELECT " & C_LogistikDLL.ID_USER & "," & C_LogistikDLL.ID_USER & ",#UPD_DATA.ID,AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS FROM AUFTRAG_RECH_DATA LEFT JOIN #UPD_DATA ON 1=1 " &
                                       "LEFT JOIN LIEFERSCHEIN_RECH_DATA ON LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL = #UPD_DATA.ID And LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS = AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS " &
                                       "WHERE LIEFERSCHEIN_RECH_DATA.ID IS  NULL " &
                                       " AND #UPD_DATA.ID IS NOT NULL AND " &
                                       " AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF = 0" & ID_AuftragKopf &
                                       " AND (AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL OR AUFTRAG_RECH_DATA.ID_ADR IS NOT NULL OR AUFTRAG_RECH_DATA.ID_T_ME IS NOT NULL OR AUFTRAG_RECH_DATA.PREIS_EINH IS NOT NULL)"

        DALLogistik.C_Data.ExecuteSQL(SQL)

        ' Then overwrites the matching rows with the order values. ISNULL keeps the detail's value
        ' wherever the order value is NULL.
        SQL = "UPDATE LIEFERSCHEIN_RECH_DATA " &
                                       "SET ID_USERS_ANDERUNG = " & C_LogistikDLL.ID_USER & ",DATUM_ANDERUNG = GETDATE()," &
                                       "LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF = ISNULL(AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF,LIEFERSCHEIN_RECH_DATA.ID_VERTRAG_KOPF)," &
                                       "LIEFERSCHEIN_RECH_DATA.ID_ADR          = ISNULL(AUFTRAG_RECH_DATA.ID_ADR,LIEFERSCHEIN_RECH_DATA.ID_ADR)," &
                                       "LIEFERSCHEIN_RECH_DATA.ID_T_ME         = ISNULL(AUFTRAG_RECH_DATA.ID_T_ME,LIEFERSCHEIN_RECH_DATA.ID_T_ME)," &
                                       "LIEFERSCHEIN_RECH_DATA.PREIS_EINH      = ISNULL(AUFTRAG_RECH_DATA.PREIS_EINH,LIEFERSCHEIN_RECH_DATA.PREIS_EINH) " &
                                       "FROM AUFTRAG_RECH_DATA INNER JOIN #UPD_DATA ON 1=1 " &
                                       "INNER JOIN LIEFERSCHEIN_RECH_DATA ON LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL = #UPD_DATA.ID AND LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS = AUFTRAG_RECH_DATA.ID_T_KAT_ADRESS " &
                                       "WHERE " & "  AUFTRAG_RECH_DATA.ID_AUFTRAG_KOPF = " & ID_AuftragKopf &
                                       " AND (AUFTRAG_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL OR AUFTRAG_RECH_DATA.ID_ADR IS NOT NULL OR AUFTRAG_RECH_DATA.ID_T_ME IS NOT NULL OR AUFTRAG_RECH_DATA.PREIS_EINH IS NOT NULL)"

        DALLogistik.C_Data.ExecuteSQL(SQL)

        DALLogistik.C_Data.ExecuteSQL("DROP TABLE #UPD_DATA")

    End Sub

    ''' <summary>
    ''' Kopiert die Daten aus dem Lieferschein ADRs/Rechdata in den Lieferschein
    ''' </summary>
    ''' <param name="ID_Kopf">ID vom Lieferschein</param>
    ''' <param name="Action">0 - Alle Kategorien kopieren, 1 - Nur Kategorien kopieren die ins Detail kopiert werden dürfen, 2 - Aus der Kopf weiter kopierte Kategorien + 3 -Vorladungsdaten überschreiben</param>
    Public Shared Sub UpdateLieferscheinRechdataFromKopf_old(ID_Kopf As Integer, Action As Integer)

        ' ID_Detail 0 means all details of the note.
        UpdateLieferscheinRechdataFromKopf_old(ID_Kopf, 0, Action)

    End Sub

    ''' <summary>
    ''' Kopiert die Daten aus dem Lieferschein ADRs/Rechdata in den Lieferschein
    ''' </summary>
    ''' <param name="ID_Kopf">ID vom Lieferschein</param>
    ''' <param name="ID_Detail">ID vom Positionseintrag, wenn 0 -> alle Detailpositionen</param>
    ''' <param name="Action">0 - Alle Kategorien kopieren, 1 - Nur Kategorien kopieren die ins Detail kopiert werden dürfen, 2 - Aus der Kopf weiter kopierte Kategorien + 3 -Vorladungsdaten überschreiben</param>
    Public Shared Sub UpdateLieferscheinRechdataFromKopf_old(ID_Kopf As Integer, ID_Detail As Integer, Action As Integer)

        ' #JALVEVIA_ADR holds one header address per JALVEVIA address type slot, 1 to 12. Slot 8 is always
        ' NULL, and slots 2 and 5 both take ID_ADR_EINKAUFER.
        DALLogistik.C_Data.ExecuteSQL("CREATE TABLE #JALVEVIA_ADR (ID int PRIMARY KEY, ID_ADR int)")

        Dim WhereCheckSyncPartner As String = ""

        ' Action selects which category-to-JALVEVIA-type mappings count. Any value other than 1-3 uses
        ' all mappings.
        If Action = 1 Then 'Nur Kategorien kopieren die ins Detail kopiert werden dürfen
            WhereCheckSyncPartner = " ISNULL(TSP.SET_DETAIL,0) = 1 "
        ElseIf Action = 2 Then 'Aus der Kopf weiter kopierte Kategorien
            WhereCheckSyncPartner = "( ISNULL(TSP.SET_DETAIL,0) = 1 OR ISNULL(TSP.PRELOAD_DETAIL,0) = 1 ) "
        ElseIf Action = 3 Then 'Vorladungsdaten überschreiben
            WhereCheckSyncPartner = "(ISNULL(TSP.PRELOAD_DETAIL,0) = 1 ) "
        Else
            ' 1=1 lets every category mapping pass the filter.
            WhereCheckSyncPartner = "1=1"
        End If

        Dim SqlMainSelect As String = ""


        Dim dTableMain As DataTable
        Dim dTable As DataTable

        ' The header's address columns fill the twelve slots of #JALVEVIA_ADR.
        Dim dTableKopf As DataTable = DALLogistik.C_Data.Table(" SELECT ID_ADR_KUNDE,ID_ADR_EINKAUFER, ID_ADR_LIEFERANT,ID_ADR_SUBLIEFERANT, " &
                                                                    "ID_ADR_EINKAUFER,ID_ADR_TRANSPORTER,ID_ADR_FAHRER, ID_ADR_LOGISTIKKOORDINATOR, ID_ADR_LOGISTIKANSPRECHPARTNER, " &
                                                                    "ID_ADR_FRACHTZAHLER,ID_ADR_LIEFERUNG " &
                                                                    "FROM  LIEFERSCHEIN WHERE ID =0" & ID_Kopf)
        ' If the header is not found, #JALVEVIA_ADR stays empty. The main select, joined INNER on it,
        ' then returns nothing, so no billing row is added or changed.
        If dTableKopf.Rows.Count > 0 Then

            'LIEFERSCHEIN_ID_TAB_ID => pID_KAT_ADRESS
            ' 1=> 1 ID_ADR_KUNDE
            ' 2=> 3 ID_ADR_EINKAUFER
            ' 3=> 4 ID_ADR_LIEFERANT
            ' 4=> 4 ID_ADR_SUBLIEFERANT
            ' 5=> 5 ID_ADR_EINKAUFER
            ' 6=> 9 ID_ADR_TRANSPORTER
            ' 7=> 10 ID_ADR_FAHRER
            ' 8=> KEINE ID_ADR_LAGERPLATZ
            ' 9=> 14 ID_ADR_LOGISTIKKOORDINATOR
            '10=>  15 ID_ADR_LOGISTIKANSPRECHPARTNER
            '11=>  16 ID_ADR_FRACHTZAHLER
            '12=>  17 ID_ADR_LIEFERUNG

            DALLogistik.C_Data.ExecuteSQL("" &
                " INSERT INTO #JALVEVIA_ADR (ID, ID_ADR) VALUES " &
                " (1," & If(dTableKopf.Rows(0)("ID_ADR_KUNDE").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_KUNDE")) & ") ," &
                " (2," & If(dTableKopf.Rows(0)("ID_ADR_EINKAUFER").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_EINKAUFER")) & ") ," &
                " (3," & If(dTableKopf.Rows(0)("ID_ADR_LIEFERANT").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_LIEFERANT")) & ") ," &
                " (4," & If(dTableKopf.Rows(0)("ID_ADR_SUBLIEFERANT").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_SUBLIEFERANT")) & ") ," &
                " (5," & If(dTableKopf.Rows(0)("ID_ADR_EINKAUFER").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_EINKAUFER")) & ") ," &
                " (6," & If(dTableKopf.Rows(0)("ID_ADR_TRANSPORTER").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_TRANSPORTER")) & ") ," &
                " (7," & If(dTableKopf.Rows(0)("ID_ADR_FAHRER").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_FAHRER")) & ") ," &
                " (8," & "NULL" & ") ," &
                " (9," & If(dTableKopf.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR")) & ") ," &
                " (10," & If(dTableKopf.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER")) & ") ," &
                " (11," & If(dTableKopf.Rows(0)("ID_ADR_FRACHTZAHLER").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_FRACHTZAHLER")) & ") ," &
                " (12," & If(dTableKopf.Rows(0)("ID_ADR_LIEFERUNG").ToString = "", "NULL", dTableKopf.Rows(0)("ID_ADR_LIEFERUNG")) & ") ")

        End If
        dTableKopf = Nothing


        ' For each allowed category, takes the smallest JALVEVIA address type among the mappings that
        ' pass the filter. The type ID is used directly as the slot number in #JALVEVIA_ADR. Categories
        ' without a mapping drop out through the inner join.
        SqlMainSelect = "SELECT T.ID ID_T_KAT_ADRESS ,A.ID_ADR,T.ID_T_JALVEVIA_ADRESS_TYP " &
                             " FROM ( " &
                             " SELECT T_KAT_ADRESS.ID, TSP.ID_T_JALVEVIA_ADRESS_TYP " &
                             " FROM T_KAT_ADRESS " &
                             " LEFT JOIN ( SELECT TSP.ID_T_KAT_ADRESS,  MIN(TSP.ID_T_JALVEVIA_ADRESS_TYP) ID_T_JALVEVIA_ADRESS_TYP " &
                             " FROM  TSP_T_KAT_ADRESS_JALVEVIA_ADRESS TSP" &
                             " WHERE " & WhereCheckSyncPartner &
                             " GROUP BY TSP.ID_T_KAT_ADRESS ) TSP ON  TSP.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                             " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0) = 0 " &
                             " ) T " &
                             " INNER JOIN T_JALVEVIA_ADRESS_TYP ON T_JALVEVIA_ADRESS_TYP.ID = T.ID_T_JALVEVIA_ADRESS_TYP  " &
                             " INNER JOIN #JALVEVIA_ADR A on  A.ID =T_JALVEVIA_ADRESS_TYP.ID    "

        dTableMain = DALLogistik.C_Data.Table(SqlMainSelect)
        dTable = New DataTable
        ' Details linked to an order header, where ID_AUFTRAG_KOPF is set, are left out in both
        ' cases.
        If ID_Detail = 0 Then
            dTable = DALLogistik.C_Data.Table("SELECT ID FROM LIEFERSCHEIN_DETAIL WHERE ID_AUFTRAG_KOPF IS NULL AND ID_LIEFERSCHEIN = 0" & ID_Kopf)
        Else
            dTable = DALLogistik.C_Data.Table("SELECT ID FROM LIEFERSCHEIN_DETAIL WHERE ID_AUFTRAG_KOPF IS NULL AND ID = 0" & ID_Detail)
        End If
        Dim dTableX As DataTable = dTable

        For i As Integer = 0 To dTableX.Rows.Count - 1

            ' First inserts a billing row for each mapped category the detail lacks, so the update
            ' below finds one row per category.
            DALLogistik.C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN_RECH_DATA " &
                                          "(ID_USERS,ID_USERS_ANDERUNG,ID_LIEFERSCHEIN_DETAIL,ID_T_KAT_ADRESS) " &
                                          "SELECT " & C_LogistikDLL.ID_USER & "," & C_LogistikDLL.ID_USER & "," & dTableX.Rows(i)("ID") & ",MAIN.ID_T_KAT_ADRESS" &
                                          " FROM ( " & SqlMainSelect & " ) MAIN " &
                                          " left JOIN LIEFERSCHEIN_RECH_DATA ON LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL = 0" & dTableX.Rows(i)("ID").ToString & " And LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS = MAIN.ID_T_KAT_ADRESS" &
                                          " WHERE  LIEFERSCHEIN_RECH_DATA.ID IS NULL ")

            ' The update runs through Table, and its OUTPUT is discarded. With Action 3 an
            ' existing address stays and only empty ones are filled; otherwise the header address
            ' wins unless it is NULL. An existing 40 and a header 55 give 40 for Action 3 and 55
            ' otherwise.
            DALLogistik.C_Data.Table("UPDATE LIEFERSCHEIN_RECH_DATA SET " &
                                                           " ID_USERS_ANDERUNG = " & C_LogistikDLL.ID_USER & ", DATUM_ANDERUNG = GETDATE(), " &
                                                           " LIEFERSCHEIN_RECH_DATA.ID_ADR = " & If(Action = 3, " ISNULL(LIEFERSCHEIN_RECH_DATA.ID_ADR,MAIN.ID_ADR) ", " ISNULL(MAIN.ID_ADR,LIEFERSCHEIN_RECH_DATA.ID_ADR)") &
                                                           " OUTPUT inserted.ID " &
                                                           " FROM  ( " & SqlMainSelect & " ) MAIN " &
                                                           " LEFT JOIN LIEFERSCHEIN_RECH_DATA ON LIEFERSCHEIN_RECH_DATA.ID_LIEFERSCHEIN_DETAIL = 0" & dTableX.Rows(i)("ID").ToString & " And LIEFERSCHEIN_RECH_DATA.ID_T_KAT_ADRESS = MAIN.ID_T_KAT_ADRESS")

        Next
        dTableX = Nothing


        DALLogistik.C_Data.ExecuteSQL("DROP TABLE #JALVEVIA_ADR")

    End Sub

    ''' <summary>
    ''' Erstellt Anlieferung zum Transportauftrag. Wenn anlieferNummer nicht existiert und Eintrag in DB erstellen
    ''' anlieferNummer wird als Parameter nicht mitgegeben, da im Nachgang die Anzeige angepasst wurde:
    ''' - Soweit es geht, wird in der Anzeige das NUMMER_AN von den Vorfrachtaufträgen ausgeblendet
    ''' - Wenn das NUMMER_AN vorhanden ist,  werden alle Transportaufträge die folgend das Suffix haben (0,0/_1,_)  angezeigt
    ''' </summary>
    Public Shared Function CreateAnlieferunFromTransport(ID_TA As Integer, checkExisting As Boolean) As Integer

        Dim ID_ANLIEFERBESTAETIGUNG_NEW = 0
        Dim anlieferNummer As String = ""

        ' With checkExisting the number must come from NUMMER_AN, and a transport without it
        ' returns 0 with nothing created. Otherwise NUMMER_AN is preferred and NUMMER is the
        ' fallback.
        If checkExisting Then
            Dim dTable As DataTable = DALLogistik.C_Data.Table("SELECT NUMMER, NUMMER_AN FROM TRANSPORTAUFTRAG WHERE NUMMER_AN IS NOT NULL AND ID = 0" & ID_TA)

            If dTable.Rows.Count > 0 AndAlso dTable.Rows(0)("NUMMER_AN").ToString <> "" Then
                anlieferNummer = dTable.Rows(0)("NUMMER_AN").ToString
            End If
            dTable = Nothing

            If anlieferNummer = "" Then
                Return 0
            End If
        Else
            Dim dTable As DataTable = DALLogistik.C_Data.Table("SELECT ISNULL(NUMMER_AN,NUMMER) NR FROM TRANSPORTAUFTRAG WHERE ID = 0" & ID_TA)

            If dTable.Rows.Count > 0 Then
                anlieferNummer = dTable.Rows(0)("NR").ToString
            End If
            dTable = Nothing
        End If

        ' An existing confirmation with this number is released again and linked to the transport.
        ' Its ID is returned without copying any columns.
        Dim dTable1 As DataTable = DALLogistik.C_Data.Table("SELECT ID FROM ANLIEFERBESTAETIGUNG  WHERE NUMMER ='" & anlieferNummer.Replace("'", "''") & "'")

        If dTable1.Rows.Count > 0 Then
            DALLogistik.C_Data.ExecuteSQL(" UPDATE ANLIEFERBESTAETIGUNG SET DATUM_FREIGABE = GETDATE(), ID_USERS_FREIGABE =" & C_LogistikDLL.ID_USER & " WHERE ANLIEFERBESTAETIGUNG.ID=0" & dTable1.Rows(0)("ID").ToString)
            DALLogistik.C_Data.ExecuteSQL(" UPDATE TRANSPORTAUFTRAG SET ID_ANLIEFERBESTAETIGUNG =" & dTable1.Rows(0)("ID").ToString & " WHERE TRANSPORTAUFTRAG.ID=0" & ID_TA)
            Return CInt(dTable1.Rows(0)("ID"))
        End If
        dTable1 = Nothing

        ' A new confirmation gets the number with suffix 1 from the insert procedure, which
        ' returns the new ID in the first cell.
        Dim spName = "wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_INS"
        Dim pars() As SqlParameter = {
            DALLogistik.C_Data.ParBindNVarCh("pNUMMER", 50, anlieferNummer),
            DALLogistik.C_Data.ParBindInt32("pNUMBER_", 1),
            DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
            DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER)
            }
        ID_ANLIEFERBESTAETIGUNG_NEW = CInt(DALLogistik.C_Data.Table(spName, pars).Rows(0).Item(0))

        Dim columnsTA As New List(Of String)
        ' The transport row is read only for its column names. Identity, numbering, audit,
        ' release, cancellation, GUID and geo fields and the confirmation link are excluded.
        Dim dtLieferschein As DataTable = DALLogistik.C_Data.Table("SELECT * FROM TRANSPORTAUFTRAG WHERE ID = " & ID_TA)
        For i As Integer = 0 To dtLieferschein.Columns.Count - 1
            Dim ColumnName As String = dtLieferschein.Columns(i).ColumnName
            Select Case ColumnName
                Case "ID",
                     "ROW_VERSION",
                     "NUMMER",
                     "ID_ACL",
                     "ID_USERS",
                     "ID_USERS_ANDERUNG",
                     "ID_USERS_FREIGABE",
                     "DATUM_FREIGABE",
                     "ID_GEO_POSITION",
                     "GUID",
                     "GUID2",
                     "DATUM_STORNO",
                     "ID_USERS_STORNO",
                     "NUMBER_",
                     "DATUM",
                     "DATUM_SENDEN",
                     "DATUM_ANDERUNG",
                     "ID_ANLIEFERBESTAETIGUNG"
                Case Else
                    columnsTA.Add(dtLieferschein.Columns(i).ColumnName)
            End Select
        Next
        dtLieferschein = Nothing

        Dim columnsAB As New List(Of String)
        ' ID_ACL_ORG is excluded here because the update sets it to the current ACL.
        Dim dtAnlieferbestaetigung As DataTable = DALLogistik.C_Data.Table("SELECT * FROM ANLIEFERBESTAETIGUNG WHERE ID = " & ID_ANLIEFERBESTAETIGUNG_NEW)
        For i As Integer = 0 To dtAnlieferbestaetigung.Columns.Count - 1
            Dim ColumnName As String = dtAnlieferbestaetigung.Columns(i).ColumnName
            Select Case ColumnName
                Case "ID",
                     "ROW_VERSION",
                     "NUMMER",
                     "ID_ACL",
                     "ID_USERS",
                     "ID_USERS_ANDERUNG",
                     "ID_USERS_FREIGABE",
                     "DATUM_FREIGABE",
                     "ID_GEO_POSITION",
                     "GUID",
                     "GUID2",
                     "DATUM_STORNO",
                     "ID_USERS_STORNO",
                     "NUMBER_",
                     "ID_ACL_ORG",
                     "DATUM",
                     "DATUM_ANDERUNG",
                     "DATUM_SENDEN"
                Case Else
                    columnsAB.Add(dtAnlieferbestaetigung.Columns(i).ColumnName)
            End Select
        Next
        dtAnlieferbestaetigung = Nothing

        ' Intersect keeps only the columns allowed in both lists. If the order had MENGE, ID_T_ME
        ' and NUMMER_AN and the confirmation had MENGE and ID_T_ME, only MENGE and ID_T_ME would
        ' be copied.
        Dim columnsDiff As List(Of String) = columnsAB.Intersect(columnsTA).ToList

        Dim strColumns As String = ""
        For i As Integer = 0 To columnsDiff.Count - 1
            ' Each entry reads ANLIEFERBESTAETIGUNG.COL = TRANSPORTAUFTRAG.COL, taken from the
            ' LEFT JOINed transport row.
            strColumns = strColumns & If(strColumns = "", "", ", ") & "ANLIEFERBESTAETIGUNG." & columnsDiff(i) & " = TRANSPORTAUFTRAG." & columnsDiff(i)
        Next

        ' When no column is shared, the new confirmation is neither released nor linked, but its
        ' ID is still returned.
        If strColumns <> "" Then
            DALLogistik.C_Data.ExecuteSQL(" UPDATE ANLIEFERBESTAETIGUNG SET DATUM_FREIGABE = GETDATE(), ID_USERS_FREIGABE =" & C_LogistikDLL.ID_USER & ", ID_ACL_ORG = " & C_LogistikDLL.ID_ACL & ", " & strColumns &
                                          " FROM ANLIEFERBESTAETIGUNG " &
                                          " LEFT JOIN TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID = 0" & ID_TA &
                                          " WHERE ANLIEFERBESTAETIGUNG.ID=0" & ID_ANLIEFERBESTAETIGUNG_NEW)

            DALLogistik.C_Data.ExecuteSQL(" UPDATE TRANSPORTAUFTRAG SET ID_ANLIEFERBESTAETIGUNG =" & ID_ANLIEFERBESTAETIGUNG_NEW & " WHERE TRANSPORTAUFTRAG.ID=0" & ID_TA)
        End If

        Return ID_ANLIEFERBESTAETIGUNG_NEW

    End Function

    ''' <summary>
    ''' Acts only once the main transport's latest JALVEVIA status is 150. It copies the main geo
    ''' position to every pre-transport and records status 150 for each one. Returns True when at
    ''' least one pre-transport was handled.
    ''' </summary>
    Public Shared Function UpdateTransport_Pretransport(IdTransportAuftrag As Integer) As Boolean
        Dim result As Boolean = False

        ' A cancelled main transport with messages reads as 30, and one without messages reads as
        ' 10, so neither gets past this test.
        If GetLastStatusID(IdTransportAuftrag, JalveviaType.Transport) <> 150 Then Return False

        ' Any failure is rethrown with a prefixed message and the original exception as its inner
        ' exception.
        Try
            Dim mainGeoPositionId As Integer = 0
            ' Get the geo position id of the main transport
            Dim mainTransportDT As DataTable = DALLogistik.C_Data.Table("SELECT ID_GEO_POSITION " &
                                        " FROM TRANSPORTAUFTRAG " &
                                        " WHERE ID = " & IdTransportAuftrag)

            If mainTransportDT.Rows.Count > 0 AndAlso Not IsDBNull(mainTransportDT.Rows(0)("ID_GEO_POSITION")) Then
                mainGeoPositionId = CInt(mainTransportDT.Rows(0)("ID_GEO_POSITION"))
            End If
            mainTransportDT = Nothing

            ' Pre-transports are the orders that point to this order and for which a pre-freight
            ' note exists on this order. Each pre-transport is listed once.
            Dim preTransportDT As DataTable = DALLogistik.C_Data.Table("SELECT DISTINCT t1.ID, t1.ID_TRANSPORTAUFTRAG_PRETRANSP , t1.ID_GEO_POSITION " &
                                        " FROM TRANSPORTAUFTRAG t " &
                                        " INNER JOIN TRANSPORTAUFTRAG t1 ON t1.ID_TRANSPORTAUFTRAG_PRETRANSP = t.ID " &
                                        " INNER JOIN LIEFERSCHEIN L ON L.ID_TRANSPORTAUFTRAG = t1.ID_TRANSPORTAUFTRAG_PRETRANSP " &
                                        " WHERE t.ID = " & IdTransportAuftrag & " AND ISNULL(L.IST_VORFRACHT, 0) = 1")

            For Each row As DataRow In preTransportDT.Rows
                Dim pretransportId As Integer = CInt(row("ID"))
                ' A NULL geo position reads as 0 through the 0 prefix.
                Dim geoPosId As Integer = CInt("0" & row("ID_GEO_POSITION").ToString)

                ' Without a main geo position the geo step is skipped, but the status 150 entry is
                ' still recorded.
                If mainGeoPositionId <> 0 Then
                    If geoPosId = 0 Then
                        ' If the geo position id of the pretransport is 0, insert a new geo position for the pretransport copying from the main transport
                        Dim V_NEW_GEO_POSITION As DataTable = DALLogistik.C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG, " &
                                                                                            "ID_USERS, " &
                                                                                            "DATUM, " &
                                                                                            "DATUM_ANDERUNG, " &
                                                                                            "GEO) " &
                                                            " OUTPUT INSERTED.ID " &
                                                            " SELECT " & C_LogistikDLL.ID_USER & ", " &
                                                                      C_LogistikDLL.ID_USER & ", " &
                                                                      "GETDATE(), " &
                                                                      "GETDATE(), " &
                                                                      "GEO " &
                                                            " FROM GEO_POSITION " &
                                                            " WHERE ID = " & mainGeoPositionId)

                        If V_NEW_GEO_POSITION.Rows.Count > 0 Then
                            Dim newGeoPositionId As Integer = CInt(V_NEW_GEO_POSITION.Rows(0)(0))
                            ' Update the pretransport's ID_GEO_POSITION with the new geo position ID
                            DALLogistik.C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_GEO_POSITION = " & newGeoPositionId & " WHERE ID = " & pretransportId)
                        End If
                        V_NEW_GEO_POSITION = Nothing
                    Else
                        ' If the pretransport already has a geo position id, update the coordinates of the pretransport's geo position to match the main transport's geo position
                        DALLogistik.C_Data.ExecuteSQL(" UPDATE GEO_POSITION" &
                                                          " SET GEO = GT.GEO " &
                                                          " FROM GEO_POSITION " &
                                                          " LEFT JOIN GEO_POSITION GT on GT.ID= " & mainGeoPositionId &
                                                          " WHERE GEO_POSITION.ID =" & geoPosId)
                    End If
                End If

                ' The transport-order helper records status 150 for each pre-transport, and every
                ' recorded one sets the result to True.
                Dim objTDN As New C_JALVEVIA_TO
                objTDN.InsertIntoJALVEVIA(pretransportId, 150)

                result = True
            Next

        Catch ex As Exception
            Throw New Exception("Error updating pretransport coordinates: " & ex.Message, ex)
        End Try

        Return result

    End Function

#Region "Mail JALVEVIA"

    ''' <summary>
    ''' Fills subject and body of mData from the allowed template "JALVEVIA_" plus the type's table.
    ''' mData is left unchanged when there is no template or when the placeholder procedure returns
    ''' no row.
    ''' </summary>
    Public Shared Sub MailJALVEVIA_AddContent(ID_Kopf As Integer, jalveviaTyp As JalveviaType, ByRef mData As C_MailData)

        ' The template and the placeholder procedure are both keyed by JALVEVIA_ followed by
        ' jalveviaTyp.Table.
        Dim propertyName As String = "JALVEVIA_" & jalveviaTyp.Table
        ' UNZULASSIG = 0 also drops templates whose flag is NULL, since a comparison with NULL is
        ' not true. The first matching template is used.
        Dim dTable As DataTable = DALLogistik.C_Data.Table("SELECT EINST_EMAIL_TEXT.ID " &
                                                               " , EINST_EMAIL_TEXT.MAIL_SUBJECT" &
                                                               " , EINST_EMAIL_TEXT.MAIL_BODY" &
                                                               " , ISNULL(EINST_EMAIL_TEXT.UNZULASSIG,0) AS UNZULASSIG " &
                                                               " FROM EINST_EMAIL_TEXT " &
                                                               " WHERE EINST_EMAIL_TEXT.PROPERTY_NAME='" & propertyName & "' AND EINST_EMAIL_TEXT.UNZULASSIG =0")
        If dTable.Rows.Count > 0 Then

            Dim dPlsHolder As DataTable
            Dim spName As String = "cust_wfp_EMAIL_TEXTBAUSTEINE_SEL"
            ' The property name is bound with a length of 40.
            Dim pars() As SqlParameter = {
                DALLogistik.C_Data.ParBindInt32("pID", ID_Kopf),
                DALLogistik.C_Data.ParBindNVarCh("pPROPERTY_NAME", 40, propertyName),
                DALLogistik.C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                DALLogistik.C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)
                }
            ' The procedure returns the values for this document. Each column name is a
            ' placeholder, and its value is read from the first row.
            dPlsHolder = DALLogistik.C_Data.Table(spName, pars)
            If dPlsHolder.Rows.Count > 0 Then
                ' Subject and body are set only together, and ConvertBodyToView is called last, on
                ' the finished body.
                mData.MailSubject = Mail_ReplacePlaceHolders(dTable.Rows(0)("MAIL_SUBJECT").ToString, dPlsHolder)
                mData.MailBody = Mail_HtmlBody(dTable.Rows(0)("MAIL_BODY"), dPlsHolder)
                mData.ConvertBodyToView(mData.MailBody)
            End If

        End If
        dTable = Nothing

    End Sub

    ''' <summary>
    ''' Replaces each {COLUMN} with the first row's value of that column, so a column NUMMER holding
    ''' LS7 turns {NUMMER} into LS7. Placeholders without a matching column stay as written, and
    ''' values are inserted as they are, also into HTML.
    ''' </summary>
    Private Shared Function Mail_ReplacePlaceHolders(origText As String, dtSource As DataTable) As String

        Dim sReturn As String
        If dtSource.Rows.Count = 0 Then
            sReturn = origText
        Else

            sReturn = origText
            For i As Integer = 0 To dtSource.Columns.Count - 1
                Dim sNAme = dtSource.Columns(i).ColumnName
                sReturn = Replace(sReturn, "{" & sNAme & "}", dtSource.Rows(0)(sNAme).ToString)
            Next

        End If

        Return sReturn
    End Function

    ''' <summary>
    ''' MAIL_BODY is stored as bytes. It is loaded as HTML into a DevExpress document server and
    ''' read back through HtmlText before placeholders are replaced. A NULL body gives empty text,
    ''' and a value that is not a byte array makes DirectCast throw.
    ''' </summary>
    Private Shared Function Mail_HtmlBody(objHtmlBody As Object, dtSource As DataTable) As String
        Dim strHtmlBody As String

        If Not IsDBNull(objHtmlBody) Then

            Dim memStream As New IO.MemoryStream(DirectCast(objHtmlBody, Byte()))
            Dim rEdit As New DevExpress.XtraRichEdit.RichEditDocumentServer
            rEdit.LoadDocument(memStream, DevExpress.XtraRichEdit.DocumentFormat.Html)
            strHtmlBody = Mail_ReplacePlaceHolders(rEdit.HtmlText, dtSource)

        Else
            strHtmlBody = ""
        End If

        Return strHtmlBody
    End Function

#End Region

    ' Nr-Kreis für LieferscheinNummer ermöglichen
    Public Shared Function generateNewLieferscheinNummer(IdKopf As Integer) As String


        ' gen builds the candidate and the pending counter statement, and Check writes that
        ' statement when the number is free. Only then are the header and details renumbered.
        ' Returns empty text when generation is not possible, the check fails or the counter is 0.
        Dim GenNr As New C_GenNr("LIEFERSCHEIN")

        If GenNr.isPossibleGen Then
            Dim Nr As String = GenNr.gen(C_LogistikDLL.ID_ACL)
            ' Check() passes checkForUnq True and IdAcl 0.
            If Nr <> "" AndAlso GenNr.Check() Then
                Dim lastNr = GenNr.LastNr
                ' NUMBER_ stores the counter value that was placed into the number.
                If lastNr > 0 Then
                    'update Nummer - Kopf - Lieferschein
                    DALLogistik.C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET " &
                                                    "  NUMMER = '" & Nr.Replace("'", "''") & "' " &
                                                    "  ,NUMBER_ = " & If(lastNr > 0, lastNr, " NULL ") &
                                                    " WHERE LIEFERSCHEIN.ID =0" & IdKopf)

                    'update Nummer - Detail - Lieferschein
                    Dim dT_Details As DataTable = DALLogistik.C_Data.Table(String.Format("select ID from LIEFERSCHEIN_DETAIL where ID_LIEFERSCHEIN =0{0} " &
                                                                " order by  LEN(PROJEKT_NUMMER), PROJEKT_NUMMER", IdKopf))
                    ' Details are ordered by PROJEKT_NUMMER length and then text, so "_2" sorts before "_10".
                    ' Each detail gets ORDNUNG i and PROJEKT_NUMMER "<number>_i", for example
                    ' "LS0007_1", "LS0007_2".
                    For i As Integer = 0 To dT_Details.Rows.Count - 1
                        ' Quotes in the number are doubled for the SQL literal.
                        DALLogistik.C_Data.ExecuteSQL((String.Format("UPDATE LIEFERSCHEIN_DETAIL SET ORDNUNG={0}, PROJEKT_NUMMER='{1}_{2}'" &
                                                     " WHERE ID=0", i + 1, Nr.Replace("'", "''"), i + 1) +
                                                    dT_Details.Rows(i)("ID").ToString))
                    Next
                    dT_Details = Nothing
                    Return Nr
                End If
            End If
        End If

        Return ""

    End Function

    ''' <summary>
    ''' Generates the next number for one module from its default EINST_NR format and a per-period
    ''' counter in EINST_NR_NUM. gen fills _LastNr, _intLastNumber and _LastSQL. Check then runs
    ''' _LastSQL, and that run is what advances the stored counter.
    ''' </summary>
    Protected Class C_GenNr

        ''' <summary>
        ''' Holds the candidate from the last gen call and is empty until then.
        ''' </summary>
        Private _LastNr As String
        ''' <summary>
        ''' Holds the counter value used in _LastNr; the constructor resets it to 0.
        ''' </summary>
        Private _intLastNumber As Integer = 1
        ''' <summary>
        ''' Holds the INSERT or UPDATE for EINST_NR_NUM that gen prepares and Check runs.
        ''' </summary>
        Private _LastSQL As String


        ''' <summary>
        ''' True only with exactly one default format row whose FORMATNR is set.
        ''' </summary>
        Private ReadOnly _isFormatDefined As Boolean
        Private ReadOnly _isManuall As Boolean = False
        Private ReadOnly _Modul As String
        Private ReadOnly isLocked As Boolean

        ''' <summary>
        ''' Generation is possible with a defined format or with the manual flag.
        ''' </summary>
        Public ReadOnly Property isPossibleGen As Boolean
            Get
                Return _isFormatDefined Or _isManuall
            End Get
        End Property

        Public ReadOnly Property LastNr As Integer
            Get
                Return _intLastNumber
            End Get
        End Property

        Public ReadOnly Property AllowManualEdit As Boolean
            Get
                Return _isManuall
            End Get
        End Property

        ''' <summary>
        ''' Loads the default setting for the module. The manual flag comes from the first row, even
        ''' when several rows make the format count as undefined.
        ''' </summary>
        Public Sub New(Modul As String)
            _Modul = Modul

            _LastNr = ""
            _intLastNumber = 0
            _LastSQL = "'"

            Dim t As DataTable = DALLogistik.C_Data.Table("SELECT FORMATNR, ISNULL(MANUELL,0) MANUELL FROM EINST_NR WHERE STANDART = 1 AND MODUL = '" & Modul.Replace("'", "''") & "'")
            If t.Rows.Count > 0 Then
                _isManuall = CBool(t.Rows(0)("MANUELL"))
            End If
            _isFormatDefined = t.Rows.Count = 1 AndAlso t.Rows(0)("FORMATNR").ToString <> ""
            t = Nothing

        End Sub

        ''' <summary>
        ''' Replaces the date and ACL tokens in the format and finds the counter slot for the
        ''' current period. It then counts up until ExistValue finds no document with the candidate
        ''' number. The counter change is only prepared in _LastSQL.
        ''' </summary>
        Public Function gen(IdAcl As Integer) As String

            If Not isPossibleGen Then Return ""

            'Reset von dem LastSQL
            _LastSQL = ""

            '***** Lade Informationen von EINST_NR und ACL ***************
            Dim t As DataTable = DALLogistik.C_Data.Table("SELECT " &
                                                          "ACL.VERM_BEZEICH" &
                                                          ",EINST_NR.FORMATNR" &
                                                          ",EINST_NR.ID AS ID_EINST_NR" &
                                                          ",EINST_NR.MANUELL" &
                                                          " FROM EINST_NR LEFT JOIN ACL ON ACL.ID = " & C_LogistikDLL.ID_ACL &
                                                          " WHERE EINST_NR.STANDART = 1 AND EINST_NR.MODUL = '" & _Modul.Replace("'", "''") & "'")

            ' The first default row is used, and the ACL text comes from C_LogistikDLL.ID_ACL, not
            ' from IdAcl.
            Dim Format As String = t.Rows(0)("FORMATNR").ToString
            Dim acl As String = t.Rows(0)("VERM_BEZEICH").ToString
            Dim IdEinstNr As Integer = CInt("0" & t.Rows(0)("ID_EINST_NR").ToString)
            ' This local isManuall is True when MANUELL is NULL or false.
            Dim isManuall As Boolean = CBool(IsDBNull(t.Rows(0)("MANUELL")) OrElse Not t.Rows(0)("MANUELL"))

            t = Nothing
            '********************************************

            Dim posYYYY As Integer = InStr(Format, "YYYY")
            ' YY is looked for only when YYYY is absent, so a four-digit token is not matched
            ' twice. Lower-case tokens are looked up apart from upper-case ones. Positions are
            ' 1-based, and 0 means absent.
            Dim posYY As Integer = CInt(IIf(posYYYY = 0, InStr(Format, "YY"), 0))

            Dim posLowYYYY As Integer = InStr(Format, "yyyy")
            Dim posLowYY As Integer = CInt(IIf(posLowYYYY = 0, InStr(Format, "yy"), 0))

            Dim posMM As Integer = InStr(Format, "MM")
            Dim posLowMM As Integer = InStr(Format, "mm")

            Dim posDD As Integer = InStr(Format, "DD")
            Dim posLowDD As Integer = InStr(Format, "dd")
            '*****************************

            If posYYYY <> 0 Then
                ' All date positions are taken from the unchanged format. They stay valid because
                ' each token is replaced by text of its own length: four year digits, two year
                ' digits, and a two-digit month and day.
                Format = Left(Format, posYYYY - 1) & Today.Year & Mid(Format, posYYYY + 4)
            End If

            If posYY <> 0 Then
                Format = Left(Format, posYY - 1) & Right(Today.Year.ToString, 2) & Mid(Format, posYY + 2)
            End If

            If posLowYYYY <> 0 Then
                Format = Left(Format, posLowYYYY - 1) & Today.Year & Mid(Format, posLowYYYY + 4)
            End If
            If posLowYY <> 0 Then
                Format = Left(Format, posLowYY - 1) & Right(Today.Year.ToString, 2) & Mid(Format, posLowYY + 2)
            End If

            If posMM <> 0 Then
                ' Right with a 00 prefix pads the month, so 7 becomes 07.
                Format = Left(Format, posMM - 1) & Right("00" & Today.Month.ToString, 2) & Mid(Format, posMM + 2)
            End If
            If posLowMM <> 0 Then
                Format = Left(Format, posLowMM - 1) & Right("00" & Today.Month.ToString, 2) & Mid(Format, posLowMM + 2)
            End If

            If posDD <> 0 Then
                Format = Left(Format, posDD - 1) & Right("00" & Today.Day.ToString, 2) & Mid(Format, posDD + 2)
            End If
            If posLowDD <> 0 Then
                Format = Left(Format, posLowDD - 1) & Right("00" & Today.Day.ToString, 2) & Mid(Format, posLowDD + 2)
            End If

            ' ACL is searched only after the date tokens, since its replacement, the ACL's
            ' VERM_BEZEICH, can have any length.
            Dim posACL As Integer = InStr(Format, "ACL")
            If posACL <> 0 Then
                Format = Left(Format, posACL - 1) & acl & Mid(Format, posACL + 3)
            End If

            Dim posNUM As Integer = InStr(Format, "NUM")

            ' Lower-case x counts as a digit placeholder too, so every x in the text, including
            ' any in the ACL text, becomes X.
            Format = Format.Replace("x", "X")
            Dim posX As Integer = InStr(Format, "X")
            Dim posXEnd As Integer = -1

            ' posXEnd marks the end of the first run of X. In LS-XXXX, posX is 4 and posXEnd is 7,
            ' a width of four digits.
            If posX <> 0 Then
                For i As Integer = posX To Len(Format)
                    If Mid(Format, i, 1) <> "X" Then Exit For
                    posXEnd = i
                Next
            End If

            ' Stops with empty text when MANUELL is set and the format is empty.
            If Not (Not isManuall And Format = "") Then


                '***** Definition des SQL Statments ***************
                Dim SQL As String = "SELECT ID,LAST_NUMMER" &
                                    " FROM EINST_NR_NUM" &
                                    " WHERE ID_EINST_NR = " & IdEinstNr &
                                    IIf(posYYYY = 0, "", " AND B_YYYY = " & Today.Year) &
                                    IIf(posLowYYYY = 0, "", " AND S_YYYY = " & Today.Year) &
                                    IIf(posLowYY = 0, "", " AND S_YY = " & Right(Today.Year.ToString, 2)) &
                                    IIf(posYY = 0, "", " AND B_YY = " & Right(Today.Year.ToString, 2)) &
                                    IIf(posMM = 0, "", " AND B_MM = " & Today.Month.ToString) &
                                    IIf(posLowMM = 0, "", " AND S_MM = " & Today.Month.ToString) &
                                    IIf(posLowDD = 0, "", " AND S_DD = " & Today.Day.ToString) &
                                    IIf(posDD = 0, "", " AND B_DD = " & Today.Day.ToString) &
                                    IIf(posACL = 0, "", " AND ACL = '" & acl.Replace("'", "''") & "'")

                ' The counter row is matched on the setting plus one column per date token and the
                ' ACL text, so the count restarts per period. A format with YYYY as its only date
                ' token keeps one counter per year.
                Dim nr As Integer = 0
                Dim idNummer As Integer = 0

                t = DALLogistik.C_Data.Table(SQL)

                ' Without a counter row, or with a NULL LAST_NUMMER, counting starts from 0 and a
                ' new counter row is inserted.
                If t.Rows.Count > 0 AndAlso Not IsDBNull(t.Rows(0)("LAST_NUMMER")) Then
                    idNummer = CInt(t.Rows(0)("ID"))
                    nr = CInt(t.Rows(0)("LAST_NUMMER"))
                End If

                t = Nothing
                '*****************************

                _LastNr = ""
                ' LAST_NUMMER 41 gives 42, padded to the run width, so LS-XXXX becomes LS-0042,
                ' and LS-0043 if that number is taken. Right keeps only the last digits, so 12345
                ' in four places gives 2345. NUM is replaced by the plain count.
                Do
                    nr += 1

                    If posXEnd <> -1 Then
                        _LastNr = Left(Format, posX - 1) & Right(StrDup(posXEnd - posX + 1, "0") & nr.ToString, posXEnd - posX + 1) & Mid(Format, posXEnd + 1)
                    ElseIf posNUM <> 0 Then
                        _LastNr = Left(Format, posNUM - 1) & nr.ToString & Mid(Format, posNUM + 3)
                    End If

                Loop While ExistValue(_LastNr, IdAcl)

                ' A new counter row stores the period values of the tokens in use and NULL for the
                ' rest.
                If idNummer = 0 Then
                    _LastSQL = "INSERT INTO EINST_NR_NUM (ID_EINST_NR,LAST_NUMMER,S_YYYY,B_YYYY,S_YY,B_YY,S_MM,B_MM,S_DD,B_DD,ACL) " &
                               "VALUES (" & IdEinstNr & "," & nr & "," &
                               IIf(posLowYYYY = 0, "NULL", Today.Year) & "," &
                               IIf(posYYYY = 0, "NULL", Today.Year) & "," &
                               IIf(posLowYY = 0, "NULL", Right(Today.Year.ToString, 2)) & "," &
                               IIf(posYY = 0, "NULL", Right(Today.Year.ToString, 2)) & "," &
                               IIf(posLowMM = 0, "NULL", Today.Month.ToString) & "," &
                               IIf(posMM = 0, "NULL", Today.Month.ToString) & "," &
                               IIf(posLowDD = 0, "NULL", Today.Day.ToString) & "," &
                               IIf(posDD = 0, "NULL", Today.Day.ToString) & "," &
                               IIf(posACL = 0, "NULL", "'" & acl.Replace("'", "''") & "'") & ")"
                Else
                    _LastSQL = "UPDATE EINST_NR_NUM SET LAST_NUMMER = " & nr & " WHERE ID = " & idNummer

                End If

                _intLastNumber = nr
                Return _LastNr
            End If

            Return ""

        End Function

        Public Function Check() As Boolean
            Return Check(True, True, 0)
        End Function

        ''' <summary>
        ''' Returns False when generation is off or no candidate exists. A free candidate runs
        ''' _LastSQL and returns True. A taken candidate returns False when checkForUnq is set and
        ''' True otherwise, without writing the counter. Calling gen without Check leaves the stored
        ''' counter unchanged, so the next gen yields the same number.
        ''' </summary>
        Public Function Check(checkForUnq As Boolean, showMsg As Boolean, IdAcl As Integer) As Boolean

            Dim Result As Boolean = False

            If Not isPossibleGen Then Return False

            If _LastNr = "" Then
                Return False
            End If

            If ExistValue(_LastNr, IdAcl) Then

                If isLocked Then
                    gen(IdAcl)
                    DALLogistik.C_Data.ExecuteSQL(_LastSQL)
                    Result = True
                ElseIf checkForUnq Then
                    Result = False
                Else
                    Result = True
                End If
            Else
                DALLogistik.C_Data.ExecuteSQL(_LastSQL)
                Result = True
            End If

            Return Result

        End Function

        ''' <summary>
        ''' Looks up the candidate by exact NUMMER in the module's document table, or by NAME in
        ''' BM_KOPF for BM. Quotes are doubled for the literal.
        ''' </summary>
        Private Function ExistValue(pValue As String, IdAcl As Integer) As Boolean

            Dim SQL As String = ""
            Dim safeValue As String = pValue.Replace("'", "''")
            Select Case _Modul
                Case "BM"
                    SQL = "SELECT ID FROM BM_KOPF WHERE NAME = '" & safeValue & "'"
                Case "LOGBER"
                    SQL = "SELECT ID FROM BEREITSMELDUNG WHERE NUMMER = '" & safeValue & "'"
                Case "TRANSPORT"
                    SQL = "SELECT ID FROM TRANSPORTAUFTRAG WHERE " & " NUMMER = '" & safeValue & "'"
                Case "ANLIEFERBESTAETIGUNG"
                    SQL = "SELECT ID FROM ANLIEFERBESTAETIGUNG WHERE NUMMER = '" & safeValue & "'"
                Case "LIEFERSCHEIN"
                    SQL = "SELECT ID FROM LIEFERSCHEIN WHERE NUMMER = '" & safeValue & "'"
            End Select

            Dim t As DataTable = DALLogistik.C_Data.Table(SQL)

            ExistValue = t.Rows.Count <> 0
            t = Nothing

        End Function

        ''' <summary>
        ''' Increments a text number from the right with carry. A digit 0-8 or a letter up to y or Y
        ''' goes up by one and stops; 9, z and Z wrap to 0, a and A and carry on. Other characters
        ''' are kept and passed over. A9 gives B0, A-9 gives B-0, and 99 carries past the front to
        ''' give 100. Empty input counts as 0 and gives 1.
        ''' </summary>
        Public Function GenerateNextNumber(strLastNr As String) As String

            Dim x, lastChar As Integer
            Dim increased As Boolean = False
            If strLastNr = "" Then strLastNr = "0"

            For x = 0 To Len(strLastNr) - 1
                lastChar = Asc(Mid$(strLastNr, Len(strLastNr) - x, 1))
                Select Case lastChar
                    Case 48 To 56 ' 0-8 
                        lastChar = lastChar + 1
                        increased = True
                        Exit For
                    Case 97 To 121 ' a-y
                        lastChar = lastChar + 1
                        increased = True
                        Exit For
                    Case 65 To 89 ' A-Y
                        lastChar = lastChar + 1
                        increased = True
                        Exit For

                    ' next char
                    Case 57 'neue Nr zero ( 9 -> 0) 
                        lastChar = 48
                    Case 122 ' z -> a
                        lastChar = 97
                    Case 90 ' Z -> A
                        lastChar = 65
                End Select

                ' Mid$ used as a statement overwrites one character in place, at the position
                ' counted from the end.
                Mid$(strLastNr, Len(strLastNr) - x) = Chr(lastChar)
            Next

            If Not increased Then
                strLastNr = "1" + strLastNr
            Else
                ' After Exit For, x still points at the increased character, which is written
                ' here.
                Mid$(strLastNr, Len(strLastNr) - x) = Chr(lastChar)
            End If
            GenerateNextNumber = strLastNr
        End Function

    End Class

End Class
