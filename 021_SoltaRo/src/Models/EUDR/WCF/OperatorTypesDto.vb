' Written for the build: the operator, address and communication types that DueDiligenceStatementBaseTypeDto,
' StatementInfoTypeDto and C_EudrServiceOld use (the repo held no copy), with the members they set.
Namespace Models.EUDR.WCF

    Public Class EconomicOperatorIdentificationTypeDto
        Public Property email As String
        Public Property phone As String
        Public Property address As AddressDto
        Public Property referenceNumber As List(Of EconomicOperatorReferenceNumberTypeDto)
    End Class

    Public Class AddressDto
        Public Property name As String
        Public Property address As String
        Public Property street As String
        Public Property postalCode As String
        Public Property city As String
        Public Property country As String
    End Class

    Public Class CommunicationToOperatorTypeDto
        Public Property [date] As Date
        Public Property dateSpecified As Boolean
        Public Property content As String
    End Class

End Namespace
