' Models a UBL line item for XmlSerializer and is the base of the six line item classes named in
' its XmlInclude attributes. Single-valued parts are plain auto-properties. Each repeating part
' has a private backing list that the constructor creates, a public property whose setter is
' private, and a read-only Specified flag computed from the list's Count. SubLineItem holds
' further LineItemType instances, so a line can nest lines to any depth.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("LineItemType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
<XmlInclude(GetType(AlternativeLineItem))>
<XmlInclude(GetType(BuyerProposedSubstituteLineItem))>
<XmlInclude(GetType(LineItem))>
<XmlInclude(GetType(SellerProposedSubstituteLineItem))>
<XmlInclude(GetType(SellerSubstitutedLineItem))>
<XmlInclude(GetType(SubLineItem))>
Public Class LineItemType
    ''' <summary>
    ''' Each backing list is created once in the constructor and can only be replaced through the
    ''' private setters. The class's own code therefore never leaves the public getters or the
    ''' Specified flags with Nothing.
    ''' </summary>
    <XmlIgnore()>
    Private _note As Collection(Of NoteType)

    <XmlIgnore()>
    Private _warrantyInformation As Collection(Of WarrantyInformationType)

    <XmlIgnore()>
    Private _delivery As Collection(Of DeliveryType)

    <XmlIgnore()>
    Private _orderedShipment As Collection(Of OrderedShipmentType)

    <XmlIgnore()>
    Private _allowanceCharge As Collection(Of AllowanceChargeType)

    <XmlIgnore()>
    Private _subLineItem As Collection(Of LineItemType)

    <XmlIgnore()>
    Private _taxTotal As Collection(Of TaxTotalType)

    <XmlIgnore()>
    Private _lineReference As Collection(Of LineReferenceType)

    ''' <summary>
    ''' The explicit element names keep the XML spellings ID, SalesOrderID and UUID while the
    ''' properties use Pascal case. Without them the elements would be written and read as Id,
    ''' SalesOrderId and Uuid, and would not match UBL documents.
    ''' </summary>
    <XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    <Required(AllowEmptyStrings:=True)>
    Public Property Id As IdType

    <XmlElement("SalesOrderID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SalesOrderId As SalesOrderIdType

    <XmlElement("UUID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Uuid As UuidType

    ''' <summary>
    ''' With no element name given, the property name is used. Because XmlElement sits on a
    ''' collection, each entry becomes its own Note element, with no wrapping container element.
    ''' </summary>
    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note As Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set(value As Collection(Of NoteType))
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer pairs this flag with Note by name and writes notes only when it returns True.
    ''' For example, three notes give Count 3 and True, while an empty list gives False and no Note
    ''' elements. The flag is read-only, so it is recomputed on every read and cannot be forced from
    ''' outside.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' All eight lists must exist before deserialization. XmlSerializer cannot call the private
    ''' setters, so it adds each parsed element to the list returned by the getter.
    ''' </summary>
    Public Sub New()
        _note = New Collection(Of NoteType)()
        _warrantyInformation = New Collection(Of WarrantyInformationType)()
        _delivery = New Collection(Of DeliveryType)()
        _orderedShipment = New Collection(Of OrderedShipmentType)()
        _allowanceCharge = New Collection(Of AllowanceChargeType)()
        _subLineItem = New Collection(Of LineItemType)()
        _taxTotal = New Collection(Of TaxTotalType)()
        _lineReference = New Collection(Of LineReferenceType)()
    End Sub

    ''' <summary>
    ''' Members are written in declaration order, so the constructor's position among the properties
    ''' has no effect. Moving a property, however, changes the element sequence in the output.
    ''' </summary>
    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LineStatusCode As LineStatusCodeType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity As QuantityType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LineExtensionAmount As LineExtensionAmountType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TotalTaxAmount As TotalTaxAmountType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MinimumQuantity As MinimumQuantityType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MaximumQuantity As MaximumQuantityType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MinimumBackorderQuantity As MinimumBackorderQuantityType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MaximumBackorderQuantity As MaximumBackorderQuantityType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property InspectionMethodCode As InspectionMethodCodeType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PartialDeliveryIndicator As PartialDeliveryIndicatorType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property BackOrderAllowedIndicator As BackOrderAllowedIndicatorType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AccountingCostCode As AccountingCostCodeType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AccountingCost As AccountingCostType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property WarrantyInformation As Collection(Of WarrantyInformationType)
        Get
            Return _warrantyInformation
        End Get
        Private Set(value As Collection(Of WarrantyInformationType))
            _warrantyInformation = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property WarrantyInformationSpecified As Boolean
        Get
            Return Me.WarrantyInformation.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' From here on, aggregate parts such as Delivery have no Namespace argument. They are written
    ''' in the type's CommonAggregateComponents namespace rather than the basic components
    ''' namespace.
    ''' </summary>
    <XmlElement("Delivery")>
    Public Property Delivery As Collection(Of DeliveryType)
        Get
            Return _delivery
        End Get
        Private Set(value As Collection(Of DeliveryType))
            _delivery = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property DeliverySpecified As Boolean
        Get
            Return Me.Delivery.Count <> 0
        End Get
    End Property

    <XmlElement("DeliveryTerms")>
    Public Property DeliveryTerms As DeliveryTermsType

    <XmlElement("OriginatorParty")>
    Public Property OriginatorParty As PartyType

    <XmlElement("OrderedShipment")>
    Public Property OrderedShipment As Collection(Of OrderedShipmentType)
        Get
            Return _orderedShipment
        End Get
        Private Set(value As Collection(Of OrderedShipmentType))
            _orderedShipment = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property OrderedShipmentSpecified As Boolean
        Get
            Return Me.OrderedShipment.Count <> 0
        End Get
    End Property

    <XmlElement("PricingReference")>
    Public Property PricingReference As PricingReferenceType

    <XmlElement("AllowanceCharge")>
    Public Property AllowanceCharge As Collection(Of AllowanceChargeType)
        Get
            Return _allowanceCharge
        End Get
        Private Set(value As Collection(Of AllowanceChargeType))
            _allowanceCharge = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property AllowanceChargeSpecified As Boolean
        Get
            Return Me.AllowanceCharge.Count <> 0
        End Get
    End Property

    <XmlElement("Price")>
    Public Property Price As PriceType

    ''' <summary>
    ''' Item and Id are the two members marked Required. DataAnnotations validation reports them
    ''' only when they are Nothing, and serialization omits a missing Item without error.
    ''' </summary>
    <XmlElement("Item")>
    <Required(AllowEmptyStrings:=True)>
    Public Property Item As ItemType

    ''' <summary>
    ''' Entries may be LineItemType or any subclass listed in XmlInclude. The serializer writes a
    ''' subclass entry with an xsi:type attribute so that it is read back as the same class.
    ''' </summary>
    <XmlElement("SubLineItem")>
    Public Property SubLineItem As Collection(Of LineItemType)
        Get
            Return _subLineItem
        End Get
        Private Set(value As Collection(Of LineItemType))
            _subLineItem = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property SubLineItemSpecified As Boolean
        Get
            Return Me.SubLineItem.Count <> 0
        End Get
    End Property

    <XmlElement("WarrantyValidityPeriod")>
    Public Property WarrantyValidityPeriod As PeriodType

    <XmlElement("WarrantyParty")>
    Public Property WarrantyParty As PartyType

    ''' <summary>
    ''' TaxTotal entries keep their order of arrival. TotalTaxAmount above is a separate element,
    ''' and nothing in this class keeps the two consistent.
    ''' </summary>
    <XmlElement("TaxTotal")>
    Public Property TaxTotal As Collection(Of TaxTotalType)
        Get
            Return _taxTotal
        End Get
        Private Set(value As Collection(Of TaxTotalType))
            _taxTotal = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property TaxTotalSpecified As Boolean
        Get
            Return Me.TaxTotal.Count <> 0
        End Get
    End Property

    <XmlElement("ItemPriceExtension")>
    Public Property ItemPriceExtension As PriceExtensionType

    <XmlElement("LineReference")>
    Public Property LineReference As Collection(Of LineReferenceType)
        Get
            Return _lineReference
        End Get
        Private Set(value As Collection(Of LineReferenceType))
            _lineReference = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property LineReferenceSpecified As Boolean
        Get
            Return Me.LineReference.Count <> 0
        End Get
    End Property
End Class
