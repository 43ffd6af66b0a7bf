' Represents a UBL status record for XmlSerializer. A condition code, reference date and time,
' reason code, sequence ID, indicator and two percentages are single values, while description,
' reason, text and condition lists are collections created with the object. Each list has a
' read-only XxxSpecified partner that reports whether it holds items, so empty lists produce no
' elements. The XmlInclude attributes register Status and CurrentStatus, so instances of those
' types stored where a StatusType is declared are written and read back with an xsi:type marker.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.ComponentModel.DataAnnotations
<System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("StatusType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlIncludeAttribute(GetType(Status)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(CurrentStatus))>
Public Class StatusType

    ''' <summary>
    ''' Single-value members map to one optional element each; the basic-components namespace on
    ''' their attributes separates them from the aggregate Condition list.
    ''' </summary>
    Private _ConditionCode As ConditionCodeType

    Private _ReferenceDate As ReferenceDateType

    Private _ReferenceTime As ReferenceTimeType

    ''' <summary>
    ''' Each collection field in this class is created with the instance and replaced only through a
    ''' private setter that nothing here calls, so the matching Specified getters can read Count
    ''' without guarding against Nothing.
    ''' </summary>
    Private _description As Collection(Of DescriptionType) = New Collection(Of DescriptionType)

    Private _StatusReasonCode As StatusReasonCodeType

    Private _statusReason As Collection(Of StatusReasonType) = New Collection(Of StatusReasonType)

    Private _SequenceId As SequenceIdType

    Private _text As Collection(Of TextType) = New Collection(Of TextType)

    Private _IndicationIndicator As IndicationIndicatorType

    Private _Percent As PercentType

    Private _ReliabilityPercent As ReliabilityPercentType

    Private _condition As Collection(Of ConditionType) = New Collection(Of ConditionType)

    <System.Xml.Serialization.XmlElementAttribute("ConditionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ConditionCode() As ConditionCodeType
        Get
            Return Me._ConditionCode
        End Get
        Set(ByVal value As ConditionCodeType)
            Me._ConditionCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ReferenceDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReferenceDate() As ReferenceDateType
        Get
            Return Me._ReferenceDate
        End Get
        Set(ByVal value As ReferenceDateType)
            Me._ReferenceDate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ReferenceTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReferenceTime() As ReferenceTimeType
        Get
            Return Me._ReferenceTime
        End Get
        Set(ByVal value As ReferenceTimeType)
            Me._ReferenceTime = value
        End Set
    End Property

    ''' <summary>
    ''' With a private setter, callers add descriptions to the existing collection; XmlSerializer
    ''' also fills it through the getter when reading.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(ByVal value As Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False when Description is empty, which XmlSerializer's Specified convention uses to
    ''' skip the element; with two items added it returns True and two Description elements are
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("StatusReasonCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property StatusReasonCode() As StatusReasonCodeType
        Get
            Return Me._StatusReasonCode
        End Get
        Set(ByVal value As StatusReasonCodeType)
            Me._StatusReasonCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("StatusReason", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property StatusReason() As Collection(Of StatusReasonType)
        Get
            Return Me._statusReason
        End Get
        Private Set(ByVal value As Collection(Of StatusReasonType))
            Me._statusReason = value
        End Set
    End Property

    ''' <summary>
    ''' Applies the same test as DescriptionSpecified, reading through the property so it sees
    ''' whatever collection the field holds.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property StatusReasonSpecified() As Boolean
        Get
            Return StatusReason.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Serialized as SequenceID, so the XML name differs in case from the property, and renaming
    ''' the property leaves the XML name unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SequenceID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SequenceId() As SequenceIdType
        Get
            Return Me._SequenceId
        End Get
        Set(ByVal value As SequenceIdType)
            Me._SequenceId = value
        End Set
    End Property

    ''' <summary>
    ''' One Text element is written per item, in the order the items were added to the collection.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Text", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Text() As Collection(Of TextType)
        Get
            Return Me._text
        End Get
        Private Set(ByVal value As Collection(Of TextType))
            Me._text = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property TextSpecified() As Boolean
        Get
            Return Me.Text.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("IndicationIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IndicationIndicator() As IndicationIndicatorType
        Get
            Return Me._IndicationIndicator
        End Get
        Set(ByVal value As IndicationIndicatorType)
            Me._IndicationIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored and returned as given with no range check; Percent and
    ''' ReliabilityPercent are separate elements and nothing here relates them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Percent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Percent() As PercentType
        Get
            Return Me._Percent
        End Get
        Set(ByVal value As PercentType)
            Me._Percent = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ReliabilityPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReliabilityPercent() As ReliabilityPercentType
        Get
            Return Me._ReliabilityPercent
        End Get
        Set(ByVal value As ReliabilityPercentType)
            Me._ReliabilityPercent = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other lists, Condition has no Namespace, so its elements take the
    ''' aggregate-components namespace declared on the class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Condition")>
    Public Property Condition() As Collection(Of ConditionType)
        Get
            Return Me._condition
        End Get
        Private Set(ByVal value As Collection(Of ConditionType))
            Me._condition = value
        End Set
    End Property

    ''' <summary>
    ''' Reports whether any Condition exists; with none, no Condition element appears in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ConditionSpecified() As Boolean
        Get
            Return Me.Condition.Count <> 0
        End Get
    End Property
End Class
