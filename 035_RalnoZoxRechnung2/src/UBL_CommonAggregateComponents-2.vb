' Maps two UBL aggregate XML elements, an activity data line and a customer party, onto classes
' that XmlSerializer reads and writes. Simple values sit in properties whose element names and
' CommonBasicComponents namespace are set explicitly. Nested aggregates reuse other party, period
' and location classes. Repeating elements live in collections that each constructor creates and
' that have private setters, so callers and the serializer add items to the existing instance.
' DataAnnotations Required marks which members a validator must find non-null.
Imports System.Collections.ObjectModel
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' XmlInclude lists derived classes so that a property typed as this class can hold one of them.
''' The serializer then writes it with an xsi:type attribute rather than failing on an unknown type.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActivityDataLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
<XmlIncludeAttribute(GetType(ActivityDataLine))> _
<XmlIncludeAttribute(GetType(SupplyChainActivityDataLine))> _
Public Class ActivityDataLineType

    <XmlIgnore()> _
    Private _salesItem As Collection(Of SalesItemType)

    ''' <summary>
    ''' AllowEmptyStrings affects only string values; for this object-typed property the validator
    ''' fails only when the value is Nothing.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Id As IdType

    <Required(AllowEmptyStrings:=True)> _
    <XmlElementAttribute("SupplyChainActivityTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property SupplyChainActivityTypeCode As SupplyChainActivityTypeCodeType

    <XmlElementAttribute("BuyerCustomerParty")> _
    Public Property BuyerCustomerParty As CustomerPartyType

    <XmlElementAttribute("SellerSupplierParty")> _
    Public Property SellerSupplierParty As SupplierPartyType

    <XmlElementAttribute("ActivityPeriod")> _
    Public Property ActivityPeriod As PeriodType

    <Required(AllowEmptyStrings:=True)> _
    <XmlElementAttribute("ActivityOriginLocation")> _
    Public Property ActivityOriginLocation As LocationType

    <XmlElementAttribute("ActivityFinalLocation")> _
    Public Property ActivityFinalLocation As LocationType

    ''' <summary>
    ''' The constructor always assigns this collection, so the Required check passes even with zero
    ''' items. Each item is written as its own SalesItem element, with no wrapper element.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <XmlElementAttribute("SalesItem")> _
    Public Property SalesItem As Collection(Of SalesItemType)
        Get
            Return _salesItem
        End Get
        Private Set(value As Collection(Of SalesItemType))
            _salesItem = value
        End Set
    End Property

    Public Sub New()
        _salesItem = New Collection(Of SalesItemType)()
    End Sub

End Class

<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("CustomerPartyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
<XmlIncludeAttribute(GetType(AccountingCustomerParty))> _
<XmlIncludeAttribute(GetType(BuyerCustomerParty))> _
<XmlIncludeAttribute(GetType(ContractorCustomerParty))> _
<XmlIncludeAttribute(GetType(CustomerParty))> _
<XmlIncludeAttribute(GetType(DeliveryCustomerParty))> _
<XmlIncludeAttribute(GetType(OriginatorCustomerParty))> _
<XmlIncludeAttribute(GetType(RecipientCustomerParty))> _
<XmlIncludeAttribute(GetType(RetailerCustomerParty))> _
Public Class CustomerPartyType

    <XmlIgnore()> _
    Private _additionalAccountId As Collection(Of AdditionalAccountIdType)

    ''' <summary>
    ''' Elements given an explicit namespace belong to CommonBasicComponents. Those without one,
    ''' such as Party below, take this class's CommonAggregateComponents namespace.
    ''' </summary>
    <XmlElementAttribute("CustomerAssignedAccountID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property CustomerAssignedAccountId As CustomerAssignedAccountIdType

    <XmlElementAttribute("SupplierAssignedAccountID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property SupplierAssignedAccountId As SupplierAssignedAccountIdType

    <XmlElementAttribute("AdditionalAccountID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property AdditionalAccountId As Collection(Of AdditionalAccountIdType)
        Get
            Return _additionalAccountId
        End Get
        Private Set(value As Collection(Of AdditionalAccountIdType))
            _additionalAccountId = value
        End Set
    End Property

    ''' <summary>
    ''' Follows the XmlSerializer Specified convention for AdditionalAccountId, so the elements are
    ''' written only when this is True. For example, 0 items gives False and 2 items gives True.
    ''' XmlIgnore keeps it from being written as an element itself.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property AdditionalAccountIdSpecified As Boolean
        Get
            Return AdditionalAccountId.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creating the list here lets deserialization append AdditionalAccountID items, because the
    ''' private setter cannot be used from outside. It also keeps AdditionalAccountIdSpecified from
    ''' throwing on a Nothing list.
    ''' </summary>
    Public Sub New()
        _additionalAccountId = New Collection(Of AdditionalAccountIdType)()
    End Sub

    <XmlElementAttribute("Party")> _
    Public Property Party As PartyType

    <XmlElementAttribute("DeliveryContact")> _
    Public Property DeliveryContact As ContactType

    <XmlElementAttribute("AccountingContact")> _
    Public Property AccountingContact As ContactType

    <XmlElementAttribute("BuyerContact")> _
    Public Property BuyerContact As ContactType

End Class
