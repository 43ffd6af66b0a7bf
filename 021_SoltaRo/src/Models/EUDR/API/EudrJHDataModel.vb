' Shared reply classes hold status overviews of statements with an optional operator message,
' modification results, and number or uuid/version pairs. All of them are plain properties with no
' logic.
Imports System.Xml.Serialization

Namespace Models.EUDR.API

#Region " common DTOs "
    Public Class CommunicationToOperatorDto
        ''' <summary>
        ''' Bracketed because Date is a Visual Basic keyword; dateSpecified tells XmlSerializer
        ''' whether to write it, since an unset DateTime would otherwise appear as its default
        ''' value.
        ''' </summary>
        Public Property [date] As DateTime

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property dateSpecified As Boolean
        Public Property content As String
    End Class

    Public Class OverviewDto
        Public Property uuid As String
        Public Property internalReferenceNumber As String
        Public Property referenceNumber As String
        Public Property verificationNumber As String
        Public Property status As String
        Public Property rejectionReason As String
        Public Property communicationToOperator As CommunicationToOperatorDto
        ''' <summary>
        ''' Same pattern here: leave dateSpecified False to omit the date.
        ''' </summary>
        Public Property [date] As DateTime

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property dateSpecified As Boolean
        Public Property updatedBy As String
        Public Property version As String
    End Class

    Public Class ModificationResponseDto
        Public Property uuid As String
        Public Property status As String
        Public Property version As String
    End Class

    Public Class ReferenceAndVerificationNumberDto
        Public Property referenceNumber As String

        Public Property verificationNumber As String
    End Class

    Public Class UuidAndVersionNumberDto

        Public Property uuid As String

        Public Property versionNumber As String
    End Class
#End Region

End Namespace
