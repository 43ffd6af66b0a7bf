' Carries a UBL process justification for XML serialization: optional previous-cancellation and
' process-reason codes, plus repeating lists of process reasons and descriptions. The constructor
' creates both lists, they cannot be replaced from outside, and XmlSerializer fills them through
' their getters when it reads XML. Each list has a read-only Specified flag derived from its
' count, which keeps an empty list out of the output.
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations

<System.Serializable>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Xml.Serialization.XmlType("ProcessJustificationType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Diagnostics.DebuggerStepThrough>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlRoot("ProcessJustification", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ProcessJustificationType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _processReason As Collection(Of ProcessReasonType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As Collection(Of DescriptionType)

    ''' <summary>
    ''' No member here is marked Required, so an instance with every value Nothing and both lists
    ''' empty passes DataAnnotations validation and serializes as an empty element.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("PreviousCancellationReasonCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PreviousCancellationReasonCode As PreviousCancellationReasonCodeType

    <System.Xml.Serialization.XmlElement("ProcessReasonCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ProcessReasonCode As ProcessReasonCodeType

    <System.Xml.Serialization.XmlElement("ProcessReason", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ProcessReason As Collection(Of ProcessReasonType)
        Get
            Return _processReason
        End Get
        Private Set(value As Collection(Of ProcessReasonType))
            _processReason = value
        End Set
    End Property

    ''' <summary>
    ''' For example, adding two reasons gives True and two ProcessReason elements, while none gives
    ''' False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ProcessReasonSpecified As Boolean
        Get
            Return ProcessReason.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both lists must exist before the Specified getters run, since those getters read Count
    ''' without a null check.
    ''' </summary>
    Public Sub New()
        _processReason = New Collection(Of ProcessReasonType)
        _description = New Collection(Of DescriptionType)
    End Sub

    <System.Xml.Serialization.XmlElement("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description As Collection(Of DescriptionType)
        Get
            Return _description
        End Get
        Private Set(value As Collection(Of DescriptionType))
            _description = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            Return Description.Count <> 0
        End Get
    End Property

End Class
