' Sends the statement data of one header record (an EUDR_KOPF row identified by IdKopf) to a web
' API and stores what comes back. Each public Run method first reads the header through the
' selection procedure and chooses the DDS or SD path from the IS_DDS column. It then builds a
' request DTO and posts it through CallApiService, which fetches a fresh login token for each
' call. The response is saved to the EUDR tables. Save steps that receive a response end in
' SaveCustData, which hands the response XML and any captured error to a custom procedure that may
' raise its own error. Requests and responses are also written as XML files to the folder given by
' SetTempPath.
Imports System.Net.Http
Imports System.Text
Imports System.IO
Imports SqlDataClient = Microsoft.Data.SqlClient
Imports SoltaRo.Models.EUDR.API
Imports SoltaRo.Models.EUDR.API.DDS
Imports SoltaRo.Models.EUDR.API.SD
Imports GalleZa
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports Newtonsoft.Json

''' <summary>
''' Apart from the temp path, an instance keeps no state between calls, so one object can run
''' several Run methods in sequence; each call to the API logs in again.
''' </summary>
Public Class C_EudrService
    ''' <summary>
    ''' Sent unchanged as Config inside every request body. ValidateConfig rejects it when any of
    ''' its five required strings is empty.
    ''' </summary>
    Private ReadOnly _config As SoltaRo.Models.EUDR.EudrServiceConfig
    ''' <summary>
    ''' Root of the web API. getApiServiceUrl joins it with the action paths, so a trailing slash
    ''' here is optional.
    ''' </summary>
    Private ReadOnly _serviceApiBaseUrl As String = ""
    ''' <summary>
    ''' Name of the selection procedure behind GetSpData. The constructor replaces this default when
    ''' the option SQLspEUDRService_SEL is not empty.
    ''' </summary>
    Private ReadOnly procedureDataSel As String = "wfp_EUDR_SERVICE_DATA_SEL"

    ''' <summary>
    ''' Action names appended after the EudrService URL in CallApiService. The DDS and SD sets each
    ''' have a submit action, a get by UUID action and a get by identifiers action.
    ''' </summary>
    Private Const API_SUBMIT_DDS As String = "eudrSubmitDds"
    Private Const API_GET_DDS As String = "eudrGetDds"
    Private Const API_GET_DDS_BY_IDENTIFIERS As String = "eudrGetDdsByIdentifiers"
    Private Const API_SUBMIT_SD As String = "eudrSubmitSd"
    Private Const API_GET_SD As String = "eudrGetSd"
    Private Const API_GET_SD_BY_IDENTIFIERS As String = "eudrGetSdByIdentifiers"

    ''' <summary>
    ''' Passed as pTYP both to the selection procedure and to SaveCustData, so the procedures can
    ''' tell which operation a call belongs to.
    ''' </summary>
    Private Const TYP_SUBMIT_STATEMENT As String = "SUBMIT_STATEMENT"
    Private Const TYP_GET_DDS_UUID As String = "GET_DDS_UUID"
    Private Const TYP_GET_STATEMENT As String = "GET_STATEMENT"
    ''' <summary>
    ''' Values of the SD_LOCATION_TYPE producer column. Fill_SubmitSd uses them to choose which
    ''' single location form an SD producer carries.
    ''' </summary>
    Private Const SD_LOCATION_GEO_JSON As String = "GEO_JSON"
    Private Const SD_LOCATION_POSTAL_ADDRESS As String = "POSTAL_ADDRESS"
    Private Const SD_LOCATION_CADASTRAL As String = "CADASTRAL"

    ''' <summary>
    ''' Validation runs first, so a missing setting throws ArgumentException before any option is
    ''' read or any database work starts.
    ''' </summary>
    Sub New(config As SoltaRo.Models.EUDR.EudrServiceConfig, serviceApiBaseUrl As String)
        _config = config
        _serviceApiBaseUrl = serviceApiBaseUrl
        ValidateConfig()

        ' An empty option keeps the built-in procedure name.
        Dim _procedureDataSel = C_LogistikDLL.OptionenGetText("SQLspEUDRService_SEL")
        If _procedureDataSel <> "" Then
            procedureDataSel = _procedureDataSel
        End If
    End Sub


    ''' <summary>
    ''' Folder for the XML logs written by LogToXml. Set it before any Run call, because LogToXml
    ''' passes it to Path.Combine, which throws on a null path. A folder that does not exist only
    ''' causes the file to be skipped.
    ''' </summary>
    Private _tempPath As String
    Public WriteOnly Property SetTempPath As String
        Set(value As String)
            _tempPath = value
        End Set
    End Property

    ''' <summary>
    ''' Submits the statement of header IdKopf and stores the returned identifier. Returns -1 when
    ''' the STATEMENT selection yields no header row. Otherwise it returns the result of the save
    ''' step: IdKopf after a stored response, or 0 when the service returned no data. Service
    ''' failures arrive as exceptions from CallApiServiceData and are not turned into return codes.
    ''' </summary>
    Public Function RunSubmit(IdKopf As Integer, Optional progress As Action(Of String) = Nothing) As Integer
        ' progress is optional. Each stage announces itself before it starts, so a caller can see
        ' which stage was running when an exception escapes.
        If Not progress Is Nothing Then progress.Invoke(" EUDR Prepare data   ... ")
        Dim drKopf As DataRow = GetKopfRow(IdKopf, TYP_SUBMIT_STATEMENT, "STATEMENT")
        If drKopf Is Nothing Then Return -1

        ' IsDds treats a header row without an IS_DDS column as DDS, so DDS is the default path.
        If IsDds(drKopf) Then
            Dim uploadData = RunSubmitDds_GetData(IdKopf, drKopf)
            If uploadData Is Nothing Then Return -1

            If Not progress Is Nothing Then progress.Invoke(" EUDR Upload data   ... ")
            Dim submitResp = RunSubmitDds_CallService(IdKopf, uploadData)

            If Not progress Is Nothing Then progress.Invoke(" EUDR Save data   ... ")
            Return RunSubmitDds_SaveData(IdKopf, submitResp)
        Else
            Dim uploadData = RunSubmitSd_GetData(IdKopf, drKopf)
            If uploadData Is Nothing Then Return -1

            If Not progress Is Nothing Then progress.Invoke(" EUDR Upload data   ... ")
            Dim submitResp = RunSubmitSd_CallService(IdKopf, uploadData)

            If Not progress Is Nothing Then progress.Invoke(" EUDR Save data   ... ")
            Return RunSubmitSd_SaveData(IdKopf, submitResp)
        End If
    End Function

    ''' <summary>
    ''' Abfrage Informationen zu einem Statement (uuid, verifizierungs nummer und referenz nummer 
    ''' </summary>
    Public Function RunGetInfo(IdKopf As Integer, Optional progress As Action(Of String) = Nothing) As Integer
        If Not progress Is Nothing Then progress.Invoke(" EUDR Prepare data   ... ")
        Dim drKopf As DataRow = GetKopfRow(IdKopf, TYP_GET_DDS_UUID, "")
        If drKopf Is Nothing Then Return -1

        If IsDds(drKopf) Then
            Dim reqDto = RunGetDdsInfo_GetData(drKopf)
            If Not progress Is Nothing Then progress.Invoke(" EUDR Upload data   ... ")
            Dim response = RunGetDdsInfo_Service(IdKopf, reqDto)
            If Not progress Is Nothing Then progress.Invoke(" EUDR Save data   ... ")
            Return RunGetDdsInfo_SaveData(IdKopf, response)
        Else
            Dim reqDto = RunGetSdInfo_GetData(drKopf)
            If Not progress Is Nothing Then progress.Invoke(" EUDR Upload data   ... ")
            Dim response = RunGetSdInfo_Service(IdKopf, reqDto)
            If Not progress Is Nothing Then progress.Invoke(" EUDR Save data   ... ")
            Return RunGetSdInfo_SaveData(IdKopf, response)
        End If
    End Function

    ''' <summary>
    ''' Abfrage vom Statement mit einem der folgenden identifiers : uuid,referenz und verifizierungsnummer 
    ''' </summary>
    Public Function RunGetStatement(IdKopf As Integer, Optional progress As Action(Of String) = Nothing) As Integer
        If Not progress Is Nothing Then progress.Invoke(" EUDR Prepare data   ... ")
        Dim drKopf As DataRow = GetKopfRow(IdKopf, TYP_GET_STATEMENT, "")
        If drKopf Is Nothing Then Return -1

        If IsDds(drKopf) Then
            Dim reqDto = RunGetStatement_GetData(drKopf)
            If Not progress Is Nothing Then progress.Invoke(" EUDR Upload data   ... ")
            Dim response = RunGetStatement_Service(IdKopf, reqDto)
            If Not progress Is Nothing Then progress.Invoke(" EUDR Save data   ... ")
            Return RunGetStatement_SaveData(IdKopf, response)
        Else
            Dim reqDto = RunGetSdStatement_GetData(drKopf)
            If Not progress Is Nothing Then progress.Invoke(" EUDR Upload data   ... ")
            Dim response = RunGetSdStatement_Service(IdKopf, reqDto)
            If Not progress Is Nothing Then progress.Invoke(" EUDR Save data   ... ")
            Return RunGetSdStatement_SaveData(IdKopf, response)
        End If
    End Function

#Region "RunSubmitDds"

    ''' <summary>
    ''' Wraps any failure while reading the database rows so the message names the DDS submit stage;
    ''' the original exception stays available as InnerException.
    ''' </summary>
    Private Function RunSubmitDds_GetData(IdKopf As Integer, drKopf As DataRow) As EUDRDdsSubmitRequestDto
        Try
            Return Fill_SubmitStatement(IdKopf, ID_USER, drKopf)
        Catch ex As Exception
            Throw New Exception($"Error DDS submit - getData:{vbCrLf}{ex.Message}", ex)
        End Try
    End Function

    ''' <summary>
    ''' Antwort von EUDR absenden
    ''' </summary>
    Private Function RunSubmitDds_CallService(IdKopf As Integer, uploadData As EUDRDdsSubmitRequestDto) As EUDRDdsSubmitResponseDto
        ' CallApiServiceData throws when the API reports failure, so RunSubmit never receives a
        ' failed call as a Nothing response.
        Return CallApiServiceData(Of EUDRDdsSubmitRequestDto, EUDRDdsSubmitResponseDto)(API_SUBMIT_DDS, uploadData)
    End Function

    ''' <summary>
    ''' UUID in Datenbank speichern
    ''' </summary>
    Private Function RunSubmitDds_SaveData(IdKopf As Integer, respData As EUDRDdsSubmitResponseDto) As Integer
        ' Nothing here means the API reported success but sent no data. Nothing is saved and 0
        ' goes back to the caller.
        If respData Is Nothing Then Return 0
        ' The response is turned into XML first, so the same text reaches the custom procedure
        ' through SaveSubmitUuid and SaveCustData.
        Return SaveSubmitUuid(IdKopf, respData.uuid, LogToXml(respData, "submitDds_Response"))
    End Function


#Region "Fill Nested DDS  object  - Submit Statement"

    ''' <summary>
    ''' Fill EUDRDdsSubmitRequestDto 
    ''' </summary>
    Private Function Fill_SubmitStatement(idKopf As Integer, idUser As Integer, drKopf As DataRow) As EUDRDdsSubmitRequestDto
        Const pTYP As String = TYP_SUBMIT_STATEMENT
        Dim submitStatementRequest As New EUDRDdsSubmitRequestDto()
        ' operatorRole is taken from the operatorType column of the header row.
        submitStatementRequest.operatorRole = drKopf.ToFieldValue(Of String)("operatorType", True)


        '* data statement
        Dim ddsStatement As New DdsStatementDto With {
            .activityType = drKopf.ToFieldValue(Of String)("activityType", True),
            .comment = drKopf.ToFieldValue(Of String)("comment", True),
            .countryOfActivity = drKopf.ToFieldValue(Of String)("countryOfActivity", True),
            .countryOfActivitySpecified = drKopf.ToFieldValue(Of Boolean)("countryOfActivitySpecified", True),
            .borderCrossCountry = drKopf.ToFieldValue(Of String)("borderCrossCountry", True),
            .borderCrossCountrySpecified = drKopf.ToFieldValue(Of Boolean)("borderCrossCountrySpecified", True),
            .geoLocationConfidential = drKopf.ToFieldValue(Of Boolean)("geoLocationConfidential", True),
            .internalReferenceNumber = drKopf.ToFieldValue(Of String)("internalReferenceNumber", True)
        }

        '* representedOperator (optional)
        Dim operator_ As OperatorIdentificationDto = Fill_RepresentedOperator(idKopf, idUser, pTYP)
        ' When Fill_RepresentedOperator returns Nothing, representedOperator keeps its default.
        If Not operator_ Is Nothing Then ddsStatement.representedOperator = operator_

        '* commodities (optional)
        Dim dt_SpProducerGeo As DataTable = GetSpData(idKopf, idUser, pTYP, "PRODUCERS_GEO")
        Dim dt_SpProducer As DataTable = GetSpData(idKopf, idUser, pTYP, "PRODUCERS")
        Dim dt_SpSpecies As DataTable = GetSpData(idKopf, idUser, pTYP, "SPECIES")
        Dim dtSpCommodity As DataTable = GetSpData(idKopf, idUser, pTYP, "COMMODITIES")
        ' USE_EXPORT is read from the first commodity row only, and it switches the whole list. If
        ' it is false, no commodity is sent even when rows exist.
        If dtSpCommodity.Rows.Count > 0 AndAlso CBool(dtSpCommodity.Rows(0)("USE_EXPORT")) Then
            Dim listCommodity As New List(Of DdsCommodityDto)
            For j As Integer = 0 To dtSpCommodity.Rows.Count - 1
                Dim dr As DataRow = dtSpCommodity.Rows(j)
                ' The ID is converted through its string form. This value links the producer and
                ' species rows through their ID_EUDR_PRODUKT column.
                Dim idProdukt As Integer = dr("ID").ToString()
                Dim commodity = New DdsCommodityDto With {
                    .position = dr.ToFieldValue(Of Integer)("position", True),
                    .positionSpecified = dr.ToFieldValue(Of Boolean)("positionSpecified", True),
                    .hsHeading = dr.ToFieldValue(Of String)("hsHeading", True),
                    .descriptors = Fill_Descriptors(dr)
                }

                ' producer
                Dim dtMProducer As List(Of DataRow) = dt_SpProducer.AsEnumerable().Where(Function(row) row.Field(Of Integer)("ID_EUDR_PRODUKT") = idProdukt).ToList()
                If dtMProducer.Count > 0 Then
                    Dim listProducer As New List(Of DdsProducerDto)
                    For i As Integer = 0 To dtMProducer.Count - 1
                        Dim idProducer As Integer = dtMProducer(i)("ID").ToString()
                        Dim producerGeoJson As Byte() = Nothing
                        ' Geometry rows link to a producer through ID_EUDR_PRODUZENT. The matching
                        ' rows, possibly none, are passed to C_GeoJson.CreateGeometryGeojson,
                        ' which returns one byte array per producer.
                        Dim drProducerGeo As List(Of DataRow) = dt_SpProducerGeo.AsEnumerable().Where(Function(row) row.Field(Of Integer)("ID_EUDR_PRODUZENT") = idProducer).ToList()
                        producerGeoJson = C_GeoJson.CreateGeometryGeojson(drProducerGeo, True)

                        Dim itemProducer As New DdsProducerDto With {
                            .country = dtMProducer(i).ToFieldValue(Of String)("country", True),
                            .name = dtMProducer(i).ToFieldValue(Of String)("name", True),
                            .position = dtMProducer(i).ToFieldValue(Of Integer)("position", True),
                            .positionSpecified = dtMProducer(i).ToFieldValue(Of Boolean)("positionSpecified", True),
                            .geometryGeojson = producerGeoJson
                        }
                        listProducer.Add(itemProducer)
                    Next
                    ' Lists are assigned only when they have entries; otherwise the DTO property
                    ' keeps its default.
                    If listProducer.Count > 0 Then commodity.producers = listProducer
                End If

                ' species
                Dim drSpecies As List(Of DataRow) = dt_SpSpecies.AsEnumerable().Where(Function(row) row.Field(Of Integer)("ID_EUDR_PRODUKT") = idProdukt).ToList()
                If drSpecies.Count > 0 Then
                    Dim listSpecies As New List(Of SpeciesInfoDto)
                    For i As Integer = 0 To drSpecies.Count - 1
                        Dim itemSpecies As New SpeciesInfoDto With {
                            .commonName = drSpecies(i).ToFieldValue(Of String)("commonName", True),
                            .scientificName = drSpecies(i).ToFieldValue(Of String)("scientificName", True)
                        }
                        listSpecies.Add(itemSpecies)
                    Next
                    If listSpecies.Count > 0 Then commodity.speciesInfo = listSpecies
                End If

                listCommodity.Add(commodity)
            Next
            ' A statement whose commodity rows all pass through but produce no entries keeps
            ' commodities at its default.
            If listCommodity.Count > 0 Then ddsStatement.commodities = listCommodity
        End If

        ' The statement is attached last, after all optional parts have been filled in.
        submitStatementRequest.statement = ddsStatement
        Return submitStatementRequest
    End Function
#End Region

#End Region

#Region "RunSubmitSd"

    ''' <summary>
    ''' Same wrapping as the DDS variant, with a message that names the SD submit stage.
    ''' </summary>
    Private Function RunSubmitSd_GetData(IdKopf As Integer, drKopf As DataRow) As EUDRSdSubmitRequestDto
        Try
            Return Fill_SubmitSd(IdKopf, ID_USER, drKopf)
        Catch ex As Exception
            Throw New Exception($"Error SD submit - getData:{vbCrLf}{ex.Message}", ex)
        End Try
    End Function

    ''' <summary>
    ''' Antwort von EUDR absenden
    ''' </summary>
    Private Function RunSubmitSd_CallService(IdKopf As Integer, uploadData As EUDRSdSubmitRequestDto) As EUDRSdSubmitResponseDto
        ' Posts to the SD submit action. The failure handling is the same as for DDS submit.
        Return CallApiServiceData(Of EUDRSdSubmitRequestDto, EUDRSdSubmitResponseDto)(API_SUBMIT_SD, uploadData)
    End Function

    ''' <summary>
    ''' UUID in Datenbank speichern
    ''' </summary>
    Private Function RunSubmitSd_SaveData(IdKopf As Integer, respData As EUDRSdSubmitResponseDto) As Integer
        If respData Is Nothing Then Return 0
        ' An SD submit answers with sdIdentifier. It is stored in the same UUID column that a DDS
        ' submit uses.
        Return SaveSubmitUuid(IdKopf, respData.sdIdentifier, LogToXml(respData, "submitSd_Response"))
    End Function


#Region "Fill Nested Sd  object  - Submit Statement"

    ''' <summary>
    ''' Fill EUDRSdSubmitRequestDto 
    ''' </summary>
    Private Function Fill_SubmitSd(idKopf As Integer, idUser As Integer, drKopf As DataRow) As EUDRSdSubmitRequestDto
        Const pTYP As String = TYP_SUBMIT_STATEMENT
        Dim submitSdStatementRequest As New EUDRSdSubmitRequestDto()
        submitSdStatementRequest.operatorRole = drKopf.ToFieldValue(Of String)("operatorType", True)

        '* data statement
        Dim sdStatement As New SdStatementDto With {
            .activityType = drKopf.ToFieldValue(Of String)("activityType", True),
            .comment = drKopf.ToFieldValue(Of String)("comment", True),
            .countryOfActivity = drKopf.ToFieldValue(Of String)("countryOfActivity", True),
            .countryOfActivitySpecified = drKopf.ToFieldValue(Of Boolean)("countryOfActivitySpecified", True),
            .borderCrossCountry = drKopf.ToFieldValue(Of String)("borderCrossCountry", True),
            .borderCrossCountrySpecified = drKopf.ToFieldValue(Of Boolean)("borderCrossCountrySpecified", True),
            .geoLocationConfidential = drKopf.ToFieldValue(Of Boolean)("geoLocationConfidential", True),
            .internalReferenceNumber = drKopf.ToFieldValue(Of String)("internalReferenceNumber", True)
        }

        '* representedOperator (optional)
        Dim operator_ As OperatorIdentificationDto = Fill_RepresentedOperator(idKopf, idUser, pTYP)
        If Not operator_ Is Nothing Then sdStatement.representedOperator = operator_

        '* commodities (optional)
        Dim dt_SpProducer As DataTable = GetSpData(idKopf, idUser, pTYP, "PRODUCERS")
        ' PRODUCERS_GEO is read only when some producer uses GEO_JSON. Otherwise dt_SpProducerGeo
        ' stays Nothing; only the GEO_JSON branch below reads it, so it is never touched in that
        ' case.
        Dim dt_SpProducerGeo As DataTable = Nothing
        If dt_SpProducer.AsEnumerable().Any(Function(row) row.ToFieldValue(Of String)("SD_LOCATION_TYPE", True) = SD_LOCATION_GEO_JSON) Then
            dt_SpProducerGeo = GetSpData(idKopf, idUser, pTYP, "PRODUCERS_GEO")
        End If

        Dim dtSpCommodity As DataTable = GetSpData(idKopf, idUser, pTYP, "COMMODITIES")
        ' As in the DDS path, USE_EXPORT of the first commodity row decides whether any commodity
        ' is sent.
        If dtSpCommodity.Rows.Count > 0 AndAlso CBool(dtSpCommodity.Rows(0)("USE_EXPORT")) Then
            Dim listCommodity As New List(Of SdCommodityDto)
            For j As Integer = 0 To dtSpCommodity.Rows.Count - 1
                Dim dr As DataRow = dtSpCommodity.Rows(j)
                Dim idProdukt As Integer = dr("ID").ToString()
                Dim itemCommodity As New SdCommodityDto With {
                    .position = dr.ToFieldValue(Of Integer)("position", True),
                    .positionSpecified = dr.ToFieldValue(Of Boolean)("positionSpecified", True),
                    .hsHeading = dr.ToFieldValue(Of String)("hsHeading", True),
                    .descriptors = Fill_Descriptors(dr)
                }

                ' producer
                Dim drProducer As List(Of DataRow) = dt_SpProducer.AsEnumerable().Where(Function(row) row.Field(Of Integer)("ID_EUDR_PRODUKT") = idProdukt).ToList()
                If drProducer.Count > 0 Then
                    Dim listProducer As New List(Of SdProducerDto)
                    For i As Integer = 0 To drProducer.Count - 1
                        Dim drProd = drProducer(i)
                        ' The producer ID links the geometry rows through ID_EUDR_PRODUZENT when
                        ' the GEO_JSON branch is taken.
                        Dim idProducer As Integer = drProd("ID").ToString()
                        Dim itemProducer As New SdProducerDto With {
                            .producerCountry = drProd.ToFieldValue(Of String)("country", True),
                            .producerName = drProd.ToFieldValue(Of String)("name", True),
                            .producerPosition = drProd.ToFieldValue(Of Integer)("position", True),
                            .producerPositionSpecified = drProd.ToFieldValue(Of Boolean)("positionSpecified", True)
                        }
                        ' A producer whose type is empty or matches none of the three values is
                        ' sent without location fields. For example, type POSTAL_ADDRESS fills
                        ' street, postal code and city from the SD_PRODUCER_* columns and leaves
                        ' the geometry and the cadastral identifier unset.
                        Select Case drProd.ToFieldValue(Of String)("SD_LOCATION_TYPE", True)
                            Case SD_LOCATION_GEO_JSON
                                Dim drProducerGeo = dt_SpProducerGeo.AsEnumerable().Where(Function(row) row.Field(Of Integer)("ID_EUDR_PRODUZENT") = idProducer).ToList()
                                itemProducer.geometryGeojson = C_GeoJson.CreateGeometryGeojson(drProducerGeo, True)
                            Case SD_LOCATION_POSTAL_ADDRESS
                                itemProducer.postalAddress = New SdProducerPostalAddressDto With {
                                    .producerStreet = drProd.ToFieldValue(Of String)("SD_PRODUCER_STREET", True),
                                    .producerPostalCode = drProd.ToFieldValue(Of String)("SD_PRODUCER_POSTAL_CODE", True),
                                    .producerCity = drProd.ToFieldValue(Of String)("SD_PRODUCER_CITY", True)
                                }
                            Case SD_LOCATION_CADASTRAL
                                itemProducer.cadastralIdentifier = drProd.ToFieldValue(Of String)("SD_CADASTRAL_IDENTIFIER", True)
                        End Select
                        listProducer.Add(itemProducer)
                    Next
                    If listProducer.Count > 0 Then itemCommodity.producers = listProducer
                End If

                listCommodity.Add(itemCommodity)
            Next
            If listCommodity.Count > 0 Then sdStatement.commodities = listCommodity
        End If

        submitSdStatementRequest.statement = sdStatement
        Return submitSdStatementRequest
    End Function
#End Region

#End Region

#Region "RunGetDdsInfo"
    ''' <summary>
    ''' Abfrage Informationen mit eudrGetDds-Statement (uuid, verifizierungs nummer und referenz nummer )
    ''' </summary>
    Private Function RunGetDdsInfo_GetData(drKopf As DataRow) As EUDRGetDdsRequestDto
        Try
            Return New EUDRGetDdsRequestDto() With {
                .uuids = New List(Of String) From {
                    drKopf.ToFieldValue(Of String)("identifiers", True)
                }
            }
        Catch ex As Exception
            Throw New Exception($"Error DDS info - getData:{vbCrLf}{ex.Message}", ex)
        End Try
    End Function

    Private Function RunGetDdsInfo_Service(IdKopf As Integer, requestDto As EUDRGetDdsRequestDto) As EUDRGetDdsResponseDto
        ' Posts to the DDS get action; failures throw from CallApiServiceData.
        Return CallApiServiceData(Of EUDRGetDdsRequestDto, EUDRGetDdsResponseDto)(API_GET_DDS, requestDto)
    End Function

    ''' <summary>
    ''' Infos in Datenbank speichern
    ''' </summary>
    Private Function RunGetDdsInfo_SaveData(IdKopf As Integer, respData As EUDRGetDdsResponseDto) As Integer
        ' Only the first overview entry is saved; any further entries in the response are ignored.
        If respData Is Nothing Then Return 0
        If respData.overview Is Nothing OrElse respData.overview.Count = 0 Then Return 0

        Dim overview As OverviewDto = respData.overview(0)
        Return SaveOverview(IdKopf, overview, "getDds_Response")
    End Function

#End Region

#Region "RunGetSdInfo"
    ''' <summary>
    ''' Abfrage Informationen mit  getSd (uuid, verifizierungs nummer und referenz nummer )
    ''' </summary>
    Private Function RunGetSdInfo_GetData(drKopf As DataRow) As EUDRGetSdRequestDto
        Try
            Return New EUDRGetSdRequestDto() With {
                .items = New List(Of UuidAndVersionNumberDto) From {
                    New UuidAndVersionNumberDto With {
                        .uuid = drKopf.ToFieldValue(Of String)("identifiers", True)
                    }
                }
            }
        Catch ex As Exception
            Throw New Exception($"Error SD info - getData:{vbCrLf}{ex.Message}", ex)
        End Try
    End Function

    Private Function RunGetSdInfo_Service(IdKopf As Integer, requestDto As EUDRGetSdRequestDto) As EUDRGetSdResponseDto
        ' Posts to the SD get action; failures throw from CallApiServiceData.
        Return CallApiServiceData(Of EUDRGetSdRequestDto, EUDRGetSdResponseDto)(API_GET_SD, requestDto)
    End Function

    ''' <summary>
    ''' Infos in Datenbank speichern
    ''' </summary>
    Private Function RunGetSdInfo_SaveData(IdKopf As Integer, respData As EUDRGetSdResponseDto) As Integer
        ' An SD response with no overview entry leaves the header unchanged and returns 0, like
        ' DDS.
        If respData Is Nothing Then Return 0
        If respData.overview Is Nothing OrElse respData.overview.Count = 0 Then Return 0

        Dim overview As OverviewDto = respData.overview(0)
        Return SaveOverview(IdKopf, overview, "getSd_Response")
    End Function

#End Region

#Region "RunGetStatement"

#Region "RunGetStatement DDS"

    ''' <summary>
    ''' Infos mit ID des Statements abfragen
    ''' </summary>
    Private Function RunGetStatement_GetData(drKopf As DataRow) As EUDRGetDdsByIdentifiersRequestDto
        Try
            Return New EUDRGetDdsByIdentifiersRequestDto() With {
                .referenceNumber = drKopf.ToFieldValue(Of String)("referenceNumber", True),
                .verificationNumber = drKopf.ToFieldValue(Of String)("verificationNumber", True)
            }
        Catch ex As Exception
            Throw New Exception($"Error DDS statement - getData: {vbCrLf}{ex.Message}", ex)
        End Try
    End Function


    Private Function RunGetStatement_Service(IdKopf As Integer, uploadData As EUDRGetDdsByIdentifiersRequestDto) As EUDRGetDdsByIdentifiersResponseDto
        Return CallApiServiceData(Of EUDRGetDdsByIdentifiersRequestDto, EUDRGetDdsByIdentifiersResponseDto)(API_GET_DDS_BY_IDENTIFIERS, uploadData)
    End Function

    ''' <summary>
    ''' Replaces the imported data of header IdKopf with the statement in the response. It updates
    ''' the header fields, deletes products imported earlier, and then inserts each commodity with
    ''' its species, its producers and their geometry. An error in these steps is captured rather
    ''' than thrown, and passed to SaveCustData together with the response XML; SaveCustData decides
    ''' whether an exception leaves this method.
    ''' </summary>
    Private Function RunGetStatement_SaveData(IdKopf As Integer, respData As EUDRGetDdsByIdentifiersResponseDto) As Integer
        If respData Is Nothing Then Return 0
        If respData.statement Is Nothing Then Return 0
        ' Logged before the Try, so the XML exists even when saving fails.
        Dim xmlResp = LogToXml(respData, "getDdsByIdentifiers_Response")
        Dim isError As Boolean = False
        Dim errorMsg As Exception = Nothing

        Dim ddsStatement As DdsStatementDto = respData.statement
        Try
            SaveStatementHeader(IdKopf,
                                ddsStatement.representedOperator,
                                ddsStatement.activityType,
                                ddsStatement.countryOfActivity,
                                ddsStatement.countryOfActivitySpecified,
                                ddsStatement.borderCrossCountry,
                                ddsStatement.borderCrossCountrySpecified)

            ' Deletion happens after the header update and before any insert. Running the import
            ' twice therefore does not duplicate products: every product inserted below carries
            ' DATUM_IMPORT and is removed on the next run.
            DeleteImportedProdukte(IdKopf)

            If Not ddsStatement.commodities Is Nothing Then
                For i As Integer = 0 To ddsStatement.commodities.Count - 1
                    Dim commodity As DdsCommodityDto = ddsStatement.commodities(i)
                    ' The new product ID returned here is the parent key for the species and
                    ' producer rows of this commodity.
                    Dim idProdukt As Integer = InsertProdukt(IdKopf,
                                                             commodity.hsHeading,
                                                             commodity.descriptors)

                    ' EUDR_PRODUKT_DETAIL
                    If Not commodity.speciesInfo Is Nothing AndAlso commodity.speciesInfo.Count > 0 Then
                        ' All species of one commodity go into a single multi-row INSERT. For
                        ' example, two species give two value tuples separated by a comma, both
                        ' carrying the new product ID.
                        Dim sql As String = "INSERT INTO EUDR_PRODUKT_DETAIL (ID_EUDR_PRODUKT, NAME ,NAME_LATEIN) VALUES "
                        For j As Integer = 0 To commodity.speciesInfo.Count - 1
                            Dim item As SpeciesInfoDto = commodity.speciesInfo(j)
                            sql += If(j = 0, "", ",") +
                                    $"({idProdukt},{item.commonName.ToSQL()}, {item.scientificName.ToSQL()} )"
                        Next
                        DALLogistik.C_Data.ExecuteSQL(sql)
                    End If


                    If Not commodity.producers Is Nothing AndAlso commodity.producers.Count > 0 Then
                        For k As Integer = 0 To commodity.producers.Count - 1
                            Dim producer = commodity.producers(k)
                            ' A producer without a name gets hsHeading, a dash and its index. For
                            ' example, hsHeading 4403 and the first producer (k = 0) give 4403-0.
                            Dim idProducer = InsertProducer(idProdukt, producer.name, producer.country, commodity.hsHeading & "-" & k)
                            ' SaveProducerGeo returns at once when the geometry is Nothing.
                            SaveProducerGeo(idProducer, producer.geometryGeojson)
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            isError = True
            ' The exception is wrapped and kept for SaveCustData instead of leaving the method
            ' here.
            errorMsg = New Exception($"Error Save Data{vbCrLf}{ex.Message}", ex)
        End Try

        ' Reported under GET_STATEMENT for both success and failure; isError tells the procedure
        ' which one it is.
        SaveCustData(IdKopf, TYP_GET_STATEMENT, isError, xmlResp, errorMsg)
        Return IdKopf
    End Function

#End Region

#Region "RunGetStatement SD"

    ''' <summary>
    ''' Infos mit ID des Statements abfragen
    ''' </summary>
    Private Function RunGetSdStatement_GetData(drKopf As DataRow) As EUDRGetSdByIdentifiersRequestDto
        Try
            Return New EUDRGetSdByIdentifiersRequestDto() With {
                .referenceNumber = drKopf.ToFieldValue(Of String)("referenceNumber", True),
                .verificationNumber = drKopf.ToFieldValue(Of String)("verificationNumber", True)
            }
        Catch ex As Exception
            Throw New Exception($"Error SD statement - getData: {vbCrLf}{ex.Message}", ex)
        End Try
    End Function


    Private Function RunGetSdStatement_Service(IdKopf As Integer, uploadData As EUDRGetSdByIdentifiersRequestDto) As EUDRGetSdByIdentifiersResponseDto
        Return CallApiServiceData(Of EUDRGetSdByIdentifiersRequestDto, EUDRGetSdByIdentifiersResponseDto)(API_GET_SD_BY_IDENTIFIERS, uploadData)
    End Function

    ''' <summary>
    ''' Same as the DDS save, but SD commodities carry no species, so only products, producers and
    ''' producer geometry are written.
    ''' </summary>
    Private Function RunGetSdStatement_SaveData(IdKopf As Integer, respData As EUDRGetSdByIdentifiersResponseDto) As Integer
        If respData Is Nothing Then Return 0
        If respData.statement Is Nothing Then Return 0
        Dim xmlResp = LogToXml(respData, "getSdByIdentifiers_Response")
        Dim isError As Boolean = False
        Dim errorMsg As Exception = Nothing

        Dim sdStatement As SdStatementDto = respData.statement
        Try
            SaveStatementHeader(IdKopf,
                                sdStatement.representedOperator,
                                sdStatement.activityType,
                                sdStatement.countryOfActivity,
                                sdStatement.countryOfActivitySpecified,
                                sdStatement.borderCrossCountry,
                                sdStatement.borderCrossCountrySpecified)
            DeleteImportedProdukte(IdKopf)

            If Not sdStatement.commodities Is Nothing Then
                For i As Integer = 0 To sdStatement.commodities.Count - 1
                    Dim commodity As SdCommodityDto = sdStatement.commodities(i)
                    Dim idProdukt As Integer = InsertProdukt(IdKopf,
                                                             commodity.hsHeading,
                                                             commodity.descriptors)

                    If Not commodity.producers Is Nothing AndAlso commodity.producers.Count > 0 Then
                        For k As Integer = 0 To commodity.producers.Count - 1
                            Dim producer = commodity.producers(k)
                            ' The producer name fallback follows the same hsHeading-index rule as
                            ' the DDS import.
                            Dim idProducer = InsertProducer(idProdukt, producer.producerName, producer.producerCountry, commodity.hsHeading & "-" & k)
                            SaveProducerGeo(idProducer, producer.geometryGeojson)
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            isError = True
            errorMsg = New Exception($"Error Save Data{vbCrLf}{ex.Message}", ex)
        End Try

        SaveCustData(IdKopf, TYP_GET_STATEMENT, isError, xmlResp, errorMsg)
        Return IdKopf
    End Function

#End Region

#End Region

#Region "Fill Nested object"
    ''' <summary>
    ''' Every read of statement data goes through this one procedure. pTYP names the operation and
    ''' pACTION the result set, for example (SUBMIT_STATEMENT, COMMODITIES), or (GET_STATEMENT,
    ''' empty) for the header row. Both strings are bound as NVARCHAR of length 50.
    ''' </summary>
    Private Function GetSpData(idKopf As Integer,
                               idUser As Integer,
                               pTYP As String,
                               pACTION As String) As DataTable

        ' Dim parS(3) creates four slots, indexes 0 to 3, one for each bound parameter.
        Dim parS(3) As SqlDataClient.SqlParameter
        parS(0) = DALLogistik.C_Data.ParBindInt32("pID_KOPF", idKopf)
        parS(1) = DALLogistik.C_Data.ParBindInt32("pID_USERS", idUser)
        parS(2) = DALLogistik.C_Data.ParBindNVarCh("pTYP", 50, pTYP)
        parS(3) = DALLogistik.C_Data.ParBindNVarCh("pACTION", 50, pACTION)
        Return DALLogistik.C_Data.Table(procedureDataSel, parS)
    End Function

    ''' <summary>
    ''' Reads DataRow for the given parameters.
    ''' </summary>
    Private Function GetKopfRow(idKopf As Integer, pTYP As String, pACTION As String) As DataRow
        Try
            Dim dt = GetSpData(idKopf, ID_USER, pTYP, pACTION)
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        Catch ex As Exception
            ' The wrapper includes pTYP, so the message shows which operation failed to read its
            ' header.
            Throw New Exception($"Error {pTYP} - getData:{vbCrLf}{ex.Message}", ex)
        End Try
    End Function

    Private Function IsDds(drKopf As DataRow) As Boolean
        If Not drKopf.Table.Columns.Contains("IS_DDS") Then Return True
        ' When the column exists, its value decides; true selects the DDS path.
        Return drKopf.ToFieldValue(Of Boolean)("IS_DDS", False)
    End Function

    ''' <summary>
    ''' Fill representedOperator
    ''' <br/><seealso cref="EUDRSdSubmitRequestDto"/>
    ''' <br/><seealso cref="EUDRDdsSubmitRequestDto"/> 
    ''' </summary>
    Private Function Fill_RepresentedOperator(idKopf As Integer,
                                              idUser As Integer,
                                              spTYP As String) As OperatorIdentificationDto


        Dim dtSpOperator As DataTable = GetSpData(idKopf, idUser, spTYP, "OPERATOR")
        ' USE_EXPORT is negated late-bound here: the column value is converted to Boolean at run
        ' time.
        If dtSpOperator.Rows.Count = 0 OrElse Not dtSpOperator.Rows(0)("USE_EXPORT") Then Return Nothing

        Dim drOperat As DataRow = dtSpOperator.Rows(0)

        Dim opAddress = New AddressDto With {
            .city = drOperat.ToFieldValue(Of String)("city", True),
            .country = drOperat.ToFieldValue(Of String)("country", True),
            .postalCode = drOperat.ToFieldValue(Of String)("postalCode", True),
            .street = drOperat.ToFieldValue(Of String)("street", True),
            .fullAddress = drOperat.ToFieldValue(Of String)("fullAddress", True)
        }

        Dim operator_ = New OperatorIdentificationDto With {
            .operatorName = drOperat.ToFieldValue(Of String)("name", True),
            .operatorEmail = drOperat.ToFieldValue(Of String)("email", True),
            .operatorPhone = drOperat.ToFieldValue(Of String)("phone", True),
            .operatorAddress = opAddress
        }

        Dim dtSpRef = GetSpData(idKopf, idUser, spTYP, "OPERATOR_REF_NUMBER")
        ' All reference number rows are sent when the first row allows export; an empty set leaves
        ' operatorReferenceNumber at its default.
        If dtSpRef.Rows.Count > 0 AndAlso CBool(dtSpRef.Rows(0)("USE_EXPORT")) Then
            Dim listRefNR As New List(Of ReferenceNumberDto)
            For j As Integer = 0 To dtSpRef.Rows.Count - 1
                Dim dr As DataRow = dtSpRef.Rows(j)
                Dim itemRef As New ReferenceNumberDto With {
                    .identifierType = dr.ToFieldValue(Of String)("identifierType", True),
                    .identifierValue = dr.ToFieldValue(Of String)("identifierValue", True)
                }
                listRefNR.Add(itemRef)
            Next
            If listRefNR.Count > 0 Then operator_.operatorReferenceNumber = listRefNR
        End If
        Return operator_
    End Function

    ''' <summary>
    ''' fill com descriptors 
    ''' </summary>
    Private Function Fill_Descriptors(dr As DataRow) As CommercialDescriptionDto
        Dim item = New CommercialDescriptionDto With {
            .descriptionOfGoods = dr.ToFieldValue(Of String)("descriptionOfGoods", True),
            .goodsMeasure = New GoodsMeasureDto With {
                .netWeight = dr.ToFieldValue(Of Decimal)("netWeight", True),
                .netWeightSpecified = dr.ToFieldValue(Of Boolean)("netWeightSpecified", True),
                .percentageEstimationOrDeviation = dr.ToFieldValue(Of Decimal)("percentageEstimationOrDeviation", True),
                .percentageEstimationOrDeviationSpecified = dr.ToFieldValue(Of Boolean)("percentageEstimationOrDeviationSpecified", True),
                .supplementaryUnit = dr.ToFieldValue(Of Decimal)("supplementaryUnit", True),
                .supplementaryUnitSpecified = dr.ToFieldValue(Of Boolean)("supplementaryUnitSpecified", True),
                .supplementaryUnitQualifier = dr.ToFieldValue(Of String)("supplementaryUnitQualifier", True)
            }
        }
        Return item
    End Function

#End Region

#Region "Save Data"

    ''' <summary>
    ''' Stores the identifier returned by a submit in the UUID column, and records the response as a
    ''' success through SaveCustData with type SUBMIT_STATEMENT.
    ''' </summary>
    Private Function SaveSubmitUuid(IdKopf As Integer, uuid As String, xmlResp As String) As Integer
        Dim sqlUpdateStatus = $"UPDATE EUDR_KOPF set UUID = @UUID ,DATUM_ANDERUNG = getdate(), ID_USERS_ANDERUNG = {ID_USER} where ID = {IdKopf}"
        ' The identifier is bound as a parameter of length 50; the header ID and user ID are
        ' written directly into the statement text.
        DALLogistik.C_Data.ExecuteSQL(sqlUpdateStatus,
                                      DALLogistik.C_Data.ParBindNVarCh("UUID", 50, uuid, True))


        SaveCustData(IdKopf, TYP_SUBMIT_STATEMENT, False, xmlResp, Nothing)
        Return IdKopf
    End Function

    ''' <summary>
    ''' Writes UUID, reference number, verification number and the internal reference number (into
    ''' NAME) to the header, and the validity dates when present, then adds a status row. Both DDS
    ''' and SD info runs report to SaveCustData under GET_DDS_UUID.
    ''' </summary>
    Private Function SaveOverview(IdKopf As Integer, respValue As OverviewDto, logName As String) As Integer
        If respValue Is Nothing Then Return 0
        Dim xmlResp = LogToXml(respValue, logName)
        Dim isError As Boolean = False
        Dim errorMsg As Exception = Nothing
        Try
            Dim sqlUpdStatus = $"UPDATE EUDR_KOPF SET DATUM_ANDERUNG = getdate(), ID_USERS_ANDERUNG = {ID_USER} " &
                $", UUID = @UUID, REFERENZNUMMER = @REFERENZNUMMER , VERIFIZIERUNGSNUMMER= @VERIFIZIERUNGSNUMMER, NAME = @NAME"
            ' When the response carries a date, DATUM_VON gets that date and DATUM_BIS the same
            ' day one year later. Without dateSpecified, both columns keep their current values.
            If respValue.dateSpecified Then
                sqlUpdStatus = sqlUpdStatus &
                        $", DATUM_VON = {respValue.date.ToSQL()}" &
                        $", DATUM_BIS = {respValue.date.AddYears(1).ToSQL()}"
            End If
            sqlUpdStatus = sqlUpdStatus & $" WHERE ID = {IdKopf}"

            DALLogistik.C_Data.ExecuteSQL(sqlUpdStatus,
                                          DALLogistik.C_Data.ParBindNVarCh("UUID", 150, respValue.uuid, True),
                                          DALLogistik.C_Data.ParBindNVarCh("REFERENZNUMMER", 150, respValue.referenceNumber, True),
                                          DALLogistik.C_Data.ParBindNVarCh("VERIFIZIERUNGSNUMMER", 150, respValue.verificationNumber, True),
                                          DALLogistik.C_Data.ParBindNVarCh("NAME", 150, respValue.internalReferenceNumber, True))


            ' insert new status
            Dim status = If(respValue.status, "").ToUpper()
            If status <> "" Then
                ' The inner join inserts nothing when the text matches no status type. The LEFT
                ' JOIN with WHERE ES.ID IS NULL inserts the status only if this header has no row
                ' for it yet. For example, a second info run that returns the same status adds no
                ' second row.
                sqlUpdStatus = "INSERT INTO EUDR_STATUS(ID_EUDR_KOPF, ID_T_EUDR_STATUS, DATUM, ID_USERS) " &
                    $" SELECT {IdKopf}, T_EUDR_STATUS.ID, " &
                    $" GETDATE(), {ID_USER} " &
                    " FROM " &
                    " ( SELECT @STATUS AS LANG) M " &
                    " inner join T_EUDR_STATUS on T_EUDR_STATUS.LANG = m.LANG " &
                    " LEFT JOIN EUDR_STATUS ES ON ES.ID_T_EUDR_STATUS = T_EUDR_STATUS.ID AND ES.ID_EUDR_KOPF = " & IdKopf &
                    " WHERE ES.ID IS NULL "
                DALLogistik.C_Data.ExecuteSQL(sqlUpdStatus, DALLogistik.C_Data.ParBindNVarCh("STATUS", 150, status, True))
            End If

        Catch ex As Exception
            isError = True
            errorMsg = New Exception($"Error Save Data{vbCrLf}{ex.Message}", ex)
        End Try

        ' Even when the update failed, SaveCustData is called so the custom procedure receives the
        ' XML and the error flag.
        SaveCustData(IdKopf, TYP_GET_DDS_UUID, isError, xmlResp, errorMsg)
        Return IdKopf
    End Function

    ''' <summary>
    ''' Builds one UPDATE for the header that contains only the parts with values; the change date
    ''' and user are always set.
    ''' </summary>
    Private Sub SaveStatementHeader(IdKopf As Integer, representedOperator As OperatorIdentificationDto,
                                     activityType As String,
                                     countryOfActivity As String,
                                     countryOfActivitySpecified As Boolean,
                                     borderCrossCountry As String,
                                     borderCrossCountrySpecified As Boolean)
        Dim lpar As New List(Of SqlDataClient.SqlParameter)
        Dim sql = $"UPDATE EUDR_KOPF SET DATUM_ANDERUNG = getdate(), ID_USERS_ANDERUNG = {ID_USER} "
        ' The represented operator's name goes to BEMERKUNG, bound with a length of up to 2000
        ' characters.
        If Not representedOperator Is Nothing AndAlso Not String.IsNullOrEmpty(representedOperator.operatorName) Then
            sql = sql & ", BEMERKUNG= @BEMERKUNG"
            lpar.Add(DALLogistik.C_Data.ParBindNVarCh("BEMERKUNG", 2000, representedOperator.operatorName, True))
        End If

        ' Country fallback: when the activity or entry country is not specified or is empty, the
        ' operator's address country is used instead. For example, countryOfActivitySpecified
        ' False with operator country DE sets the activity nation from DE.
        Dim idNationOp = representedOperator?.operatorAddress?.country
        Dim idNationActivity = If(countryOfActivitySpecified AndAlso Not String.IsNullOrEmpty(countryOfActivity), countryOfActivity, idNationOp)
        Dim idNationEntry = If(borderCrossCountrySpecified AndAlso Not String.IsNullOrEmpty(borderCrossCountry), borderCrossCountry, idNationOp)
        If Not String.IsNullOrEmpty(idNationActivity) Then
            ' ISNULL keeps the current ID when the code is not found in T_NATIONEN, so an
            ' unmatched country never clears the column.
            sql = sql & ", ID_T_NATIONEN_ACTIVITY= ISNULL((SELECT TOP 1 ID FROM T_NATIONEN WHERE KURZ_NATIO = @NATIONEN_ACTIVITY),ID_T_NATIONEN_ACTIVITY)"
            lpar.Add(DALLogistik.C_Data.ParBindNVarCh("NATIONEN_ACTIVITY", 150, idNationActivity, True))
        End If
        If Not String.IsNullOrEmpty(idNationEntry) Then
            sql = sql & ", ID_T_NATIONEN_ENTRY= ISNULL((SELECT TOP 1 ID FROM T_NATIONEN WHERE KURZ_NATIO = @NATIONEN_ENTRY),ID_T_NATIONEN_ENTRY)"
            lpar.Add(DALLogistik.C_Data.ParBindNVarCh("NATIONEN_ENTRY", 150, idNationEntry, True))
        End If

        If Not String.IsNullOrEmpty(activityType) Then
            ' The activity type is matched against T_ACTIVITY_TYPE.WERT, and an unknown value
            ' again keeps the existing ID.
            sql = sql & ", ID_T_ACTIVITY_TYPE= ISNULL((SELECT TOP 1 ID FROM T_ACTIVITY_TYPE WHERE WERT = @ACTIVITY_TYPE),ID_T_ACTIVITY_TYPE)"
            lpar.Add(DALLogistik.C_Data.ParBindNVarCh("ACTIVITY_TYPE", 150, activityType, True))
        End If

        sql = sql & $" WHERE ID = {IdKopf}"
        DALLogistik.C_Data.ExecuteSQL(sql, lpar.ToArray())
    End Sub

    ''' <summary>
    ''' Delete all produkte, which have DATUM_IMPORT is not Null and DATUM_SUBMIT is Null ( only import, not from export)
    ''' </summary>
    Private Sub DeleteImportedProdukte(IdKopf As Integer)
        ' Selects the products of this header that have DATUM_IMPORT set and removes each one
        ' through wfp_EUDR_DATA_DEL with pTYP PRODUKT, making one procedure call per product. The
        ' result table of the procedure is not used.
        Dim dtProduct = DALLogistik.C_Data.Table($"select ID from EUDR_PRODUKT where DATUM_IMPORT IS NOT NULL AND ID_EUDR_KOPF ={IdKopf}")
        For i As Integer = 0 To dtProduct.Rows.Count - 1
            Const procedureName As String = "wfp_EUDR_DATA_DEL"
            Dim par(1) As SqlDataClient.SqlParameter
            par(0) = DALLogistik.C_Data.ParBindInt32("pID", dtProduct.Rows(i)("ID"))
            par(1) = DALLogistik.C_Data.ParBindNVarCh("pTYP", 50, "PRODUKT")
            Dim dtOutSp = DALLogistik.C_Data.Table(procedureName, par)
        Next
        dtProduct = Nothing
    End Sub

    ''' <summary>
    ''' Inserts one imported product and returns its new ID through OUTPUT INSERTED.ID. DATUM_IMPORT
    ''' is set to the current time, which marks the product for DeleteImportedProdukte on the next
    ''' statement import.
    ''' </summary>
    Private Function InsertProdukt(IdKopf As Integer, hsHeading As String, descriptors As CommercialDescriptionDto) As Integer
        Dim goodsMeasure = descriptors?.goodsMeasure
        ' MASSE_KG gets the net weight only when netWeightSpecified is true, and the literal NULL
        ' otherwise, including when descriptors is Nothing.
        Dim netWeight As String = If(Not goodsMeasure Is Nothing AndAlso goodsMeasure.netWeightSpecified,
                                     goodsMeasure.netWeight.ToSQL(), "NULL")
        Dim sql = "INSERT INTO EUDR_PRODUKT (ID_EUDR_KOPF,NHM_NUMMER,BESCHREIBUNG,MASSE_KG ,DATUM_IMPORT) OUTPUT INSERTED.ID " &
            $" VALUES ({IdKopf}, @NHM_NUMMER, @BESCHREIBUNG, {netWeight}, GETDATE()  )"
        Dim itemPar = {DALLogistik.C_Data.ParBindNVarCh("NHM_NUMMER", 150, hsHeading, True),
            DALLogistik.C_Data.ParBindNVarCh("BESCHREIBUNG", 2000, descriptors?.descriptionOfGoods, True)
            }
        Dim dt = DALLogistik.C_Data.Table(sql, itemPar, False)
        Return dt.Rows(0).Item(0)
    End Function

    ''' <summary>
    ''' Inserts one producer under the product and returns its ID through OUTPUT INSERTED.ID. When
    ''' name is empty, defaultName is used for both NAME and BESCHREIBUNG.
    ''' </summary>
    Private Function InsertProducer(IdProdukt As Integer, name As String, country As String, defaultName As String) As Integer
        Dim auxName = If(String.IsNullOrEmpty(name), defaultName, name)
        Dim sql = "INSERT INTO EUDR_PRODUKT_PRODUZENT (ID_EUDR_PRODUKT, NAME ,BESCHREIBUNG ,ID_T_NATIONEN ) OUTPUT INSERTED.ID VALUES " &
                    $" ({IdProdukt} ,@NAME, @BESCHREIBUNG, (SELECT TOP 1 ID FROM T_NATIONEN WHERE KURZ_NATIO =@KURZ_NATIO) )"
        Dim itemPar = {
            DALLogistik.C_Data.ParBindNVarCh("NAME", 150, auxName, True),
            DALLogistik.C_Data.ParBindNVarCh("BESCHREIBUNG", 150, auxName, True),
            DALLogistik.C_Data.ParBindNVarCh("KURZ_NATIO", 150, country, True)
            }
        Dim dt = DALLogistik.C_Data.Table(sql, itemPar, False)
        Return dt.Rows(0).Item(0)
    End Function

    ''' <summary>
    ''' Parses the GeoJSON bytes and stores each Point or Polygon feature as a GEO_POSITION row.
    ''' That row is linked to the producer through EUDR_PRODUKT_PRODUZENT_GEOOBJEKT. If parsing
    ''' fails, nothing is stored, and features of other types are skipped.
    ''' </summary>
    Private Sub SaveProducerGeo(producerID As Integer, geometryGeojson As Byte())
        If geometryGeojson Is Nothing Then Return

        Dim result = C_GeoJson.ParseGeometryGeojson(geometryGeojson)
        If Not result.Success Then Return

        Dim geoData = New C_GeoData(4326)

        For Each feature In result.Features
            Dim sqlGeo As String = ""
            Dim productio As String = ""
            Dim producerName As String = ""

            ' A Point uses only its first coordinate; a Polygon passes the whole point list.
            If feature.FeatureType.ToUpper() = "POINT" Then
                sqlGeo = geoData.GetSQL_Geometry_Point(feature.Points(0))
            ElseIf feature.FeatureType.ToUpper() = "POLYGON" Then
                sqlGeo = geoData.GetSQL_Geometry_Polygon(feature.Points)
            End If

            ' Property keys are matched case-insensitively by upper-casing both sides, so
            ' producername and PRODUCERNAME both match. ProductionPlace ends up in NAME and
            ' ProducerName in BESCHREIBUNG.
            For Each prop As KeyValuePair(Of String, Object) In CType(feature.Properties, Dictionary(Of String, Object))
                If prop.Key.ToUpper() = "ProducerName".ToUpper() Then
                    producerName = prop.Value
                ElseIf prop.Key.ToUpper() = "ProductionPlace".ToUpper() Then
                    productio = prop.Value
                End If
            Next

            If sqlGeo <> "" Then
                ' SELECT SCOPE_IDENTITY() in the same batch returns the ID of the GEO_POSITION row
                ' just inserted, which the link row below needs.
                Dim geoPisitionId As Integer = DALLogistik.C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                                                                         $" VALUES( {ID_USER},{ID_USER},GETDATE() , GETDATE() , {sqlGeo}) SELECT SCOPE_IDENTITY() ").Rows(0)(0)

                DALLogistik.C_Data.ExecuteSQL(" INSERT INTO EUDR_PRODUKT_PRODUZENT_GEOOBJEKT  " &
                                               " (ID_EUDR_PRODUZENT , ID_GEO_POSITION , NAME ,BESCHREIBUNG) " &
                                              $" VALUES ( {producerID},{geoPisitionId},{productio.ToSQL()},{producerName.ToSQL()} )")
            End If

        Next
    End Sub

    ''' <summary>
    ''' Reports the outcome of a save, together with the response XML, to the custom procedure. If
    ''' the procedure returns a row, its IS_ERROR decides: true throws with ERROR_TEXT, and false
    ''' ends normally even when isError was set. Only when the procedure returns no row is the
    ''' captured errorMsg thrown for isError true.
    ''' </summary>
    Private Sub SaveCustData(IdKopf As Integer, pTYP As String, isError As Boolean, xmlResp As String, errorMsg As Exception)
        Dim dtOutSp As DataTable = Nothing
        Try
            Const procedureName As String = "cust_wfp_EUDR_SERVICE_UPD"
            Dim par(4) As SqlDataClient.SqlParameter
            par(0) = DALLogistik.C_Data.ParBindInt32("pID_KOPF", IdKopf)
            par(1) = DALLogistik.C_Data.ParBindInt32("pID_USERS", ID_USER)
            par(2) = DALLogistik.C_Data.ParBindInt32("pERROR", If(isError, 1, 0))
            par(3) = DALLogistik.C_Data.ParBindNVarCh("pTYP", 50, pTYP)
            ' The XML parameter is sized to the length of the text.
            par(4) = DALLogistik.C_Data.ParBindNVarCh("pXML", xmlResp.Length, xmlResp)
            dtOutSp = DALLogistik.C_Data.Table(procedureName, par)
        Catch ex As Exception
            Throw New Exception($"Error Save Data [cust_wfp_EUDR_SERVICE_UPD]{vbCrLf}{ex.Message}", ex)
        End Try
        If Not dtOutSp Is Nothing AndAlso dtOutSp.Rows.Count > 0 Then
            Dim isErrCust = CBool(dtOutSp.Rows(0)("IS_ERROR"))
            Dim errText = dtOutSp.Rows(0)("ERROR_TEXT").ToString()
            If isErrCust Then
                Throw New Exception($"Error Custom Save Data{vbCrLf}{errText}", New Exception(errText))
            End If
        ElseIf isError Then
            Throw errorMsg
        End If
    End Sub
#End Region

#Region "Sent Request"
    ''' <summary>
    ''' Serializes the object to XML, writes it to a file in _tempPath when that folder exists, and
    ''' returns the XML. A failure during serialization or writing only goes to the console and may
    ''' leave the returned string empty. File names are serviceName plus a timestamp to the second
    ''' in the form yyyyMMdd_HHmmss with an .xml ending, so two logs of the same name within one
    ''' second share a file, and the later one overwrites the earlier.
    ''' </summary>
    Private Function LogToXml(Of T)(response As T, serviceName As String) As String
        Dim logDirectory As String = _tempPath
        Dim timestamp As String = $"{serviceName}_{DateTime.Now:yyyyMMdd_HHmmss}.xml"
        Dim logFilePath As String = Path.Combine(logDirectory, timestamp)
        Dim xmlContent As String = ""
        Try
            xmlContent = ConvertToXml(response)
            If Directory.Exists(logDirectory) Then
                File.WriteAllText(logFilePath, xmlContent, Encoding.UTF8)
            End If
        Catch ex As Exception
            Console.WriteLine($"Chyba pri ukladaní XML: {ex.Message}")
        End Try
        Return xmlContent
    End Function

    ''' <summary>
    ''' XmlSerializer is built for the static type T, and Nothing gives a fixed element instead of a
    ''' serialized object. Because the output goes to a StringWriter, the encoding named in the XML
    ''' declaration follows that writer rather than the Encoding setting.
    ''' </summary>
    Private Shared Function ConvertToXml(Of T)(obj As T) As String
        If obj Is Nothing Then Return "<Response>null</Response>"

        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(T))
        Using writer As StringWriter = New StringWriter()
            Using xmlWriter = Xml.XmlWriter.Create(writer, New Xml.XmlWriterSettings() With {
                .Indent = True,
                .IndentChars = "  ",
                .Encoding = Encoding.UTF8
            })
                serializer.Serialize(xmlWriter, obj)
                Return writer.ToString()
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Checks the five config strings and the API base URL in a fixed order, and throws
    ''' ArgumentException for the first one that is empty.
    ''' </summary>
    Private Sub ValidateConfig()
        If String.IsNullOrEmpty(_config.Username) Then
            Throw New ArgumentException("Username is required")
        End If
        If String.IsNullOrEmpty(_config.AuthKey) Then
            Throw New ArgumentException("AuthKey is required")
        End If
        If String.IsNullOrEmpty(_config.WebServiceClientId) Then
            Throw New ArgumentException("WebServiceClientId is required")
        End If
        If String.IsNullOrEmpty(_config.ServiceUrl) Then
            Throw New ArgumentException("Eudr ServiceUrl is required")
        End If
        If String.IsNullOrEmpty(_config.ServiceVersion) Then
            Throw New ArgumentException("Service Version is required")
        End If
        If String.IsNullOrEmpty(_serviceApiBaseUrl) Then
            Throw New ArgumentException("WebApi Ng url is required")
        End If
    End Sub


    ''' <summary>
    ''' Joins the base URL and the action with exactly one slash between them, adding the api/
    ''' prefix when it is missing. For example, base svc/ and action /api/Service/Login give
    ''' svc/api/Service/Login, while action Eudr alone gives svc/api/Eudr.
    ''' </summary>
    Private Function getApiServiceUrl(pActionName As String) As String
        Dim baseUrl As String = Me._serviceApiBaseUrl.TrimEnd("/"c) & "/"
        ' Ensure api prefix exists (case-insensitive check)
        Dim action = pActionName.TrimStart("/"c)
        If Not action.StartsWith("api/", StringComparison.OrdinalIgnoreCase) Then
            action = "api/" & action
        End If
        Return baseUrl & action
    End Function


    ''' <summary>
    ''' Posts the request to the EudrService URL plus the action and always returns a
    ''' ServiceResponse rather than throwing. HTTP, network, timeout and other failures set Success
    ''' to False with a message and an error code.
    ''' </summary>
    Private Function CallApiService(Of TRequest, TResponse)(pAction As String, pObject As TRequest) As Models.UNI.ServiceResponse(Of TResponse)
        Dim apiResponse As New Models.UNI.ServiceResponse(Of TResponse)()
        Dim WebApiUserService As String = getApiServiceUrl("/api/EudrService")
        ' The request is logged before sending, so it exists even when the call fails.
        LogToXml(pObject, pAction & "_Request")

        ' A new HttpClient is created for each call and disposed in Finally. The five-minute
        ' timeout surfaces as TaskCanceledException, which is mapped to API03.
        Dim client As HttpClient = New HttpClient()
        client.Timeout = TimeSpan.FromMinutes(5)
        Try
            Dim clientHeadName = "NgApi-Metadata"
            ' The metadata header is a JSON object of four fixed string pairs, sent with every
            ' call.
            Dim clientHeadValue = JsonConvert.SerializeObject(
                New Dictionary(Of String, String) From {
                    {"UserName", "Eudr"},
                    {"DeviceID", System.Environment.MachineName},
                    {"AppName", "ObneZo"},
                    {"Action", "Eudr Service"}
                }
            )
            ' The login password can be set by the option OBNEZO_WEBAPI_PASSWORD. An empty option
            ' keeps the default.
            Dim apiPassword As String = C_LogistikDLL.OptionenGetText("OBNEZO_WEBAPI_PASSWORD")
            ' A fresh token is requested on every call, before the POST.
            Dim token As String = Me.getLoginToken("LAT", If(apiPassword <> "", apiPassword, "YOUR_PASSWORD"), "EUDR")
            client.DefaultRequestHeaders.Add(clientHeadName, clientHeadValue)
            client.DefaultRequestHeaders.Add("Authorization", "Bearer " & token)

            ' The config travels in the body next to the data, so the receiving service gets
            ' credentials and payload in one JSON object.
            Dim request = New Models.EUDR.EudrServiceRequest(Of TRequest) With {
                .Config = Me._config,
                .Data = pObject
            }
            Dim json As String = JsonConvert.SerializeObject(request)

            Dim content As New StringContent(json, Encoding.UTF8, "application/json")
            ' Send POST request
            Dim response As HttpResponseMessage = client.PostAsync($"{WebApiUserService}/{pAction}", content).GetAwaiter().GetResult()
            Dim responseContent As String = response.Content.ReadAsStringAsync().GetAwaiter().GetResult()

            If response.IsSuccessStatusCode Then
                ' Applying typed ResponseData
                apiResponse = JsonConvert.DeserializeObject(Of Models.UNI.ServiceResponse(Of TResponse))(responseContent)

            Else
                ' Error handling for HTTP errors (4xx, 5xx)
                Try
                    ' Error bodies are read as ServiceResponse(Of Object), so their message and
                    ' code survive even though Data has another type. Empty fields fall back to
                    ' the HTTP status and the code CLI01.
                    Dim errorResponse = JsonConvert.DeserializeObject(Of Models.UNI.ServiceResponse(Of Object))(responseContent)

                    apiResponse.Success = False
                    apiResponse.Message = If(String.IsNullOrEmpty(errorResponse?.Message),
                                              $"HTTP {response.StatusCode}",
                                              errorResponse.Message)
                    apiResponse.ErrorCode = If(String.IsNullOrEmpty(errorResponse?.ErrorCode),
                                                "CLI01",
                                                errorResponse.ErrorCode)
                Catch jsonEx As Exception
                    ' If JSON deserialization fails even for error responses.
                    apiResponse.Success = False
                    ' A body that is not JSON is put into the message as it is, behind the HTTP
                    ' status.
                    apiResponse.Message = $"HTTP {response.StatusCode}: {responseContent}"
                    apiResponse.ErrorCode = "API01"
                End Try

            End If

        Catch httpEx As HttpRequestException
            ' Network failures give API02, timeouts API03, and any other exception API04.
            apiResponse.Success = False
            apiResponse.Message = $"Network error: {httpEx.Message}"
            apiResponse.ErrorCode = "API02"
        Catch taskEx As TaskCanceledException
            apiResponse.Success = False
            apiResponse.Message = "Request timeout"
            apiResponse.ErrorCode = "API03"
        Catch ex As Exception
            apiResponse.Success = False
            apiResponse.Message = $"Unexpected error: {ex.Message}"
            apiResponse.ErrorCode = "API04"
        Finally
            client?.Dispose()
        End Try

        ' XML log services response
        If Not apiResponse.Data Is Nothing Then
            ' Response data is logged only when it is present, so a failed call leaves only the
            ' request log.
            LogToXml(apiResponse.Data, pAction & "_Response")
        End If

        Return apiResponse
    End Function

    ''' <summary>
    ''' Unwraps the ServiceResponse for the callers: on success it returns Data, which may be
    ''' Nothing, and otherwise it throws.
    ''' </summary>
    Private Function CallApiServiceData(Of TRequest, TResponse)(pAction As String, pObject As TRequest) As TResponse
        Dim apiResponse = Me.CallApiService(Of TRequest, TResponse)(pAction, pObject)
        If apiResponse.Success Then
            Return apiResponse.Data
        Else
            ' An ErrorCode of Nothing compares equal to an empty string in Visual Basic, so no
            ' brackets appear in that case. For example, API03 gives Web Api Fehler[API03], a line
            ' break and Request timeout.
            Dim errmsg = $"Web Api Fehler{If(apiResponse.ErrorCode <> "", $"[{apiResponse.ErrorCode}]", "")}{vbCrLf}{apiResponse.Message}"
            Throw New Exception(errmsg)
        End If
    End Function


    ''' <summary>
    ''' Posts UserName, Password and AppName as JSON to the login path and reads the token key from
    ''' a flat string dictionary. On a non-success status it writes to the console and returns an
    ''' empty string, so the caller then sends a Bearer header with an empty token.
    ''' </summary>
    Private Function getLoginToken(pUserName As String, pPsw As String, Optional pAppName As String = "NG") As String
        Dim token = ""
        Dim loginUrl As String = getApiServiceUrl("/api/Service/Login")
        Dim jsonContent As String = JsonConvert.SerializeObject(New With {.UserName = pUserName, .Password = pPsw, .AppName = pAppName})
        Dim content As StringContent = New StringContent(jsonContent, Encoding.UTF8, "application/json")
        Using client = New HttpClient()
            Using response = client.PostAsync(loginUrl, content).Result
                If response.IsSuccessStatusCode Then
                    Dim responseString = response.Content.ReadAsStringAsync().Result
                    Dim jsonObject = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(responseString)
                    ' The reply must be a JSON object with string values that contains a token
                    ' key; the value is read without further checks.
                    token = jsonObject("token")
                Else
                    Console.WriteLine("Login failed: " & response.StatusCode)
                End If
            End Using
        End Using
        Return token
    End Function

#End Region

End Class
