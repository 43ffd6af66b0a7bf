''' <summary>
''' Maps the UBL AwardingTerms aggregate onto .NET XmlSerializer, so that award rules for a tender
''' can be read from XML and written back. Single-value components are plain get/set properties.
''' Repeatable components are Collection properties with private setters, and the constructor fills
''' each one with an empty list; the serializer reads through the getters and appends to those
''' lists. Each list has a companion ...Specified flag that the serializer checks before writing, so
''' an empty list produces no element at all. The XmlRoot attribute also lets the class be
''' serialized on its own as an AwardingTerms document element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("AwardingTermsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("AwardingTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class AwardingTermsType

    ''' <summary>
    ''' Scalar component that the constructor leaves alone, so it keeps its type's default until a
    ''' caller or the deserializer assigns it.
    ''' </summary>
    Private _WeightingAlgorithmCode As WeightingAlgorithmCodeType

    ''' <summary>
    ''' Backing list for Description; it must never be Nothing, because DescriptionSpecified calls
    ''' Count on it without a check, and only the constructor and the private setter assign it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _description As Global.System.Collections.ObjectModel.Collection(Of DescriptionType)

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _technicalCommitteeDescription As Global.System.Collections.ObjectModel.Collection(Of TechnicalCommitteeDescriptionType)

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _lowTendersDescription As Global.System.Collections.ObjectModel.Collection(Of LowTendersDescriptionType)

    Private _PrizeIndicator As PrizeIndicatorType

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _prizeDescription As Global.System.Collections.ObjectModel.Collection(Of PrizeDescriptionType)

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _paymentDescription As Global.System.Collections.ObjectModel.Collection(Of PaymentDescriptionType)

    ''' <summary>
    ''' FollowupContractIndicator and BindingOnBuyerIndicator are single values with no Specified
    ''' companion, so unlike the lists their presence in the output is not governed by any flag in
    ''' this class.
    ''' </summary>
    Private _FollowupContractIndicator As FollowupContractIndicatorType

    Private _BindingOnBuyerIndicator As BindingOnBuyerIndicatorType

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _awardingCriterion As Global.System.Collections.ObjectModel.Collection(Of AwardingCriterionType)

    ''' <summary>
    ''' Kept apart from _technicalCommitteeDescription; no count or order relation between the two
    ''' lists is enforced, so persons and committee descriptions can be added independently.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _technicalCommitteePerson As Global.System.Collections.ObjectModel.Collection(Of PersonType)

    ''' <summary>
    ''' Written as a CommonBasicComponents-2 element while the class itself lives in
    ''' CommonAggregateComponents-2, so readers must match on both namespaces.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("WeightingAlgorithmCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property WeightingAlgorithmCode() As WeightingAlgorithmCodeType
        Get
            Return Me._WeightingAlgorithmCode
        End Get
        Set(value As WeightingAlgorithmCodeType)
            Me._WeightingAlgorithmCode = value
        End Set
    End Property

    ''' <summary>
    ''' The setter is private, so callers cannot swap the list; they add or remove items on the
    ''' returned instance, and the deserializer does the same, appending one DescriptionType per
    ''' Description element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Description() As Global.System.Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer finds this through the Description+Specified naming pattern and skips
    ''' Description elements when it returns False; XmlIgnore keeps the flag from becoming an
    ''' element, and being read-only it is never set during reading. Example: a new instance has
    ''' Count 0, so no Description is emitted; after one Add it returns True and one element is
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates every collection up front, so each getter returns a usable list and each
    ''' ...Specified check can call Count without a null test; scalar fields are left unset.
    ''' XmlSerializer needs this public parameterless constructor to build instances while reading.
    ''' </summary>
    Public Sub New()
        Me._description = New Global.System.Collections.ObjectModel.Collection(Of DescriptionType)
        Me._technicalCommitteeDescription = New Global.System.Collections.ObjectModel.Collection(Of TechnicalCommitteeDescriptionType)
        Me._lowTendersDescription = New Global.System.Collections.ObjectModel.Collection(Of LowTendersDescriptionType)
        Me._prizeDescription = New Global.System.Collections.ObjectModel.Collection(Of PrizeDescriptionType)
        Me._paymentDescription = New Global.System.Collections.ObjectModel.Collection(Of PaymentDescriptionType)
        Me._awardingCriterion = New Global.System.Collections.ObjectModel.Collection(Of AwardingCriterionType)
        Me._technicalCommitteePerson = New Global.System.Collections.ObjectModel.Collection(Of PersonType)
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("TechnicalCommitteeDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TechnicalCommitteeDescription() As Global.System.Collections.ObjectModel.Collection(Of TechnicalCommitteeDescriptionType)
        Get
            Return Me._technicalCommitteeDescription
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of TechnicalCommitteeDescriptionType))
            Me._technicalCommitteeDescription = value
        End Set
    End Property

    ''' <summary>
    ''' Same rule as DescriptionSpecified: an empty TechnicalCommitteeDescription list is left out
    ''' of the output rather than written as an empty element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property TechnicalCommitteeDescriptionSpecified() As Boolean
        Get
            Return Me.TechnicalCommitteeDescription.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LowTendersDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property LowTendersDescription() As Global.System.Collections.ObjectModel.Collection(Of LowTendersDescriptionType)
        Get
            Return Me._lowTendersDescription
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of LowTendersDescriptionType))
            Me._lowTendersDescription = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property LowTendersDescriptionSpecified() As Boolean
        Get
            Return Me.LowTendersDescription.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PrizeIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PrizeIndicator() As PrizeIndicatorType
        Get
            Return Me._PrizeIndicator
        End Get
        Set(value As PrizeIndicatorType)
            Me._PrizeIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' PrizeDescription sits beside PrizeIndicator, but the class does not link them, so
    ''' descriptions may be written with the indicator unset, or the indicator without descriptions.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PrizeDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PrizeDescription() As Global.System.Collections.ObjectModel.Collection(Of PrizeDescriptionType)
        Get
            Return Me._prizeDescription
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of PrizeDescriptionType))
            Me._prizeDescription = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property PrizeDescriptionSpecified() As Boolean
        Get
            Return Me.PrizeDescription.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PaymentDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PaymentDescription() As Global.System.Collections.ObjectModel.Collection(Of PaymentDescriptionType)
        Get
            Return Me._paymentDescription
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of PaymentDescriptionType))
            Me._paymentDescription = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property PaymentDescriptionSpecified() As Boolean
        Get
            ' Because Count is read on every call, items added just before serialization are
            ' written and a cleared list drops out again.
            Return Me.PaymentDescription.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("FollowupContractIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property FollowupContractIndicator() As FollowupContractIndicatorType
        Get
            Return Me._FollowupContractIndicator
        End Get
        Set(value As FollowupContractIndicatorType)
            Me._FollowupContractIndicator = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("BindingOnBuyerIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property BindingOnBuyerIndicator() As BindingOnBuyerIndicatorType
        Get
            Return Me._BindingOnBuyerIndicator
        End Get
        Set(value As BindingOnBuyerIndicatorType)
            Me._BindingOnBuyerIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the basic components above, this element attribute names no namespace, so
    ''' AwardingCriterion is written in the class's own CommonAggregateComponents-2 namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AwardingCriterion")> _
    Public Property AwardingCriterion() As Global.System.Collections.ObjectModel.Collection(Of AwardingCriterionType)
        Get
            Return Me._awardingCriterion
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of AwardingCriterionType))
            Me._awardingCriterion = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property AwardingCriterionSpecified() As Boolean
        Get
            Return Me.AwardingCriterion.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Also takes the aggregate namespace; each PersonType in the list becomes one
    ''' TechnicalCommitteePerson element, in list order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TechnicalCommitteePerson")> _
    Public Property TechnicalCommitteePerson() As Global.System.Collections.ObjectModel.Collection(Of PersonType)
        Get
            Return Me._technicalCommitteePerson
        End Get
        Private Set(value As Global.System.Collections.ObjectModel.Collection(Of PersonType))
            Me._technicalCommitteePerson = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property TechnicalCommitteePersonSpecified() As Boolean
        Get
            ' Counts the list on each call instead of caching, so adding or removing persons right
            ' before serialization is reflected in whether the element appears.
            Return Me.TechnicalCommitteePerson.Count <> 0
        End Get
    End Property
End Class
