' Describes a due diligence statement as nested data: an operator, commodities and links to
' associated statements, plus country fields that each sit next to a Specified flag. The classes
' hold no logic, so callers fill and read every member. EUDRStatementRequestDto carries this type.
Namespace Models.EUDR.WCF

    Public Class DueDiligenceStatementBaseTypeDto

        Public Property internalReferenceNumber As String
        Public Property activityType As String
        Public Property [operator] As EconomicOperatorIdentificationTypeDto
        Public Property countryOfActivity As String
        ''' <summary>
        ''' Nothing here ties this flag to countryOfActivity, so whoever sets the country has to set
        ''' the flag as well.
        ''' </summary>
        Public Property countryOfActivitySpecified As Boolean
        Public Property borderCrossCountry As String
        Public Property borderCrossCountrySpecified As Boolean
        Public Property comment As String

        Public Property commodities As List(Of CommodityDto)
        Public Property geoLocationConfidential As Boolean

        Public Property associatedStatements As List(Of AssociatedStatementsDto)

    End Class

    ''' <summary>
    ''' Stores an identifier's type and its value as two separate plain strings.
    ''' </summary>
    Public Class EconomicOperatorReferenceNumberTypeDto

        Public Property identifierType As String
        Public Property identifierValue As String

    End Class

End Namespace
