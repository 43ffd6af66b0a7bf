' Plain data classes with no logic describe a declaration statement and the submit, amend,
' withdraw and lookup messages built around it. A statement nests the represented operator, with
' its address and reference numbers, followed by commodities, each carrying a description with
' measures, species and producers. Optional value fields pair with an XmlIgnore'd Specified flag
' so XmlSerializer can leave them out. Classes in the nested DDS namespace reach
' CommercialDescriptionDto, OperatorIdentificationDto and OverviewDto through enclosing-namespace
' lookup.
Namespace Models.EUDR.API

#Region " DTO DdsStatementRequestDto "

    ' ----------------------
    ' Address 
    ' ----------------------
    Public Class AddressDto
        Public Property country As String
        Public Property street As String
        Public Property postalCode As String
        Public Property city As String
        Public Property fullAddress As String
    End Class

    ' ----------------------
    ' ReferenceNumber
    ' ----------------------
    Public Class ReferenceNumberDto
        Public Property identifierType As String

        Public Property identifierValue As String
    End Class

    ' ----------------------
    ' OperatorIdentification
    ' ----------------------
    Public Class OperatorIdentificationDto
        Public Property operatorReferenceNumber As List(Of ReferenceNumberDto)
        Public Property operatorAddress As AddressDto
        Public Property operatorEmail As String
        Public Property operatorPhone As String
        Public Property operatorName As String
    End Class

    ' ----------------------
    ' GoodsMeasures
    ' ----------------------
    Public Class GoodsMeasureDto
        ''' <summary>
        ''' Decimal defaults to 0, so an unset value and a real zero look alike; XmlSerializer
        ''' writes this element only when the matching Specified flag is True.
        ''' </summary>
        Public Property percentageEstimationOrDeviation As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property percentageEstimationOrDeviationSpecified As Boolean

        ''' <summary>
        ''' Example: netWeight = 12.5 with netWeightSpecified left False yields no netWeight
        ''' element, so set both together.
        ''' </summary>
        Public Property netWeight As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property netWeightSpecified As Boolean

        Public Property supplementaryUnit As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property supplementaryUnitSpecified As Boolean

        ''' <summary>
        ''' A String, so Nothing already marks it absent and no Specified flag is needed.
        ''' </summary>
        Public Property supplementaryUnitQualifier As String

    End Class

    ' ----------------------
    ' CommercialDescription
    ' ----------------------
    Public Class CommercialDescriptionDto
        Public Property descriptionOfGoods As String
        Public Property goodsMeasure As GoodsMeasureDto
    End Class

    ' ----------------------
    ' SpeciesInfo
    ' ----------------------
    Public Class SpeciesInfoDto
        Public Property scientificName As String

        Public Property commonName As String
    End Class

#End Region

End Namespace

Namespace Models.EUDR.API.DDS

#Region " DTO DdsStatementRequestDto "

    ' ----------------------
    ' Producer
    ' ----------------------
    Public Class DdsProducerDto
        ''' <summary>
        ''' Written only when positionSpecified is True; otherwise the default 0 is not sent.
        ''' </summary>
        Public Property position As Long

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property positionSpecified As Boolean
        Public Property country As String

        Public Property name As String

        ''' <summary>
        ''' XmlSerializer writes a Byte() as base64 text, so the geometry is stored here as bytes,
        ''' not as a string.
        ''' </summary>
        Public Property geometryGeojson As Byte()
    End Class

    ' ----------------------
    ' Commodity
    ' ----------------------
    Public Class DdsCommodityDto
        Public Property position As Long

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property positionSpecified As Boolean
        Public Property descriptors As CommercialDescriptionDto

        Public Property hsHeading As String

        Public Property speciesInfo As List(Of SpeciesInfoDto)

        Public Property producers As List(Of DdsProducerDto)
    End Class

    ' ----------------------
    ' statement
    ' ----------------------
    Public Class DdsStatementDto
        Public Property internalReferenceNumber As String
        Public Property activityType As String ' enum als string
        Public Property representedOperator As OperatorIdentificationDto
        Public Property countryOfActivity As String
        ''' <summary>
        ''' The Specified pattern also works for a String: a filled countryOfActivity is still
        ''' dropped unless this flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property countryOfActivitySpecified As Boolean
        Public Property borderCrossCountry As String
        ''' <summary>
        ''' Same for borderCrossCountry: set this flag whenever the value should be sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property borderCrossCountrySpecified As Boolean
        Public Property comment As String
        Public Property commodities As List(Of DdsCommodityDto)
        ''' <summary>
        ''' Plain Boolean without a flag, so False is serialized as well.
        ''' </summary>
        Public Property geoLocationConfidential As Boolean
        Public Property groupedDeclarations As List(Of String)

    End Class

#End Region

#Region " EUDR - Payload "
    Public Class EUDRDdsSubmitRequestDto
        Public Property operatorRole As String

        Public Property statement As DdsStatementDto
    End Class

    Public Class EUDRDdsSubmitResponseDto
        Public Property uuid As String
    End Class

    ''' <summary>
    ''' Amend and withdraw target an existing statement by the uuid returned in
    ''' EUDRDdsSubmitResponseDto.
    ''' </summary>
    Public Class EUDRDdsAmendRequestDto
        Public Property uuid As String
        Public Property statement As DdsStatementDto
    End Class

    Public Class EUDRDdsWithdrawRequestDto
        Public Property uuid As String
    End Class

    ''' <summary>
    ''' Lookup by uuids and lookup by internalReference both answer with a list of OverviewDto from
    ''' Models.EUDR.API.
    ''' </summary>
    Public Class EUDRGetDdsRequestDto
        Public Property uuids As List(Of String)
    End Class

    Public Class EUDRGetDdsResponseDto
        Public Property overview As List(Of OverviewDto)
    End Class

    Public Class EUDRGetDdsByInternalReferenceRequestDto
        Public Property internalReference As String
    End Class

    Public Class EUDRGetDdsByInternalReferenceResponseDto
        Public Property overview As List(Of OverviewDto)
    End Class

#End Region

End Namespace
