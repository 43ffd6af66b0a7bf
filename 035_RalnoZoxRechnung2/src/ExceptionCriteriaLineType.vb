' Holds one UBL exception criteria line as a property bag that XmlSerializer reads and writes,
' rooted at an ExceptionCriteriaLine element in the aggregate-components namespace. Single-valued
' children are code, quantity or period objects kept in backing fields behind plain getters and
' setters. Note and SupplyItem are repeating children, held in collections the constructor
' creates. Members marked Required are checked only when DataAnnotations validation is run,
' because serialization itself does not enforce them. No property carries an ordering attribute,
' so moving a property can change the element order the serializer uses.
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<Serializable(), _
XmlType("ExceptionCriteriaLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Diagnostics.DebuggerStepThrough(), _
System.ComponentModel.DesignerCategory("code"), _
XmlRoot("ExceptionCriteriaLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class ExceptionCriteriaLineType


    Private _Id As IdType

    ''' <summary>
    ''' Required child: a Validator reports it missing only when it is Nothing. AllowEmptyStrings
    ''' has no effect because the value is an object, not a string.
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
    ''' The setter is private, so on reading the serializer adds each Note element to the collection
    ''' the getter returns. That is why the constructor must create the collection before any
    ''' deserialization.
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
    ''' XmlSerializer looks for a Boolean named after a member plus Specified to decide whether to
    ''' write that member. Here it is true once at least one note is held, and it would throw if
    ''' _note were Nothing, which the constructor rules out.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property


    ''' <summary>
    ''' Creates both repeating collections up front, so Note, SupplyItem and NoteSpecified never
    ''' meet Nothing on a new instance.
    ''' </summary>
    Public Sub New()
        Me._note = New Collections.ObjectModel.Collection(Of NoteType)()
        Me._supplyItem = New Collections.ObjectModel.Collection(Of ItemType)()
    End Sub


    Private _ThresholdValueComparisonCode As ThresholdValueComparisonCodeType


    ''' <summary>
    ''' Required in the same way as ID: validation fails only when the code object is Nothing.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), _
    XmlElement("ThresholdValueComparisonCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ThresholdValueComparisonCode() As ThresholdValueComparisonCodeType
        Get
            Return Me._ThresholdValueComparisonCode
        End Get
        Set(value As ThresholdValueComparisonCodeType)
            Me._ThresholdValueComparisonCode = value
        End Set
    End Property

    Private _ThresholdQuantity As ThresholdQuantityType

    ''' <summary>
    ''' ThresholdQuantity is also Required, so a line lacking either it or the comparison code fails
    ''' validation.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), _
     XmlElement("ThresholdQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ThresholdQuantity() As ThresholdQuantityType
        Get
            Return Me._ThresholdQuantity
        End Get
        Set(value As ThresholdQuantityType)
            Me._ThresholdQuantity = value
        End Set
    End Property

    Private _ExceptionStatusCode As ExceptionStatusCodeType


    ''' <summary>
    ''' Optional element: when it is left Nothing the serializer writes no ExceptionStatusCode. The
    ''' same holds for the other unmarked single-valued properties below.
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

    Private _ExceptionResolutionCode As ExceptionResolutionCodeType

    <XmlElement("ExceptionResolutionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ExceptionResolutionCode() As ExceptionResolutionCodeType
        Get
            Return Me._ExceptionResolutionCode
        End Get
        Set(value As ExceptionResolutionCodeType)
            Me._ExceptionResolutionCode = value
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

    Private _EffectivePeriod As PeriodType

    ''' <summary>
    ''' No namespace is given, so the element takes the namespace of the containing XmlType, the
    ''' aggregate-components one. The codes above use the basic-components namespace instead.
    ''' </summary>
    <XmlElement("EffectivePeriod")> _
    Public Property EffectivePeriod() As PeriodType
        Get
            Return Me._EffectivePeriod
        End Get
        Set(value As PeriodType)
            Me._EffectivePeriod = value
        End Set
    End Property

    <XmlIgnore()> _
    Private _supplyItem As Collections.ObjectModel.Collection(Of ItemType)

    ''' <summary>
    ''' Required is met by the collection the constructor creates, even when it holds no items.
    ''' There is no SupplyItemSpecified, and an empty collection simply produces no SupplyItem
    ''' elements.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), _
    XmlElement("SupplyItem")> _
    Public Property SupplyItem() As Collections.ObjectModel.Collection(Of ItemType)
        Get
            Return Me._supplyItem
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of ItemType))
            Me._supplyItem = value
        End Set
    End Property

    Private _ForecastExceptionCriterionLine As ForecastExceptionCriterionLineType

    ''' <summary>
    ''' Optional nested line, also in the aggregate namespace. Leaving it Nothing means the element
    ''' is left out.
    ''' </summary>
    <XmlElement("ForecastExceptionCriterionLine")> _
    Public Property ForecastExceptionCriterionLine() As ForecastExceptionCriterionLineType
        Get
            Return Me._ForecastExceptionCriterionLine
        End Get
        Set(value As ForecastExceptionCriterionLineType)
            Me._ForecastExceptionCriterionLine = value
        End Set
    End Property

End Class
