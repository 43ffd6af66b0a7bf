' Holds one statement info record: its identifiers and status, the date and updater, a rejection
' reason and a communication to the operator.
Namespace Models.EUDR.WCF

    Public Class StatementInfoTypeDto

        Public Property identifier As String
        Public Property internalReferenceNumber As String
        Public Property referenceNumber As String
        Public Property verificationNumber As String
        Public Property status As String
        ''' <summary>
        ''' Date is a value type, so an unset date reads as Date.MinValue. dateSpecified is the only
        ''' field here that can mark the date as set.
        ''' </summary>
        Public Property [date] As Date
        Public Property dateSpecified As Boolean
        Public Property updatedBy As String
        Public Property rejectionReason As String

        Public Property communicationToOperator As CommunicationToOperatorTypeDto

    End Class

End Namespace
