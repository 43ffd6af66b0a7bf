' Defines the request and response shapes for submitting, updating, withdrawing and fetching SD
' statements, all built around one SdStatementDto tree. A statement holds commodities, each
' commodity holds producers, and each producer may hold a postal address and geometry bytes.
' Submitting returns an sdIdentifier, which the update and withdraw requests carry to name the
' statement; update and withdraw have no response type here. Fetches by UUID and version pairs or
' by internal reference return overview lists, while a fetch by reference and verification numbers
' returns the full statement.
Imports System.Collections.Generic

Namespace Models.EUDR.API.SD

    ' ----------------- SHARED / CHILD MODELS -----------------

    Public Class SdProducerPostalAddressDto
        Public Property producerStreet As String
        Public Property producerPostalCode As String
        Public Property producerCity As String
    End Class

    Public Class SdProducerDto
        Public Property producerPosition As Long
        ''' <summary>
        ''' Long cannot be Nothing, so an unset producerPosition reads as 0. This flag is the only
        ''' field that tells 0 apart from absent, and nothing in this class sets it, so callers
        ''' must.
        ''' </summary>
        Public Overloads Property producerPositionSpecified As Boolean

        Public Property producerCountry As String
        Public Property producerName As String

        ''' <summary>
        ''' Kept as raw bytes rather than a String, and this class applies no encoding to them.
        ''' </summary>
        Public Property geometryGeojson As Byte()

        Public Property postalAddress As SdProducerPostalAddressDto
        Public Property cadastralIdentifier As String
    End Class


    Public Class SdCommodityDto
        Public Property position As Long
        Public Overloads Property positionSpecified As Boolean

        Public Property descriptors As CommercialDescriptionDto
        Public Property hsHeading As String

        Public Property producers As List(Of SdProducerDto)
    End Class

    Public Class SdStatementDto
        Public Property internalReferenceNumber As String
        Public Property activityType As String
        Public Property representedOperator As OperatorIdentificationDto
        Public Property countryOfActivity As String
        ''' <summary>
        ''' Unlike the Long positions, countryOfActivity can already be Nothing, so this flag is a
        ''' separate switch that callers must keep in step with the value.
        ''' </summary>
        Public Overloads Property countryOfActivitySpecified As Boolean
        Public Property borderCrossCountry As String
        Public Overloads Property borderCrossCountrySpecified As Boolean
        Public Property comment As String
        Public Property commodities As List(Of SdCommodityDto)
        Public Property geoLocationConfidential As Boolean
        Public Property groupedDeclarations As List(Of String)
    End Class

    ' ----------------- SUBMIT SD -----------------

    Public Class EUDRSdSubmitRequestDto
        Public Property operatorRole As String
        Public Property statement As SdStatementDto
    End Class

    Public Class EUDRSdSubmitResponseDto
        Public Property sdIdentifier As String
    End Class

    ' ----------------- UPDATE SD -----------------

    Public Class EUDRSdUpdateRequestDto
        Public Property sdIdentifier As String
        Public Property statement As SdStatementDto
    End Class

    ' (updateSD response laut Doku: leerer Body -> kein Response-DTO nötig)

    ' ----------------- WITHDRAW SD -----------------

    Public Class EUDRSdWithdrawRequestDto
        Public Property sdIdentifier As String
    End Class

    ' (withdrawSD response leer)

    ' ----------------- GET SD BY UUID -----------------

    Public Class EUDRGetSdRequestDto
        ''' <summary>
        ''' A list, so one request can ask for several statements at once.
        ''' </summary>
        Public Property items As List(Of UuidAndVersionNumberDto)
    End Class

    Public Class EUDRGetSdResponseDto
        Public Property overview As List(Of OverviewDto)
    End Class

    ' ----------------- GET SD BY INTERNAL REFERENCE -----------------

    Public Class EUDRGetSdByInternalReferenceRequestDto
        Public Property internalReference As String
    End Class

    Public Class EUDRGetSdByInternalReferenceResponseDto
        Public Property overview As List(Of OverviewDto)
    End Class

    ' ----------------- GET SD BY IDENTIFIERS -----------------

    Public Class EUDRGetSdByIdentifiersRequestDto
        Public Property referenceNumber As String
        Public Property verificationNumber As String
    End Class

    Public Class EUDRGetSdByIdentifiersResponseDto
        Public Property statement As SdStatementDto
    End Class

End Namespace
