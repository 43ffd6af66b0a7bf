' Maps a UBL awarding criterion onto XmlSerializer. Each property becomes one element, in the
' basic-components namespace unless stated otherwise. Single values are plain properties that the
' caller sets or leaves as Nothing. Repeatable values are collections that the constructor creates
' up front, behind private setters, so code fills the same instances rather than replacing them.
' Each collection has a read-only Specified companion that the serializer checks before writing
' that element.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization
''' <summary>
''' Criteria nest: SubordinateAwardingCriterion holds further instances of this type, so a
''' criterion forms a tree that the serializer walks to any depth.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable>
<DebuggerStepThroughAttribute>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(TypeName:="AwardingCriterionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlIncludeAttribute(GetType(SubordinateAwardingCriterion))>
<XmlIncludeAttribute(GetType(AwardingCriterion))>
Public Class AwardingCriterionType
    Private _Id As IdType
    Private _AwardingCriterionTypeCode As AwardingCriterionTypeCodeType
    <XmlIgnore>
    Private _description As Collections.ObjectModel.Collection(Of DescriptionType)
    Private _WeightNumeric As WeightNumericType
    <XmlIgnore>
    Private _weight As Collections.ObjectModel.Collection(Of WeightType)
    <XmlIgnore>
    Private _calculationExpression As Collections.ObjectModel.Collection(Of CalculationExpressionType)
    Private _CalculationExpressionCode As CalculationExpressionCodeType
    Private _MinimumQuantity As MinimumQuantityType
    Private _MaximumQuantity As MaximumQuantityType
    Private _MinimumAmount As MinimumAmountType
    Private _MaximumAmount As MaximumAmountType
    <XmlIgnore>
    Private _minimumImprovementBid As Collections.ObjectModel.Collection(Of MinimumImprovementBidType)
    <XmlIgnore>
    Private _subordinateAwardingCriterion As Collections.ObjectModel.Collection(Of AwardingCriterionType)

    ''' <summary>
    ''' The element is named ID. The property name does not affect the XML.
    ''' </summary>
    <XmlElement("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = value
        End Set
    End Property

    <XmlElement("AwardingCriterionTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AwardingCriterionTypeCode() As AwardingCriterionTypeCodeType
        Get
            Return Me._AwardingCriterionTypeCode
        End Get
        Set(ByVal value As AwardingCriterionTypeCodeType)
            Me._AwardingCriterionTypeCode = value
        End Set
    End Property

    ''' <summary>
    ''' This element is repeatable. Each item in the collection is written as its own Description
    ''' element, in collection order, and on reading each element is added to the instance the
    ''' getter returns.
    ''' </summary>
    <XmlElement("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            ' For example, two added descriptions give Count 2 and True, so two Description
            ' elements are written. A new instance gives Count 0 and False, so none is written.
            Return Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates all five collections. Every Specified property here calls Count, and the
    ''' serializer adds items it reads to these same instances.
    ''' </summary>
    Public Sub New()
        ' The order of these five assignments does not matter. Each must run before a Specified
        ' property or the serializer touches its collection, or Count would be called on Nothing
        ' and throw.
        Me._description = New Collections.ObjectModel.Collection(Of DescriptionType)()
        Me._weight = New Collections.ObjectModel.Collection(Of WeightType)()
        Me._calculationExpression = New Collections.ObjectModel.Collection(Of CalculationExpressionType)()
        Me._minimumImprovementBid = New Collections.ObjectModel.Collection(Of MinimumImprovementBidType)()
        ' Starts empty, so a new criterion is a leaf until children are added through
        ' SubordinateAwardingCriterion.
        Me._subordinateAwardingCriterion = New Collections.ObjectModel.Collection(Of AwardingCriterionType)()
    End Sub

    ''' <summary>
    ''' WeightNumeric is a single value, while Weight below is a collection. Each is written on
    ''' its own.
    ''' </summary>
    <XmlElement("WeightNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property WeightNumeric() As WeightNumericType
        Get
            Return Me._WeightNumeric
        End Get
        Set(ByVal value As WeightNumericType)
            Me._WeightNumeric = value
        End Set
    End Property

    <XmlElement("Weight", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Weight() As Collections.ObjectModel.Collection(Of WeightType)
        Get
            Return Me._weight
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of WeightType))
            Me._weight = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property WeightSpecified() As Boolean
        Get
            ' Becomes True once any Weight item is added. It does not look at WeightNumeric, so
            ' both, either or neither may be written.
            Return Weight.Count <> 0
        End Get
    End Property

    <XmlElement("CalculationExpression", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CalculationExpression() As Collections.ObjectModel.Collection(Of CalculationExpressionType)
        Get
            Return Me._calculationExpression
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of CalculationExpressionType))
            Me._calculationExpression = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property CalculationExpressionSpecified() As Boolean
        Get
            ' Reads through the property, not the field. Both return the same instance the
            ' constructor created.
            Return Me.CalculationExpression.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' A single value kept apart from the CalculationExpression collection. Setting one does not
    ''' change or clear the other.
    ''' </summary>
    <XmlElement("CalculationExpressionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CalculationExpressionCode() As CalculationExpressionCodeType
        Get
            Return Me._CalculationExpressionCode
        End Get
        Set(ByVal value As CalculationExpressionCodeType)
            Me._CalculationExpressionCode = value
        End Set
    End Property

    ''' <summary>
    ''' Each bound is optional and set on its own. A bound left as Nothing is omitted.
    ''' </summary>
    <XmlElement("MinimumQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MinimumQuantity() As MinimumQuantityType
        Get
            Return Me._MinimumQuantity
        End Get
        Set(ByVal value As MinimumQuantityType)
            ' The value is stored as given. No code here compares it with MaximumQuantity, so
            ' consistency between the bounds is left to the caller.
            Me._MinimumQuantity = value
        End Set
    End Property

    <XmlElement("MaximumQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MaximumQuantity() As MaximumQuantityType
        Get
            Return Me._MaximumQuantity
        End Get
        Set(ByVal value As MaximumQuantityType)
            Me._MaximumQuantity = value
        End Set
    End Property

    <XmlElement("MinimumAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MinimumAmount() As MinimumAmountType
        Get
            Return Me._MinimumAmount
        End Get
        Set(ByVal value As MinimumAmountType)
            ' Like the quantity bounds, this amount is stored as given, with no comparison to
            ' MaximumAmount.
            Me._MinimumAmount = value
        End Set
    End Property

    <XmlElement("MaximumAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MaximumAmount() As MaximumAmountType
        Get
            Return Me._MaximumAmount
        End Get
        Set(ByVal value As MaximumAmountType)
            Me._MaximumAmount = value
        End Set
    End Property

    ''' <summary>
    ''' This element is repeatable. Each item becomes one MinimumImprovementBid element, and
    ''' MinimumImprovementBidSpecified decides whether any are written.
    ''' </summary>
    <XmlElement("MinimumImprovementBid", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MinimumImprovementBid() As Collections.ObjectModel.Collection(Of MinimumImprovementBidType)
        Get
            Return Me._minimumImprovementBid
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of MinimumImprovementBidType))
            Me._minimumImprovementBid = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property MinimumImprovementBidSpecified() As Boolean
        Get
            ' An empty collection gives False, so no MinimumImprovementBid element appears. One or
            ' more items give True.
            Return MinimumImprovementBid.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' No namespace argument, so this element takes the aggregate-components namespace of this
    ''' type. The tree must not loop: an instance that contains itself, directly or further
    ''' down, cannot be serialized.
    ''' </summary>
    <XmlElement("SubordinateAwardingCriterion")>
    Public Property SubordinateAwardingCriterion() As Collections.ObjectModel.Collection(Of AwardingCriterionType)
        Get
            ' Returns the live collection. Adding or removing a child here directly changes what
            ' this criterion serializes, and each child is written through this same type's
            ' mapping.
            Return Me._subordinateAwardingCriterion
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of AwardingCriterionType))
            Me._subordinateAwardingCriterion = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False for an empty collection, so a criterion without children writes no
    ''' SubordinateAwardingCriterion element.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property SubordinateAwardingCriterionSpecified() As Boolean
        Get
            Return Me.SubordinateAwardingCriterion.Count <> 0
        End Get
    End Property
End Class
