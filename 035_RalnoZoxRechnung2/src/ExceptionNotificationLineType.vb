' Represents one UBL exception notification line for XmlSerializer, rooted at
' ExceptionNotificationLine in the aggregate-components namespace. Single-valued children such as
' status, resolution and measure codes live in backing fields exposed by plain properties. Note,
' Description and DocumentReference repeat and are held in collections the constructor creates.
' Each of those three has a matching read-only Specified flag that turns true once its collection
' has an item. ID, ComparedValueMeasure, SourceValueMeasure and SupplyItem carry Required, which
' takes effect only when DataAnnotations validation is run over the object.
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<Serializable(), _
XmlType("ExceptionNotificationLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Diagnostics.DebuggerStepThrough(), _
System.ComponentModel.DesignerCategory("code"), _
XmlRoot("ExceptionNotificationLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class ExceptionNotificationLineType


    Private _Id As IdType

    ''' <summary>
    ''' A Validator reports this as missing only when it is Nothing. AllowEmptyStrings matters only
    ''' for string values, and IdType is not one.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), _
    XmlElement("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(value As IdType)
            Me._Id = value
        End Set
    End Property


    <XmlIgnore()> _
    Private _note As Collections.ObjectModel.Collection(Of NoteType)

    ''' <summary>
    ''' With a private setter, deserialization adds each Note element to the collection the getter
    ''' already returns, so the constructor's allocation must happen first.
    ''' </summary>
    <XmlElement("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Note() As Collections.ObjectModel.Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of NoteType))
            Me._note = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer checks a Boolean named after the member with a Specified suffix to decide
    ''' whether to write it. It is true here as soon as Count is 1 or more.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property


    ''' <summary>
    ''' Allocates all three repeating collections. Without this, the Specified getters would throw
    ''' on a Nothing collection.
    ''' </summary>
    Public Sub New()
        Me._note = New Collections.ObjectModel.Collection(Of NoteType)()
        Me._description = New Collections.ObjectModel.Collection(Of DescriptionType)()
        Me._documentReference = New Collections.ObjectModel.Collection(Of DocumentReferenceType)()
    End Sub

    <XmlIgnore()> _
    Private _description As Collections.ObjectModel.Collection(Of DescriptionType)

    ''' <summary>
    ''' Uses the same add-into-existing-collection pattern as Note, so three Description elements in
    ''' a row become three items.
    ''' </summary>
    <XmlElement("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Description() As Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            ' Reports false for an empty Description collection, which keeps the serializer from
            ' writing the element.
            Return Me.Description.Count <> 0
        End Get
    End Property

    Private _ExceptionStatusCode As ExceptionStatusCodeType


    ''' <summary>
    ''' Optional: a Nothing value makes the serializer omit the element, as for the other unmarked
    ''' single-valued members.
    ''' </summary>
    <XmlElement("ExceptionStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ExceptionStatusCode() As ExceptionStatusCodeType
        Get
            Return Me._ExceptionStatusCode
        End Get
        Set(value As ExceptionStatusCodeType)
            Me._ExceptionStatusCode = value
        End Set
    End Property

    Private _CollaborationPriorityCode As CollaborationPriorityCodeType


    <XmlElement("CollaborationPriorityCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property CollaborationPriorityCode() As CollaborationPriorityCodeType
        Get
            Return Me._CollaborationPriorityCode
        End Get
        Set(value As CollaborationPriorityCodeType)
            Me._CollaborationPriorityCode = value
        End Set
    End Property

    Private _ResolutionCode As ResolutionCodeType


    <XmlElement("ResolutionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ResolutionCode() As ResolutionCodeType
        Get
            Return Me._ResolutionCode
        End Get
        Set(value As ResolutionCodeType)
            Me._ResolutionCode = value
        End Set
    End Property

    Private _ComparedValueMeasure As ComparedValueMeasureType

    ''' <summary>
    ''' ComparedValueMeasure and SourceValueMeasure are both Required, so validation fails when
    ''' either one is Nothing.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), _
    XmlElement("ComparedValueMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ComparedValueMeasure() As ComparedValueMeasureType
        Get
            Return Me._ComparedValueMeasure
        End Get
        Set(value As ComparedValueMeasureType)
            Me._ComparedValueMeasure = value
        End Set
    End Property

    Private _SourceValueMeasure As SourceValueMeasureType

    <Required(AllowEmptyStrings:=True), _
     XmlElement("SourceValueMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property SourceValueMeasure() As SourceValueMeasureType
        Get
            Return Me._SourceValueMeasure
        End Get
        Set(value As SourceValueMeasureType)
            Me._SourceValueMeasure = value
        End Set
    End Property

    Private _VarianceQuantity As VarianceQuantityType


    ''' <summary>
    ''' Optional quantity: when it is unset, no VarianceQuantity element is written.
    ''' </summary>
    <XmlElement("VarianceQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property VarianceQuantity() As VarianceQuantityType
        Get
            Return Me._VarianceQuantity
        End Get
        Set(value As VarianceQuantityType)
            Me._VarianceQuantity = value
        End Set
    End Property

    Private _SupplyChainActivityTypeCode As SupplyChainActivityTypeCodeType


    <XmlElement("SupplyChainActivityTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property SupplyChainActivityTypeCode() As SupplyChainActivityTypeCodeType
        Get
            Return Me._SupplyChainActivityTypeCode
        End Get
        Set(value As SupplyChainActivityTypeCodeType)
            Me._SupplyChainActivityTypeCode = value
        End Set
    End Property

    Private _PerformanceMetricTypeCode As PerformanceMetricTypeCodeType

    <XmlElement("PerformanceMetricTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PerformanceMetricTypeCode() As PerformanceMetricTypeCodeType
        Get
            Return Me._PerformanceMetricTypeCode
        End Get
        Set(value As PerformanceMetricTypeCodeType)
            Me._PerformanceMetricTypeCode = value
        End Set
    End Property

    Private _ExceptionObservationPeriod As PeriodType

    ''' <summary>
    ''' Declared without a namespace, so it is written in this type's aggregate-components namespace
    ''' rather than the basic-components one used by the codes.
    ''' </summary>
    <XmlElement("ExceptionObservationPeriod")> _
    Public Property ExceptionObservationPeriod() As PeriodType
        Get
            Return Me._ExceptionObservationPeriod
        End Get
        Set(value As PeriodType)
            Me._ExceptionObservationPeriod = value
        End Set
    End Property

    <XmlIgnore()> _
    Private _documentReference As Collections.ObjectModel.Collection(Of DocumentReferenceType)

    ''' <summary>
    ''' Also in the aggregate namespace. The collection returned by the getter receives each
    ''' DocumentReference element that is read.
    ''' </summary>
    <XmlElement("DocumentReference")> _
    Public Property DocumentReference() As Collections.ObjectModel.Collection(Of DocumentReferenceType)
        Get
            Return Me._documentReference
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of DocumentReferenceType))
            Me._documentReference = value
        End Set
    End Property

    ''' <summary>
    ''' Guards DocumentReference output the same way NoteSpecified guards notes: true only when
    ''' Count is not 0.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property DocumentReferenceSpecified() As Boolean
        Get
            Return Me.DocumentReference.Count <> 0
        End Get
    End Property

    Private _ForecastException As ForecastExceptionType


    ''' <summary>
    ''' Optional nested aggregate: Nothing leaves the element out.
    ''' </summary>
    <XmlElement("ForecastException")> _
    Public Property ForecastException() As ForecastExceptionType
        Get
            Return Me._ForecastException
        End Get
        Set(value As ForecastExceptionType)
            Me._ForecastException = value
        End Set
    End Property

    Private _SupplyItem As ItemType

    ''' <summary>
    ''' Unlike the criteria line's SupplyItem collection, this property holds a single ItemType.
    ''' Required makes validation fail when it is Nothing.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), _
     XmlElement("SupplyItem")> _
    Public Property SupplyItem() As ItemType
        Get
            Return Me._SupplyItem
        End Get
        Set(value As ItemType)
            Me._SupplyItem = value
        End Set
    End Property


End Class
