' Models a supplier statement as a tree. The statement holds status and operator info, a list of
' commodities and links to associated statements. Each commodity holds descriptors with a goods
' measure, species entries and producers. The classes carry data only. CommodityDto and
' AssociatedStatementsDto are also used by DueDiligenceStatementBaseTypeDto.
Namespace Models.EUDR.WCF

    Public Class SupplierStatementDto

        Public Property referenceNumber As String
        Public Property activityType As String

        Public Property status As EventInfoDto
        Public Property [operator] As OperatorInfoDto

        Public Property commodities As List(Of CommodityDto)
        ''' <summary>
        ''' Uses the same element type as associatedStatements on the due diligence statement, but
        ''' the property name is different.
        ''' </summary>
        Public Property associateStatement As List(Of AssociatedStatementsDto)

    End Class

    ''' <summary>
    ''' Links to a statement by the same reference and verification number pair that
    ''' EUDRStatementByIdentifiersRequestDto uses.
    ''' </summary>
    Public Class AssociatedStatementsDto

        Public Property referenceNumber As String
        Public Property verificationNumber As String

    End Class

    Public Class CommodityDto

        ''' <summary>
        ''' Long defaults to 0, so positionSpecified is needed to tell an unset position from a real
        ''' position 0.
        ''' </summary>
        Public Property position As Long
        Public Property positionSpecified As Boolean

        Public Property descriptors As CommercialDescriptionDto
        Public Property hsHeading As String
        Public Property speciesInfo As List(Of SpeciesInformationDto)

        Public Property producers As List(Of ProducerDto)

    End Class

    Public Class CommercialDescriptionDto

        Public Property descriptionOfGoods As String
        Public Property goodsMeasure As GoodsMeasureDto

    End Class

    Public Class GoodsMeasureDto

        ''' <summary>
        ''' Each Decimal here defaults to 0. Without its Specified flag, a zero weight, volume,
        ''' percentage or unit can't be told apart from one that was never given.
        ''' </summary>
        Public Property netWeight As Decimal
        Public Property netWeightSpecified As Boolean
        Public Property volume As Decimal
        Public Property volumeSpecified As Boolean
        Public Property percentageEstimationOrDeviation As Decimal
        Public Property percentageEstimationOrDeviationSpecified As Boolean
        Public Property supplementaryUnit As Decimal
        Public Property supplementaryUnitSpecified As Boolean
        Public Property supplementaryUnitQualifier As String
        ''' <summary>
        ''' This flag goes with a String, which can already be Nothing when absent.
        ''' </summary>
        Public Property supplementaryUnitQualifierSpecified As Boolean

    End Class

    Public Class SpeciesInformationDto

        Public Property scientificName As String
        Public Property commonName As String

    End Class

    Public Class ProducerDto

        Public Property position As Long
        Public Property positionSpecified As Boolean

        Public Property country As String
        Public Property name As String

        ''' <summary>
        ''' Stored as raw bytes, not text, so decoding is left to whoever reads it.
        ''' </summary>
        Public Property geometryGeojson As Byte()

    End Class

    Public Class OperatorInfoDto

        Public Property name As String
        Public Property country As String

    End Class

    Public Class EventInfoDto

        Public Property status As String
        ''' <summary>
        ''' Uses the same date and flag pairing as StatementInfoTypeDto; here dateSpecified is
        ''' declared after updatedBy.
        ''' </summary>
        Public Property [date] As Date
        Public Property updatedBy As String
        Public Property dateSpecified As Boolean

    End Class

End Namespace
