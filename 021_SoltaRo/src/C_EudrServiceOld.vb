' Drives three due-diligence-statement exchanges with an external web API: fetching statement
' info, fetching a full statement, and submitting a statement. Each exchange is split into a
' GetData step that reads rows through a configurable stored procedure, a Service step that posts
' a DTO through CallApiService, and a SaveData step that writes the response into the EUDR tables
' and hands the logged XML to cust_wfp_EUDR_SERVICE_UPD. CallApiService logs in through
' getLoginToken, wraps the payload together with the config, and reports failures as
' ServiceResponse values rather than exceptions. LogToXml writes request and response snapshots
' into the folder given by SetTempPath, so that property must be assigned before any call that
' logs.
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports SoltaRo.DALLogistik
Imports SoltaRo.Models.EUDR
Imports SoltaRo.Models.EUDR.API_OLD
Imports SoltaRo.Models.EUDR.WCF
Imports SoltaRo.Models.UNI

''' <summary>
''' Callers are expected to chain the three steps of one action, passing each step's return value
''' into the next and using the same IdKopf for the header row throughout.
''' </summary>
Public Class C_EudrServiceOld
    Private ReadOnly _config As EudrServiceConfig
    ''' <summary>
    ''' Shared base for both the login URL and the service URL; getApiServiceUrl normalises slashes,
    ''' so a trailing slash here is optional.
    ''' </summary>
    Private ReadOnly _serviceApiBaseUrl As String = ""

    ''' <summary>
    ''' Default name of the read procedure used by every GetData step and by Fill_SubmitStatement;
    ''' the constructor may replace it.
    ''' </summary>
    Private ReadOnly procedureDataSel As String = "wfp_EUDR_SERVICE_DATA_SEL"
    ''' <summary>
    ''' Target folder for XML snapshots. It stays Nothing until SetTempPath is assigned, and
    ''' LogToXml combines it into a path outside its Try, so it must be set before the first service
    ''' call or SaveData.
    ''' </summary>
    Private _tempPath As String

    ''' <summary>
    ''' Validation runs first, so a config with any empty required field throws ArgumentException
    ''' before the options lookup is made.
    ''' </summary>
    Public Sub New(config As EudrServiceConfig, serviceApiBaseUrl As String)
        _config = config
        _serviceApiBaseUrl = serviceApiBaseUrl
        ValidateConfig()
        ' A non-empty option text overrides the read procedure name; an empty result keeps the
        ' default. Assigning a ReadOnly field is allowed here because this is the constructor.
        Dim customProc = C_LogistikDLL.OptionenGetText("SQLspEUDRService_SEL")
        If customProc <> "" Then procedureDataSel = customProc

    End Sub

    ''' <summary>
    ''' Write-only setter; there is no getter, and nothing else in the class assigns _tempPath.
    ''' </summary>
    Public WriteOnly Property SetTempPath As String
        Set(value As String)
            _tempPath = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the header through the read procedure with type GET_DDS_UUID and an empty action, and
    ''' wraps the first row's identifiers column as the single entry of the request list. Returns
    ''' Nothing when the procedure yields no rows.
    ''' </summary>
    Public Function RunGetDdsInfo_GetData(IdKopf As Integer) As EUDRStatementInfoRequestDto
        Dim res As New EUDRStatementInfoRequestDto
        Try
            Dim ActionName As String = "GET_DDS_UUID"

            Dim dt = C_Data.Table(procedureDataSel, {C_Data.ParBindInt32("pID_KOPF", IdKopf),
                                                    C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                                                    C_Data.ParBindNVarCh("pTYP", 50, ActionName),
                                                    C_Data.ParBindNVarCh("pACTION", 50, "")})

            If dt.Rows.Count = 0 Then Return Nothing
            Dim dtRow = dt.Rows(0)
            ' Only one identifier is sent per request, even though the DTO holds a list; further
            ' rows from the procedure are ignored.
            res = New EUDRStatementInfoRequestDto With {
                .idetifier = New List(Of String) From {
                    dtRow.ToFieldValue(Of String)("identifiers", True)
                }}
            Return res
        Catch ex As Exception
            ' The original exception is kept as InnerException so the database error detail
            ' survives the German/English wrapper text.
            Throw New Exception($"Error DDS info - getData:{vbCrLf}{ex.Message}", ex)
        End Try
    End Function

    ''' <summary>
    ''' Posts to the getDdsInfo action. A failed response becomes an exception whose text carries
    ''' the error code in brackets when one is set, e.g. code API03 with message Request timeout
    ''' gives "Web Api Fehler[API03]" followed by a line break and "Request timeout".
    ''' </summary>
    Public Function RunGetDdsInfo_Service(IdKopf As Integer, requestDto As EUDRStatementInfoRequestDto) As EUDRStatementInfoResponseDto
        Dim serviceResponse = CallApiService(Of EUDRStatementInfoRequestDto, EUDRStatementInfoResponseDto)("getDdsInfo", requestDto)
        If serviceResponse.Success Then
            Return serviceResponse.Data
        Else
            Throw New Exception($"Web Api Fehler{If(serviceResponse.ErrorCode <> "", $"[{serviceResponse.ErrorCode}]", "")}{vbCrLf}{serviceResponse.Message}")
        End If
    End Function

    ''' <summary>
    ''' Returns IdKopf on success. Return Nothing in an Integer function yields 0, so 0 means the
    ''' response had no usable statement info. Only the first statementInfo entry is saved. Database
    ''' errors are captured, not thrown immediately, so that the custom procedure always gets a call
    ''' with the error flag before the outcome is decided.
    ''' </summary>
    Public Function RunGetDdsInfo_SaveData(IdKopf As Integer, respData As EUDRStatementInfoResponseDto) As Integer
        If respData Is Nothing Then Return Nothing
        If respData.statementInfo.Count = 0 Then Return Nothing
        Dim statementInfo = respData.statementInfo(0)
        If statementInfo Is Nothing Then Return Nothing
        ' The XML is produced before any database write so it can still be passed to the custom
        ' procedure when the updates fail.
        Dim xmlString = LogToXml(statementInfo, "getDdsInfo_Response")
        Dim isError As Boolean = False
        Dim exep As Exception = Nothing
        Dim dt As DataTable
        Try
            ' The validity range runs from the statement date to exactly one year later via
            ' AddYears(1); the dates are inlined through ToSQL while the text fields go through
            ' parameters. NAME receives the internal reference number.
            C_Data.ExecuteSQL($"UPDATE EUDR_KOPF SET DATUM_ANDERUNG = getdate(), ID_USERS_ANDERUNG = {C_LogistikDLL.ID_USER} " &
                              ", UUID = @UUID, REFERENZNUMMER = @REFERENZNUMMER , VERIFIZIERUNGSNUMMER= @VERIFIZIERUNGSNUMMER, NAME = @NAME" &
                              $", DATUM_VON = {statementInfo.date.ToSQL}" &
                              $", DATUM_BIS = {statementInfo.date.AddYears(1).ToSQL}" &
                              $" WHERE ID = {IdKopf}", C_Data.ParBindNVarCh("UUID", 150, statementInfo.identifier, True),
                               C_Data.ParBindNVarCh("REFERENZNUMMER", 150, statementInfo.referenceNumber, True),
                               C_Data.ParBindNVarCh("VERIFIZIERUNGSNUMMER", 150, statementInfo.verificationNumber, True),
                               C_Data.ParBindNVarCh("NAME", 150, statementInfo.internalReferenceNumber, True))


            ' Uppercased so it matches the LANG column of T_EUDR_STATUS, e.g. a status value
            ' available becomes AVAILABLE.
            Dim StatusText = statementInfo.status.ToString.ToUpper
            ' Inserts the status row only if that status is known and not already recorded for
            ' this header: the inner join drops unknown texts, and the left join with ES.ID IS
            ' NULL drops a status the header already has, so repeated calls add no duplicates.
            C_Data.ExecuteSQL("INSERT INTO EUDR_STATUS(ID_EUDR_KOPF, ID_T_EUDR_STATUS, DATUM, ID_USERS) " &
                              $" SELECT {IdKopf}, T_EUDR_STATUS.ID,  GETDATE(), {C_LogistikDLL.ID_USER} " &
                              " FROM  ( SELECT @STATUS AS LANG) M " &
                              " inner join T_EUDR_STATUS on T_EUDR_STATUS.LANG = m.LANG " &
                              " LEFT JOIN EUDR_STATUS ES ON ES.ID_T_EUDR_STATUS = T_EUDR_STATUS.ID AND ES.ID_EUDR_KOPF = " & IdKopf &
                              " WHERE ES.ID IS NULL ",
                              C_Data.ParBindNVarCh("STATUS", 150, StatusText, True)
                              )

        Catch ex As Exception
            ' The exception is held back so the custom procedure below still runs, receiving
            ' pERROR = 1.
            isError = True
            exep = New Exception($"Error Save Data{vbCrLf}{ex.Message}", ex)
        End Try
        dt = Nothing
        Try
            Dim ProcName1 As String = "cust_wfp_EUDR_SERVICE_UPD"
            ' Runs whether or not the updates succeeded; pXML is sized to the exact length of the
            ' logged XML.
            dt = C_Data.Table(ProcName1,
                              {C_Data.ParBindInt32("pID_KOPF", IdKopf),
                              C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                              C_Data.ParBindInt32("pERROR", If(isError, 1, 0)),
                              C_Data.ParBindNVarCh("pTYP", 50, "GET_DDS_UUID"),
                              C_Data.ParBindNVarCh("pXML", xmlString.Length, xmlString)})
        Catch ex As Exception
            Throw New Exception($"Error Save Data [cust_wfp_EUDR_SERVICE_UPD]{vbCrLf}{ex.Message}", ex)
        End Try
        ' If the custom procedure returns a row, its IS_ERROR alone decides the result and any
        ' captured save error is not rethrown; the captured error is only rethrown when the
        ' procedure returns no rows.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Dim IsError1 As Boolean = dt.Rows(0)("IS_ERROR")
            Dim ErrorText1 As String = dt.Rows(0)("ERROR_TEXT").ToString
            If IsError1 Then
                Throw New Exception($"Error Custom Save Data{vbCrLf}{ErrorText1}", New Exception(ErrorText1))
            End If
        Else
            If isError Then
                Throw exep
            End If
        End If

        Return IdKopf
    End Function

    ''' <summary>
    ''' Reads the reference and verification numbers for the header through the read procedure with
    ''' type GET_STATEMENT. Returns Nothing when no row comes back.
    ''' </summary>
    Public Function RunGetStatement_GetData(IdKopf As Integer) As EUDRStatementByIdentifiersRequestDto
        Try
            Dim ActionName As String = "GET_STATEMENT"
            Dim dt = C_Data.Table(procedureDataSel,
                                          {C_Data.ParBindInt32("pID_KOPF", IdKopf),
                                          C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                                          C_Data.ParBindNVarCh("pTYP", 50, ActionName),
                                          C_Data.ParBindNVarCh("pACTION", 50, "")})
            If dt.Rows.Count = 0 Then Return Nothing
            Dim dtRow = dt.Rows(0)

            Dim res As New EUDRStatementByIdentifiersRequestDto With {
                    .referencenumber = dtRow.ToFieldValue(Of String)("referenceNumber", True),
                    .verificationnumber = dtRow.ToFieldValue(Of String)("verificationNumber", True)}
            Return res
        Catch ex As Exception
            Throw New Exception($"Error DDS statement - getData: {vbCrLf}{ex.Message}", ex)
        End Try
    End Function


    ''' <summary>
    ''' Posts to getStatementByIdentifiers; failure handling and message format match
    ''' RunGetDdsInfo_Service.
    ''' </summary>
    Public Function RunGetStatement_Service(IdKopf As Integer, uploadData As EUDRStatementByIdentifiersRequestDto) As EUDRStatementByIdentifiersResponseDto
        Dim serviceResponse = CallApiService(Of EUDRStatementByIdentifiersRequestDto, EUDRStatementByIdentifiersResponseDto)("getStatementByIdentifiers", uploadData)
        If serviceResponse.Success Then
            Return serviceResponse.Data
        Else
            Throw New Exception($"Web Api Fehler{If(serviceResponse.ErrorCode <> "", $"[{serviceResponse.ErrorCode}]", "")}{vbCrLf}{serviceResponse.Message}")
        End If
    End Function

    ''' <summary>
    ''' Applies a fetched statement to the database: updates the header, records the status, removes
    ''' previously imported products and re-inserts commodities with their species, producers and
    ''' geo objects. Returns IdKopf, or 0 (Nothing as Integer) when the response or its statement is
    ''' missing. Errors follow the same capture-then-report pattern as RunGetDdsInfo_SaveData.
    ''' </summary>
    Public Function RunGetStatement_SaveData(IdKopf As Integer, respData As EUDRStatementByIdentifiersResponseDto) As Integer
        If respData Is Nothing Then Return Nothing
        If respData.statement Is Nothing Then Return Nothing
        Dim xmlString = LogToXml(respData, "getStatementByIdentifiers_Response")
        Dim isError As Boolean = False
        Dim exep As Exception = Nothing

        Dim dt As DataTable


        Dim statement = respData.statement

        Try
            ' The SQL text and its parameter list are grown together, so each optional SET
            ' fragment adds exactly the parameters it references.
            Dim params As New List(Of Microsoft.Data.SqlClient.SqlParameter)
            Dim SQL As String = $"UPDATE EUDR_KOPF SET DATUM_ANDERUNG = getdate(), ID_USERS_ANDERUNG = {C_LogistikDLL.ID_USER} " &
                                ", REFERENZNUMMER = @REFERENZNUMMER "
            params.Add(C_Data.ParBindNVarCh("REFERENZNUMMER", 150, statement.referenceNumber, True))

            ' The operator's name is stored in BEMERKUNG; country columns are touched only when an
            ' operator is present.
            If statement.operator IsNot Nothing Then
                SQL &= ", BEMERKUNG= @BEMERKUNG"
                params.Add(C_Data.ParBindNVarCh("BEMERKUNG", 2000, statement.operator.name, True))
                ' ISNULL keeps the current column value when the country code has no match in
                ' T_NATIONEN, so an unknown code leaves both country columns unchanged. Both
                ' fragments share the one @NATIONEN parameter.
                If statement.operator.country.ToString <> "" Then
                    SQL &= ", ID_T_NATIONEN_ACTIVITY= ISNULL((Select TOP 1 ID FROM T_NATIONEN WHERE KURZ_NATIO = @NATIONEN),ID_T_NATIONEN_ACTIVITY)"
                    SQL &= ", ID_T_NATIONEN_ENTRY= ISNULL((SELECT TOP 1 ID FROM T_NATIONEN WHERE KURZ_NATIO = @NATIONEN),ID_T_NATIONEN_ENTRY)"
                    params.Add(C_Data.ParBindNVarCh("NATIONEN", 150, statement.operator.country, True))
                End If
            End If
            ' Same ISNULL rule: an activity type with no matching T_ACTIVITY_TYPE.LANG leaves
            ' ID_T_ACTIVITY_TYPE as it was.
            If statement.activityType.ToString <> "" Then
                SQL &= ", ID_T_ACTIVITY_TYPE= ISNULL((SELECT TOP 1 ID FROM T_ACTIVITY_TYPE WHERE LANG = @ACTIVITY_TYPE),ID_T_ACTIVITY_TYPE)"
                params.Add(C_Data.ParBindNVarCh("ACTIVITY_TYPE", 150, statement.activityType, True))
            End If

            ' The WHERE clause is appended last, after every optional SET fragment.
            SQL &= $" WHERE ID = {IdKopf}"
            C_Data.ExecuteSQL(SQL, params.ToArray)

            ' Status insertion uses the same once-per-header rule as in RunGetDdsInfo_SaveData.
            If statement.status IsNot Nothing Then
                Dim StatusText = statement.status.status.ToString.ToUpper
                SQL = "INSERT INTO EUDR_STATUS(ID_EUDR_KOPF, ID_T_EUDR_STATUS, DATUM, ID_USERS) " &
                                  $" SELECT {IdKopf}, T_EUDR_STATUS.ID,  GETDATE(), {C_LogistikDLL.ID_USER} " &
                                  " FROM  ( SELECT @STATUS AS LANG) M " &
                                  " inner join T_EUDR_STATUS on T_EUDR_STATUS.LANG = m.LANG " &
                                  " LEFT JOIN EUDR_STATUS ES ON ES.ID_T_EUDR_STATUS = T_EUDR_STATUS.ID AND ES.ID_EUDR_KOPF = " & IdKopf &
                                  " WHERE ES.ID IS NULL "
                C_Data.ExecuteSQL(SQL, C_Data.ParBindNVarCh("STATUS", 150, StatusText, True))
            End If

            ' Only products with DATUM_IMPORT set are removed. The inserts below set that column,
            ' so re-running this import replaces its own earlier rows instead of duplicating them,
            ' while rows with no DATUM_IMPORT stay.
            dt = C_Data.Table("select ID from EUDR_PRODUKT where DATUM_IMPORT IS NOT NULL AND ID_EUDR_KOPF =" & IdKopf)
            For idx As Integer = 0 To dt.Rows.Count - 1
                Dim ProcName As String = "wfp_EUDR_DATA_DEL"
                ' Each product is deleted through wfp_EUDR_DATA_DEL with type PRODUKT rather than
                ' a direct DELETE.
                C_Data.Table(ProcName, {C_Data.ParBindInt32("pID", dt.Rows(idx)("ID")), C_Data.ParBindNVarCh("pTYP", 50, "PRODUKT")})
            Next
            dt = Nothing

            If statement.commodities IsNot Nothing Then
                For iCom = 0 To statement.commodities.Count - 1
                    Dim comItem = statement.commodities(iCom)

                    ' OUTPUT INSERTED.ID makes the insert return the new product key as the first
                    ' cell of the result table.
                    SQL = "INSERT INTO EUDR_PRODUKT (ID_EUDR_KOPF,NHM_NUMMER,BESCHREIBUNG,MASSE_KG ,DATUM_IMPORT) OUTPUT INSERTED.ID " &
                                $" VALUES ({IdKopf}, @NHM_NUMMER, @BESCHREIBUNG, {comItem?.descriptors.goodsMeasure.netWeight.ToSQL}, GETDATE()  )"

                    Dim ID_EUDR_PRODUKT As Integer = C_Data.Table(SQL,
                                                {C_Data.ParBindNVarCh("NHM_NUMMER", 150, comItem.hsHeading, True),
                                                C_Data.ParBindNVarCh("BESCHREIBUNG", 2000, comItem?.descriptors?.descriptionOfGoods, True)},
                                                False).Rows(0)(0)
                    ' The row just inserted is updated again in the same pass; this second
                    ' statement is the one that also writes the volume into MASSE_FM.
                    With comItem
                        C_Data.ExecuteSQL("UPDATE EUDR_PRODUKT SET DATUM_IMPORT = getdate() " &
                                          " , NHM_NUMMER = @NHM_NUMMER " &
                                          " , BESCHREIBUNG = @BESCHREIBUNG " &
                                          $" , MASSE_KG = {.descriptors.goodsMeasure?.netWeight.ToSQL} " &
                                          $" , MASSE_FM = {.descriptors.goodsMeasure?.volume.ToSQL} " &
                                          $" WHERE ID = {ID_EUDR_PRODUKT}",
                                                    C_Data.ParBindNVarCh("NHM_NUMMER", 150, comItem.hsHeading, True),
                                                    C_Data.ParBindNVarCh("BESCHREIBUNG", 2000, comItem?.descriptors?.descriptionOfGoods, True)
                                                    )
                    End With

                    ' All species of one commodity go into a single multi-row INSERT, with
                    ' parameter names suffixed by the index, e.g. two species produce (id,@NAME0,
                    ' @NAME_LATEIN0 ),(id,@NAME1, @NAME_LATEIN1 ).
                    If comItem.speciesInfo IsNot Nothing AndAlso comItem.speciesInfo.Count > 0 Then
                        SQL = "INSERT INTO EUDR_PRODUKT_DETAIL (ID_EUDR_PRODUKT, NAME ,NAME_LATEIN) VALUES "
                        Dim specParams As New List(Of Microsoft.Data.SqlClient.SqlParameter)

                        For iSpec = 0 To comItem.speciesInfo.Count - 1
                            Dim Spec = comItem.speciesInfo(iSpec)
                            SQL &= If(iSpec = 0, "", ",") & $"({ID_EUDR_PRODUKT},@NAME{iSpec}, @NAME_LATEIN{iSpec} )"
                            specParams.Add(C_Data.ParBindNVarCh($"NAME{iSpec}", 150, Spec.commonName, True))
                            specParams.Add(C_Data.ParBindNVarCh($"NAME_LATEIN{iSpec}", 150, Spec.scientificName, True))

                        Next
                        C_Data.ExecuteSQL(SQL, specParams.ToArray)

                    End If

                    If comItem.producers IsNot Nothing AndAlso comItem.producers.Count > 0 Then
                        For iProd = 0 To comItem.producers.Count - 1
                            Dim Producen = comItem.producers(iProd)
                            ' A producer without a name is named from the HS heading and its
                            ' zero-based position, e.g. heading 4401 and the second producer give
                            ' 4401-1. The same text is also written to BESCHREIBUNG.
                            Dim ProducerName = If(String.IsNullOrEmpty(Producen.name), comItem.hsHeading & "-" & iProd, Producen.name)
                            SQL = "INSERT INTO EUDR_PRODUKT_PRODUZENT (ID_EUDR_PRODUKT, NAME ,BESCHREIBUNG ,ID_T_NATIONEN ) OUTPUT INSERTED.ID VALUES "
                            ' The country subquery yields NULL for ID_T_NATIONEN when the code has
                            ' no match; the inserted producer key is read back through OUTPUT
                            ' INSERTED.ID.
                            Dim ID_EUDR_PRODUZENT As Integer = C_Data.Table(SQL & $" ({ID_EUDR_PRODUKT} " &
                                                                            ",@NAME, @BESCHREIBUNG, (SELECT TOP 1 ID FROM T_NATIONEN WHERE KURZ_NATIO =@KURZ_NATIO) )",
                                                                            {C_Data.ParBindNVarCh("NAME", 150, ProducerName, True),
                                                                            C_Data.ParBindNVarCh("BESCHREIBUNG", 150, ProducerName, True),
                                                                            C_Data.ParBindNVarCh("KURZ_NATIO", 150, Producen.country, True)}, False).Rows(0)(0)

                            ' The producer's GeoJSON bytes are parsed; when parsing does not
                            ' succeed, no geo objects are stored for that producer and the loop
                            ' moves on.
                            If Producen.geometryGeojson IsNot Nothing Then
                                Dim geoResult = GalleZa.C_GeoJson.ParseGeometryGeojson(Producen.geometryGeojson)
                                If geoResult.Success Then
                                    Dim geoData As New GalleZa.C_GeoData(4326)
                                    For Each prodData In geoResult.Features

                                        Dim geoSql = ""
                                        Dim geoName = ""
                                        Dim geoDescask = ""
                                        ' Only Point features (using their first point) and
                                        ' Polygon features produce SQL; any other feature type
                                        ' leaves geoSql empty and is skipped by the check below.
                                        If prodData.FeatureType.ToUpper = "POINT" Then
                                            geoSql = geoData.GetSQL_Geometry_Point(prodData.Points(0))
                                        ElseIf prodData.FeatureType.ToUpper = "POLYGON" Then
                                            geoSql = geoData.GetSQL_Geometry_Polygon(prodData.Points)
                                        End If

                                        ' Property keys are compared case-insensitively;
                                        ' ProducerName feeds the description and ProductionPlace
                                        ' the name, and a later duplicate key overwrites an
                                        ' earlier one.
                                        For Each kvp In prodData.Properties
                                            If kvp.Key.ToUpper = "ProducerName".ToUpper Then
                                                geoDescask = kvp.Value
                                            ElseIf kvp.Key.ToUpper = "ProductionPlace".ToUpper Then
                                                geoName = kvp.Value
                                            End If
                                        Next

                                        If geoSql <> "" Then
                                            ' The geometry expression is spliced directly into
                                            ' VALUES, and SELECT SCOPE_IDENTITY() returns the new
                                            ' GEO_POSITION key in the same batch.
                                            SQL = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                                                " VALUES( " & C_LogistikDLL.ID_USER & "," & C_LogistikDLL.ID_USER & ",GETDATE() , GETDATE() , " & geoSql & ") SELECT SCOPE_IDENTITY() "
                                            Dim ID_GEO_POSITION As Integer = C_Data.Table(SQL).Rows(0)(0)

                                            ' Links the stored geometry to the producer row
                                            ' created above.
                                            SQL = " INSERT INTO EUDR_PRODUKT_PRODUZENT_GEOOBJEKT  " &
                                                             " (ID_EUDR_PRODUZENT , ID_GEO_POSITION , NAME ,BESCHREIBUNG) " &
                                                             $" VALUES ( {ID_EUDR_PRODUZENT},{ID_GEO_POSITION},@NAME,@BESCHREIBUNG )"
                                            C_Data.ExecuteSQL(SQL,
                                                              C_Data.ParBindNVarCh("NAME", 150, geoName, True),
                                                              C_Data.ParBindNVarCh("BESCHREIBUNG", 2000, geoDescask, True))
                                        End If

                                    Next
                                End If
                            End If

                        Next


                    End If

                Next
            End If

        Catch ex As Exception
            ' Any failure in the whole import block lands here; the custom procedure is then
            ' called with pERROR = 1.
            isError = True
            exep = New Exception($"Error Save Data{vbCrLf}{ex.Message}", ex)
        End Try


        dt = Nothing
        Try
            Dim ProcName1 As String = "cust_wfp_EUDR_SERVICE_UPD"
            ' Same reporting step as for DDS info, tagged GET_STATEMENT.
            dt = C_Data.Table(ProcName1,
                              {C_Data.ParBindInt32("pID_KOPF", IdKopf),
                              C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                              C_Data.ParBindInt32("pERROR", If(isError, 1, 0)),
                              C_Data.ParBindNVarCh("pTYP", 50, "GET_STATEMENT"),
                              C_Data.ParBindNVarCh("pXML", xmlString.Length, xmlString)})
        Catch ex As Exception
            Throw New Exception($"Error Save Data [cust_wfp_EUDR_SERVICE_UPD]{vbCrLf}{ex.Message}", ex)
        End Try
        ' Same precedence as before: a returned row decides by IS_ERROR, otherwise a captured save
        ' error is rethrown.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Dim IsError1 As Boolean = dt.Rows(0)("IS_ERROR")
            Dim ErrorText1 As String = dt.Rows(0)("ERROR_TEXT").ToString
            If IsError1 Then
                Throw New Exception($"Error Custom Save Data{vbCrLf}{ErrorText1}", New Exception(ErrorText1))
            End If
        Else
            If isError Then
                Throw exep
            End If
        End If

        Return IdKopf
    End Function

    ''' <summary>
    ''' Builds the submit request for the current user; a missing statement row makes it return
    ''' Nothing.
    ''' </summary>
    Public Function RunSubmitDds_GetData(IdKopf As Integer) As EUDRStatementRequestDto
        Try

            Dim uploadData = Fill_SubmitStatement(IdKopf, C_LogistikDLL.ID_USER)
            Return uploadData
        Catch ex As Exception
            Throw New Exception($"Error DDS submit - getData:{vbCrLf}{ex.Message}", ex)
        End Try
    End Function


    ''' <summary>
    ''' Posts to submitDds; failure handling matches the other Service methods.
    ''' </summary>
    Public Function RunSubmitDds_CallService(IdKopf As Integer, uploadData As EUDRStatementRequestDto) As EUDRStatementResponseDto
        Dim serviceResponse = CallApiService(Of EUDRStatementRequestDto, EUDRStatementResponseDto)("submitDds", uploadData)
        If serviceResponse.Success Then
            Return serviceResponse.Data
        Else
            Throw New Exception($"Web Api Fehler{If(serviceResponse.ErrorCode <> "", $"[{serviceResponse.ErrorCode}]", "")}{vbCrLf}{serviceResponse.Message}")
        End If
    End Function

    ''' <summary>
    ''' Stores the returned DDS identifier on the header, logs the response and reports to the
    ''' custom procedure with pERROR fixed at 0. Unlike the other SaveData methods, the UUID update
    ''' is outside any Try, so its failure propagates directly. Returns 0 (Nothing as Integer) when
    ''' there is no response.
    ''' </summary>
    Public Function RunSubmitDds_SaveData(IdKopf As Integer, respData As EUDRStatementResponseDto) As Integer
        If respData Is Nothing Then Return Nothing
        C_Data.ExecuteSQL($"UPDATE EUDR_KOPF set UUID = @UUID ,DATUM_ANDERUNG = getdate(), ID_USERS_ANDERUNG = {C_LogistikDLL.ID_USER} where ID = {IdKopf}",
                               C_Data.ParBindNVarCh("UUID", 50, respData.ddsIdentifier, True))

        Dim xmlString = LogToXml(respData, "submitDds_Response")

        Dim dt As DataTable = Nothing
        Try

            Dim ProcName1 As String = "cust_wfp_EUDR_SERVICE_UPD"

            dt = C_Data.Table(ProcName1, {C_Data.ParBindInt32("pID_KOPF", IdKopf),
                              C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
                              C_Data.ParBindInt32("pERROR", 0),
                              C_Data.ParBindNVarCh("pTYP", 50, "SUBMIT_STATEMENT"),
                              C_Data.ParBindNVarCh("pXML", xmlString.Length, xmlString)})

        Catch ex As Exception
            Throw New Exception($"Error Save Data [cust_wfp_EUDR_SERVICE_UPD]{vbCrLf}{ex.Message}", ex)
        End Try


        ' Here only the custom procedure's IS_ERROR can turn the save into an exception.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Dim IsError1 As Boolean = dt.Rows(0)("IS_ERROR")
            Dim ErrorText1 As String = dt.Rows(0)("ERROR_TEXT").ToString
            If IsError1 Then
                Throw New Exception($"Error Custom Save Data{vbCrLf}{ErrorText1}", New Exception(ErrorText1))
            End If
        End If


        Return IdKopf
    End Function

    ''' <summary>
    ''' Assembles the submit request from several calls to the read procedure that all use type
    ''' SUBMIT_STATEMENT and differ by pACTION: STATEMENT, OPERATOR, OPERATOR_REF_NUMBER,
    ''' PRODUCERS_GEO, PRODUCERS, SPECIES and COMMODITIES. Child rows are matched to their parents
    ''' in memory by ID columns.
    ''' </summary>
    Private Function Fill_SubmitStatement(idKopf As Integer, idUser As Integer) As EUDRStatementRequestDto
        Dim result As New EUDRStatementRequestDto

        Dim actionName = "SUBMIT_STATEMENT"
        Dim dt As DataTable = Nothing

        dt = C_Data.Table(procedureDataSel,
                                  {C_Data.ParBindInt32("pID_KOPF", idKopf),
                                  C_Data.ParBindInt32("pID_USERS", idUser),
                                  C_Data.ParBindNVarCh("pTYP", 50, actionName),
                                  C_Data.ParBindNVarCh("pACTION", 50, "STATEMENT")})

        ' Without a STATEMENT row nothing is built and the caller receives Nothing.
        If dt.Rows.Count = 0 Then Return Nothing
        Dim dtRow = dt.Rows(0)
        result.operatorType = dtRow.ToFieldValue(Of String)("operatorType", True)
        ' The *Specified booleans come from the procedure as well, so it decides which optional
        ' values are marked as present.
        Dim statement As New DueDiligenceStatementBaseTypeDto With {
            .activityType = dtRow.ToFieldValue(Of String)("activityType", True),
            .comment = dtRow.ToFieldValue(Of String)("comment", True),
            .countryOfActivity = dtRow.ToFieldValue(Of String)("countryOfActivity", True),
            .countryOfActivitySpecified = dtRow.ToFieldValue(Of Boolean)("countryOfActivitySpecified", True),
            .borderCrossCountry = dtRow.ToFieldValue(Of String)("borderCrossCountry", True),
            .borderCrossCountrySpecified = dtRow.ToFieldValue(Of Boolean)("borderCrossCountrySpecified", True),
            .geoLocationConfidential = dtRow.ToFieldValue(Of Boolean)("geoLocationConfidential", True),
            .internalReferenceNumber = dtRow.ToFieldValue(Of String)("internalReferenceNumber", True)
        }

        dt = C_Data.Table(procedureDataSel,
                                  {C_Data.ParBindInt32("pID_KOPF", idKopf),
                                  C_Data.ParBindInt32("pID_USERS", idUser),
                                  C_Data.ParBindNVarCh("pTYP", 50, actionName),
                                  C_Data.ParBindNVarCh("pACTION", 50, "OPERATOR")})

        ' The USE_EXPORT flag of the first row switches the whole operator block on or off; when
        ' it is off, statement.operator stays unset.
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)("USE_EXPORT") Then
            dtRow = dt.Rows(0)

            Dim address As New AddressDto With {
                    .address = dtRow.ToFieldValue(Of String)("email", True),
                    .city = dtRow.ToFieldValue(Of String)("city", True),
                    .country = dtRow.ToFieldValue(Of String)("country", True),
                    .name = dtRow.ToFieldValue(Of String)("name", True),
                    .postalCode = dtRow.ToFieldValue(Of String)("postalCode", True),
                    .street = dtRow.ToFieldValue(Of String)("street", True)
            }
            Dim economicOperatorIdentificationType As New EconomicOperatorIdentificationTypeDto With {
                    .email = dtRow.ToFieldValue(Of String)("email", True),
                    .phone = dtRow.ToFieldValue(Of String)("phone", True),
                    .address = address
            }


            dt = C_Data.Table(procedureDataSel,
                                  {C_Data.ParBindInt32("pID_KOPF", idKopf),
                                  C_Data.ParBindInt32("pID_USERS", idUser),
                                  C_Data.ParBindNVarCh("pTYP", 50, actionName),
                                  C_Data.ParBindNVarCh("pACTION", 50, "OPERATOR_REF_NUMBER")})
            ' The flag is read from the first row only, but once it is set every row is turned
            ' into a reference number.
            If dt.Rows.Count > 0 AndAlso dt.Rows(0)("USE_EXPORT") Then
                Dim listRef As New List(Of EconomicOperatorReferenceNumberTypeDto)
                For idx As Integer = 0 To dt.Rows.Count - 1
                    dtRow = dt.Rows(idx)
                    Dim referenceNumber As New EconomicOperatorReferenceNumberTypeDto With {
                               .identifierType = dtRow.ToFieldValue(Of String)("identifierType", True),
                          .identifierValue = dtRow.ToFieldValue(Of String)("identifierValue", True)
                        }
                    listRef.Add(referenceNumber)
                Next
                If listRef.Count > 0 Then
                    economicOperatorIdentificationType.referenceNumber = listRef
                End If
            End If

            statement.operator = economicOperatorIdentificationType

        End If

        ' The three child tables are loaded once, before the commodity loop, and filtered per
        ' commodity and producer below instead of being queried per row.
        Dim dtGeo = C_Data.Table(procedureDataSel,
                                      {C_Data.ParBindInt32("pID_KOPF", idKopf),
                              C_Data.ParBindInt32("pID_USERS", idUser),
                              C_Data.ParBindNVarCh("pTYP", 50, actionName),
                              C_Data.ParBindNVarCh("pACTION", 50, "PRODUCERS_GEO")})
        Dim dtProducers = C_Data.Table(procedureDataSel,
                                      {C_Data.ParBindInt32("pID_KOPF", idKopf),
                              C_Data.ParBindInt32("pID_USERS", idUser),
                              C_Data.ParBindNVarCh("pTYP", 50, actionName),
                              C_Data.ParBindNVarCh("pACTION", 50, "PRODUCERS")})

        Dim dtSpecies = C_Data.Table(procedureDataSel,
                                      {C_Data.ParBindInt32("pID_KOPF", idKopf),
                              C_Data.ParBindInt32("pID_USERS", idUser),
                              C_Data.ParBindNVarCh("pTYP", 50, actionName),
                              C_Data.ParBindNVarCh("pACTION", 50, "SPECIES")})



        dt = C_Data.Table(procedureDataSel,
                                  {C_Data.ParBindInt32("pID_KOPF", idKopf),
                                  C_Data.ParBindInt32("pID_USERS", idUser),
                                  C_Data.ParBindNVarCh("pTYP", 50, actionName),
                                  C_Data.ParBindNVarCh("pACTION", 50, "COMMODITIES")})


        ' As with the operator, the first row's USE_EXPORT decides whether any commodities are
        ' sent.
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)("USE_EXPORT") Then
            Dim listCommodity As New List(Of CommodityDto)
            For itCom = 0 To dt.Rows.Count - 1
                Dim comRow = dt.Rows(itCom)
                ' The key goes through ToString and is converted implicitly back to Integer to be
                ' used as the filter value below.
                Dim Id_EUDR_Produkt As Integer = comRow("ID").ToString
                Dim commodity As New CommodityDto With {
                     .position = comRow.ToFieldValue(Of Integer)("position", True),
                     .positionSpecified = comRow.ToFieldValue(Of Boolean)("positionSpecified", True),
                     .hsHeading = comRow.ToFieldValue(Of String)("hsHeading", True),
                     .descriptors = New CommercialDescriptionDto With {
                         .descriptionOfGoods = comRow.ToFieldValue(Of String)("descriptionOfGoods", True),
                         .goodsMeasure = New GoodsMeasureDto With {
                             .netWeight = comRow.ToFieldValue(Of Decimal)("netWeight", True),
                              .netWeightSpecified = comRow.ToFieldValue(Of Boolean)("netWeightSpecified", True),
                             .volume = comRow.ToFieldValue(Of Decimal)("volume", True),
                              .volumeSpecified = comRow.ToFieldValue(Of Boolean)("volumeSpecified", True),
                             .percentageEstimationOrDeviation = comRow.ToFieldValue(Of Decimal)("percentageEstimationOrDeviation", True),
                            .percentageEstimationOrDeviationSpecified = comRow.ToFieldValue(Of Boolean)("percentageEstimationOrDeviationSpecified", True),
                            .supplementaryUnit = comRow.ToFieldValue(Of Decimal)("supplementaryUnit", True),
                            .supplementaryUnitQualifier = comRow.ToFieldValue(Of String)("supplementaryUnitQualifier", True),
                              .supplementaryUnitQualifierSpecified = comRow.ToFieldValue(Of Boolean)("supplementaryUnitQualifierSpecified", True),
                             .supplementaryUnitSpecified = comRow.ToFieldValue(Of Boolean)("supplementaryUnitSpecified", True)
                         }
                     }
                 }

                ' Field(Of Integer) reads ID_EUDR_PRODUKT as a non-null integer; the producers for
                ' this commodity are the rows whose value equals the commodity's ID.
                Dim dtProducersR = dtProducers.AsEnumerable.
                 Where(Function(row) row.Field(Of Integer)("ID_EUDR_PRODUKT") = Id_EUDR_Produkt).ToList

                If dtProducersR.Count > 0 Then
                    Dim listProducer As New List(Of ProducerDto)
                    For iProd = 0 To dtProducersR.Count - 1

                        Dim Id_EUDR_Produzent As Integer = dtProducersR(iProd)("ID").ToString
                        ' The geo rows of one producer are selected by ID_EUDR_PRODUZENT and
                        ' turned into the GeoJSON bytes sent with the producer.
                        Dim dtGeoR = dtGeo.AsEnumerable.
                                Where(Function(row) row.Field(Of Integer)("ID_EUDR_PRODUZENT") = Id_EUDR_Produzent).ToList
                        Dim geometryGeojson As Byte() = GalleZa.C_GeoJson.CreateGeometryGeojson(dtGeoR, True)
                        Dim producer As New ProducerDto With {
                    .country = dtProducersR(iProd).ToFieldValue(Of String)("country", True),
                    .name = dtProducersR(iProd).ToFieldValue(Of String)("name", True),
                    .position = dtProducersR(iProd).ToFieldValue(Of Integer)("position", True),
                    .positionSpecified = dtProducersR(iProd).ToFieldValue(Of Boolean)("positionSpecified", True),
                    .geometryGeojson = geometryGeojson
                }

                        listProducer.Add(producer)
                    Next
                    ' Lists are assigned only when they have entries, so a commodity without
                    ' producers or species leaves those properties unset.
                    If listProducer.Count > 0 Then
                        commodity.producers = listProducer
                    End If
                End If

                Dim dtSpeciesR = dtSpecies.AsEnumerable.
                      Where(Function(row) row.Field(Of Integer)("ID_EUDR_PRODUKT") = Id_EUDR_Produkt).ToList
                If dtSpeciesR.Count > 0 Then

                    Dim listSpeciesInfo As New List(Of SpeciesInformationDto)
                    For iSpec = 0 To dtSpeciesR.Count - 1
                        Dim speciesInfo As New SpeciesInformationDto With {
                    .commonName = dtSpeciesR(iSpec).ToFieldValue(Of String)("commonName", True),
                    .scientificName = dtSpeciesR(iSpec).ToFieldValue(Of String)("scientificName", True)
                }
                        listSpeciesInfo.Add(speciesInfo)
                    Next
                    If listSpeciesInfo.Count > 0 Then
                        commodity.speciesInfo = listSpeciesInfo
                    End If
                End If

                listCommodity.Add(commodity)
            Next
            If listCommodity.Count > 0 Then
                statement.commodities = listCommodity
            End If


        End If

        result.statement = statement
        Return result

    End Function

    ''' <summary>
    ''' Serialises the object to XML, writes it to a file named from the service name and a
    ''' timestamp (e.g. submitDds_Response_yyyyMMdd_HHmmss.xml) and returns the XML text. Two calls
    ''' with the same name within one second target the same file.
    ''' </summary>
    Private Function LogToXml(Of T)(response As T, serviceName As String) As String
        Dim logPath As String = _tempPath
        Dim fileName As String = $"{serviceName}_{DateTime.Now:yyyyMMdd_HHmmss}.xml"
        Dim fullPath As String = System.IO.Path.Combine(logPath, fileName)

        Dim resultXml As String = ""
        Try
            resultXml = ConvertToXml(response)

            ' The folder is not created; if it does not exist, the XML is still returned but no
            ' file is written.
            If System.IO.Directory.Exists(logPath) Then
                System.IO.File.WriteAllText(fullPath, resultXml, System.Text.Encoding.UTF8)
            End If
        Catch ex As Exception
            ' Errors are only printed to the console; if serialisation failed, the returned text
            ' is an empty string.
            Console.WriteLine($"Chyba pri ukladaní XML: {ex.Message}")
        End Try
        Return resultXml

    End Function

    ''' <summary>
    ''' A Nothing value is logged as the fixed text &lt;Response&gt;null&lt;/Response&gt;. The
    ''' serializer is built for the static type T, not the runtime type of the object.
    ''' </summary>
    Private Shared Function ConvertToXml(Of T)(obj As T) As String
        If obj Is Nothing Then Return "<Response>null</Response>"

        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(T))

        Using writer As New System.IO.StringWriter()
            ' Because the target is a StringWriter, the XML declaration carries the writer's
            ' UTF-16 encoding rather than the Encoding set here.
            Dim settings As New System.Xml.XmlWriterSettings With {
            .Indent = True,
            .IndentChars = "  ",
            .Encoding = System.Text.Encoding.UTF8
        }

            Using xmlWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(writer, settings)
                serializer.Serialize(xmlWriter, obj)
                Return writer.ToString()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Parses an enum name case-insensitively by default. Blank or unparseable input falls back to
    ''' a default, so the nullable result is never Nothing in this code. Enum.TryParse also accepts
    ''' numeric strings.
    ''' </summary>
    Private Shared Function GetEnumValue(Of T As Structure)(value As String, Optional ignoreCase As Boolean = True) As T?

        ' Enum.GetValues returns members sorted by their underlying value, so the fallback is the
        ' member with the lowest value; an enum with no members would make GetValue(0) throw.
        Dim defaultEnumValue As T = [Enum].GetValues(GetType(T)).GetValue(0)
        If String.IsNullOrWhiteSpace(value) Then
            Return defaultEnumValue
        End If

        Dim result As T = Nothing
        If [Enum].TryParse(value.Trim(), ignoreCase, result) Then
            Return result
        End If
        Return defaultEnumValue
    End Function

    ''' <summary>
    ''' Each required setting, plus the API base URL, must be non-empty; the first empty one raises
    ''' an ArgumentException naming it.
    ''' </summary>
    Private Sub ValidateConfig()
        If String.IsNullOrEmpty(_config.Username) Then Throw New ArgumentException("Username is required")
        If String.IsNullOrEmpty(_config.AuthKey) Then Throw New ArgumentException("AuthKey is required")
        If String.IsNullOrEmpty(_config.WebServiceClientId) Then Throw New ArgumentException("WebServiceClientId is required")
        If String.IsNullOrEmpty(_config.ServiceUrl) Then Throw New ArgumentException("Eudr ServiceUrl is required")
        If String.IsNullOrEmpty(_config.ServiceVersion) Then Throw New ArgumentException("Service Version is required")
        If String.IsNullOrEmpty(_serviceApiBaseUrl) Then Throw New ArgumentException("WebApi Ng url is required")
    End Sub

    ''' <summary>
    ''' Joins the base and the action with exactly one slash and adds an api/ prefix when missing,
    ''' e.g. base X/ with /api/EudrService gives X/api/EudrService, and with Service/Login gives
    ''' X/api/Service/Login.
    ''' </summary>
    Private Function getApiServiceUrl(pActionName As String) As String
        Dim baseUrl As String = _serviceApiBaseUrl.TrimEnd("/"c) & "/"
        Dim actionName As String = pActionName.TrimStart("/"c)
        If Not actionName.StartsWith("api/", StringComparison.OrdinalIgnoreCase) Then
            actionName = "api/" & actionName
        End If
        Return baseUrl & actionName
    End Function

    ''' <summary>
    ''' Logs the request, logs in for a bearer token, wraps the payload together with _config in an
    ''' EudrServiceRequest and posts it to the EudrService URL plus the action. Failures inside the
    ''' Try come back as a ServiceResponse with Success False and an error code: CLI01/API01 for
    ''' HTTP errors, API02 network, API03 timeout, API04 anything else.
    ''' </summary>
    Private Function CallApiService(Of TRequest, TResponse)(pAction As String, pObject As TRequest) As ServiceResponse(Of TResponse)
        Dim dataResponse As New ServiceResponse(Of TResponse)
        Dim url = getApiServiceUrl("/api/EudrService")
        LogToXml(pObject, pAction & "_Request")
        ' A new client is created per call and disposed in Finally; the five-minute timeout
        ' applies to the post below.
        Dim httpClient As New Net.Http.HttpClient
        httpClient.Timeout = TimeSpan.FromMinutes(5)

        Try

            httpClient.DefaultRequestHeaders.Add("NgApi-Metadata", Newtonsoft.Json.JsonConvert.SerializeObject(New Dictionary(Of String, String) From {
                                                 {"UserName", "Eudr"},
                                                 {"DeviceID", System.Environment.MachineName},
                                                 {"AppName", "ObneZo"},
                                                 {"Action", "Eudr Service"}}))

            ' A fresh token is requested on every call. If login fails, the token is an empty
            ' string and the request still goes out with a bare Bearer header.
            Dim loginToken = getLoginToken("LAT", "YOUR_API_PASSWORD", "EUDR")
            httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & loginToken)

            ' The service configuration travels in the request body alongside the data.
            Dim serviceRequest As New EudrServiceRequest(Of TRequest) With {
         .Config = _config,
         .Data = pObject
        }
            Dim jsonContent = Newtonsoft.Json.JsonConvert.SerializeObject(serviceRequest)

            Dim content = New System.Net.Http.StringContent(jsonContent, System.Text.Encoding.UTF8, "application/json")

            ' The async calls are waited on synchronously, so this method blocks until the
            ' response body has been read.
            Dim response As Net.Http.HttpResponseMessage = httpClient.PostAsync($"{url}/{pAction}", content).GetAwaiter.GetResult
            Dim jsonResponse = response.Content.ReadAsStringAsync.GetAwaiter.GetResult

            If response.IsSuccessStatusCode Then
                dataResponse = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ServiceResponse(Of TResponse))(jsonResponse)
            Else
                ' The error body is parsed as a ServiceResponse(Of String) to reuse the server's
                ' message and code. An empty body deserialises to Nothing, giving "HTTP <status>"
                ' with CLI01; a body that is not valid JSON throws and falls back to API01 with
                ' the raw body in the message.
                Try
                    Dim serviceResponse = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ServiceResponse(Of String))(jsonResponse)
                    dataResponse.Success = False
                    dataResponse.Message = If(String.IsNullOrEmpty(serviceResponse?.Message), $"HTTP {response.StatusCode}", serviceResponse.Message)
                    dataResponse.ErrorCode = If(String.IsNullOrEmpty(serviceResponse?.ErrorCode), "CLI01", serviceResponse.ErrorCode)
                Catch ex As Exception
                    dataResponse.Success = False
                    dataResponse.Message = $"HTTP {response.StatusCode}: {jsonResponse}"
                    dataResponse.ErrorCode = "API01"
                End Try
            End If

        Catch ex As Net.Http.HttpRequestException
            dataResponse.Success = False
            dataResponse.Message = $"Network error: {ex.Message}"
            dataResponse.ErrorCode = "API02"
        Catch ex As TaskCanceledException
            dataResponse.Success = False
            dataResponse.Message = "Request timeout"
            dataResponse.ErrorCode = "API03"
        Catch ex As Exception
            dataResponse.Success = False
            dataResponse.Message = $"Unexpected error: {ex.Message}"
            dataResponse.ErrorCode = "API04"
        Finally
            httpClient?.Dispose()
        End Try
        ' The response snapshot is written only when data came back, so failed calls leave only
        ' the request file.
        If dataResponse.Data IsNot Nothing Then
            LogToXml(dataResponse.Data, pAction & "_Response")
        End If
        Return dataResponse
    End Function

    ''' <summary>
    ''' Same flow as CallApiService, except that the object is posted as is, without the config
    ''' wrapper, and neither request nor response is logged.
    ''' </summary>
    Private Function CallApiServiceOld(Of T)(pAction As String, pObject As Object) As ServiceResponse(Of T)
        Dim dataResponse As New ServiceResponse(Of T)
        Dim url = getApiServiceUrl("/api/EudrService")

        Dim httpClient As New Net.Http.HttpClient
        httpClient.Timeout = TimeSpan.FromMinutes(5)

        Try

            httpClient.DefaultRequestHeaders.Add("NgApi-Metadata", Newtonsoft.Json.JsonConvert.SerializeObject(New Dictionary(Of String, String) From {
                                                 {"UserName", "Eudr"},
                                                 {"DeviceID", System.Environment.MachineName},
                                                 {"AppName", "ObneZo"},
                                                 {"Action", "Eudr Service"}}))

            Dim loginToken = getLoginToken("LAT", "YOUR_API_PASSWORD", "EUDR")
            httpClient.DefaultRequestHeaders.Add("Authorization", "Bearer " & loginToken)

            Dim jsonContent = Newtonsoft.Json.JsonConvert.SerializeObject(pObject)

            Dim content = New System.Net.Http.StringContent(jsonContent, System.Text.Encoding.UTF8, "application/json")

            Dim response As Net.Http.HttpResponseMessage = httpClient.PostAsync($"{url}/{pAction}", content).GetAwaiter.GetResult
            Dim jsonResponse = response.Content.ReadAsStringAsync.GetAwaiter.GetResult

            If response.IsSuccessStatusCode Then
                dataResponse = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ServiceResponse(Of T))(jsonResponse)
            Else
                Try
                    Dim serviceResponse = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ServiceResponse(Of String))(jsonResponse)
                    dataResponse.Success = False
                    dataResponse.Message = If(String.IsNullOrEmpty(serviceResponse?.Message), $"HTTP {response.StatusCode}", serviceResponse.Message)
                    dataResponse.ErrorCode = If(String.IsNullOrEmpty(serviceResponse?.ErrorCode), "CLI01", serviceResponse.ErrorCode)
                Catch ex As Exception
                    dataResponse.Success = False
                    dataResponse.Message = $"HTTP {response.StatusCode}: {jsonResponse}"
                    dataResponse.ErrorCode = "API01"
                End Try
            End If

        Catch ex As Net.Http.HttpRequestException
            dataResponse.Success = False
            dataResponse.Message = $"Network error: {ex.Message}"
            dataResponse.ErrorCode = "API02"
        Catch ex As TaskCanceledException
            dataResponse.Success = False
            dataResponse.Message = "Request timeout"
            dataResponse.ErrorCode = "API03"
        Catch ex As Exception
            dataResponse.Success = False
            dataResponse.Message = $"Unexpected error: {ex.Message}"
            dataResponse.ErrorCode = "API04"
        Finally
            httpClient?.Dispose()
        End Try
        Return dataResponse
    End Function

    ''' <summary>
    ''' Posts the credentials and app name as JSON to the login endpoint and returns the token
    ''' property of the reply. A non-success status prints the status code and returns an empty
    ''' string; a reply without a token key throws, which inside CallApiService becomes API04.
    ''' </summary>
    Private Function getLoginToken(pUserName As String, pPsw As String, Optional pAppName As String = "NG") As String
        Dim result As String = ""
        Dim url = getApiServiceUrl("/api/Service/Login")

        Dim loginData = New With {
            .UserName = pUserName,
            .Password = pPsw,
            .AppName = pAppName
        }
        Dim jsonContent As String = Newtonsoft.Json.JsonConvert.SerializeObject(loginData)
        Dim apiContent = New System.Net.Http.StringContent(jsonContent, System.Text.Encoding.UTF8, "application/json")

        Using apiClient As New System.Net.Http.HttpClient
            ' Result blocks the calling thread until the login reply arrives; both client and
            ' response are disposed by the Using blocks.
            Using apiResponse As System.Net.Http.HttpResponseMessage = apiClient.PostAsync(url, apiContent).Result
                If apiResponse.IsSuccessStatusCode Then
                    Dim jsonResponse As String = apiResponse.Content.ReadAsStringAsync.Result
                    result = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(jsonResponse)("token")
                Else
                    Console.WriteLine("Login failed: " & apiResponse.StatusCode)
                End If
            End Using
        End Using
        Return result
    End Function
End Class
