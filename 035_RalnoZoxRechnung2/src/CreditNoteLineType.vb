' Defines one credit-note line for XmlSerializer to map to and from a UBL CreditNoteLine element,
' with its basic values in the CommonBasicComponents namespace and its nested groups in the
' CommonAggregateComponents namespace. Single-valued members are plain fields behind get/set
' properties. Repeating members are collections that the constructor creates and that callers fill
' in place, because their setters are private. Each collection has a read-only companion Specified
' property that tells the serializer to skip that element when the collection is empty.
' SubCreditNoteLine holds further instances of this class, so lines can nest to any depth.
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel

''' <summary>
''' XmlType puts the class in the aggregate namespace, and the two XmlInclude entries let the
''' serializer read and write CreditNoteLine and SubCreditNoteLine instances wherever this type is
''' declared, marking them with xsi:type. Serializable also opts the class into runtime binary
''' serialization.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType(TypeName:="CreditNoteLineType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<Serializable>
<XmlInclude(GetType(CreditNoteLine))>
<XmlInclude(GetType(SubCreditNoteLine))>
Public Class CreditNoteLineType

    ''' <summary>
    ''' Single-valued fields start as Nothing, and an XmlElement member whose value is Nothing is
    ''' left out of the output, so an unset value simply produces no element.
    ''' </summary>
    Private _Id As IdType

    Private _Uuid As UuidType

    ''' <summary>
    ''' Every collection field is created in New, so the collection properties and their Specified
    ''' checks never meet Nothing on an object built through that constructor.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore>
    Private _note As Collection(Of NoteType)

    Private _CreditedQuantity As CreditedQuantityType

    Private _LineExtensionAmount As LineExtensionAmountType

    Private _TaxPointDate As TaxPointDateType

    Private _AccountingCostCode As AccountingCostCodeType

    Private _AccountingCost As AccountingCostType

    Private _PaymentPurposeCode As PaymentPurposeCodeType

    Private _FreeOfChargeIndicator As FreeOfChargeIndicatorType

    <System.Xml.Serialization.XmlIgnore>
    Private _invoicePeriod As Collection(Of PeriodType)

    <System.Xml.Serialization.XmlIgnore>
    Private _orderLineReference As Collection(Of OrderLineReferenceType)

    <System.Xml.Serialization.XmlIgnore>
    Private _discrepancyResponse As Collection(Of ResponseType)

    <System.Xml.Serialization.XmlIgnore>
    Private _despatchLineReference As Collection(Of LineReferenceType)

    <System.Xml.Serialization.XmlIgnore>
    Private _receiptLineReference As Collection(Of LineReferenceType)

    <System.Xml.Serialization.XmlIgnore>
    Private _billingReference As Collection(Of BillingReferenceType)

    <System.Xml.Serialization.XmlIgnore>
    Private _documentReference As Collection(Of DocumentReferenceType)

    Private _PricingReference As PricingReferenceType

    Private _OriginatorParty As PartyType
    <System.Xml.Serialization.XmlIgnore>
    Private _delivery As Collection(Of DeliveryType)

    <System.Xml.Serialization.XmlIgnore>
    Private _paymentTerms As Collection(Of PaymentTermsType)

    <System.Xml.Serialization.XmlIgnore>
    Private _taxTotal As Collection(Of TaxTotalType)

    <System.Xml.Serialization.XmlIgnore>
    Private _allowanceCharge As Collection(Of AllowanceChargeType)

    Private _Item As ItemType

    Private _Price As PriceType

    <System.Xml.Serialization.XmlIgnore>
    Private _deliveryTerms As Collection(Of DeliveryTermsType)

    ''' <summary>
    ''' Typed as the base class, so a nested line can itself carry sub-lines, taxes and references,
    ''' and so on down any number of levels.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore>
    Private _subCreditNoteLine As Collection(Of CreditNoteLineType)

    Private _ItemPriceExtension As PriceExtensionType

    ''' <summary>
    ''' The validation attribute only takes effect when DataAnnotations validation is run on the
    ''' object, and then it fails only when Id is Nothing. AllowEmptyStrings matters only for string
    ''' values, and IdType is not a string. XmlSerializer ignores the attribute and will still write
    ''' a line that has no ID.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType
        Get
            Return _Id
        End Get
        Set(value As IdType)
            _Id = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("UUID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Uuid As UuidType
        Get
            Return _Uuid
        End Get
        Set(value As UuidType)
            _Uuid = value
        End Set
    End Property

    ''' <summary>
    ''' XmlElement on a collection writes one Note element per entry, side by side with no wrapper
    ''' element, so two notes produce two sibling Note elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("Note", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note As Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set(value As Collection(Of NoteType))
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer treats a public Boolean named after a member plus Specified as that member's
    ''' switch. It writes Note only when this is True, so an empty collection gives no Note element.
    ''' The property is read-only, so reading XML never sets it, and it follows the collection's
    ''' count.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            Return Note.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The collections must exist before the deserializer adds to them or any Specified property
    ''' reads Count. A field left out here would make its Specified getter throw a
    ''' NullReferenceException during serialization.
    ''' </summary>
    Public Sub New()
        _note = New Collection(Of NoteType)()

        _invoicePeriod = New Collection(Of PeriodType)()

        _orderLineReference = New Collection(Of OrderLineReferenceType)()

        _discrepancyResponse = New Collection(Of ResponseType)()

        _despatchLineReference = New Collection(Of LineReferenceType)()

        _receiptLineReference = New Collection(Of LineReferenceType)()

        _billingReference = New Collection(Of BillingReferenceType)()

        _documentReference = New Collection(Of DocumentReferenceType)()

        _delivery = New Collection(Of DeliveryType)()

        _paymentTerms = New Collection(Of PaymentTermsType)()

        _taxTotal = New Collection(Of TaxTotalType)()

        _allowanceCharge = New Collection(Of AllowanceChargeType)()

        _deliveryTerms = New Collection(Of DeliveryTermsType)()

        _subCreditNoteLine = New Collection(Of CreditNoteLineType)()
    End Sub

    ''' <summary>
    ''' No XmlElement here gives an Order, so the elements come out in the order the properties are
    ''' declared. Moving a property changes where its element appears in the written line.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("CreditedQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CreditedQuantity As CreditedQuantityType
        Get
            Return _CreditedQuantity
        End Get
        Set(value As CreditedQuantityType)
            _CreditedQuantity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("LineExtensionAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LineExtensionAmount As LineExtensionAmountType
        Get
            Return _LineExtensionAmount
        End Get
        Set(value As LineExtensionAmountType)
            _LineExtensionAmount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("TaxPointDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TaxPointDate As TaxPointDateType
        Get
            Return _TaxPointDate
        End Get
        Set(value As TaxPointDateType)
            _TaxPointDate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("AccountingCostCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AccountingCostCode As AccountingCostCodeType
        Get
            Return _AccountingCostCode
        End Get
        Set(value As AccountingCostCodeType)
            _AccountingCostCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("AccountingCost", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AccountingCost As AccountingCostType
        Get
            Return _AccountingCost
        End Get
        Set(value As AccountingCostType)
            _AccountingCost = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("PaymentPurposeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PaymentPurposeCode As PaymentPurposeCodeType
        Get
            Return _PaymentPurposeCode
        End Get
        Set(value As PaymentPurposeCodeType)
            _PaymentPurposeCode = value
        End Set
    End Property



    <System.Xml.Serialization.XmlElement("FreeOfChargeIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FreeOfChargeIndicator As FreeOfChargeIndicatorType
        Get
            Return _FreeOfChargeIndicator
        End Get
        Set(value As FreeOfChargeIndicatorType)
            _FreeOfChargeIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' This XmlElement has no Namespace argument, so the element takes the class's aggregate
    ''' namespace. That is also true of every other aggregate member below, from OrderLineReference
    ''' through ItemPriceExtension.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("InvoicePeriod")>
    Public Property InvoicePeriod As Collection(Of PeriodType)
        Get
            Return _invoicePeriod
        End Get
        Private Set(value As Collection(Of PeriodType))
            _invoicePeriod = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property InvoicePeriodSpecified As Boolean
        Get
            Return Me.InvoicePeriod.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("OrderLineReference")>
    Public Property OrderLineReference As Collection(Of OrderLineReferenceType)
        Get
            Return _orderLineReference
        End Get
        Private Set(value As Collection(Of OrderLineReferenceType))
            _orderLineReference = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property OrderLineReferenceSpecified As Boolean
        Get
            Return OrderLineReference.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("DiscrepancyResponse")>
    Public Property DiscrepancyResponse As Collection(Of ResponseType)
        Get
            Return _discrepancyResponse
        End Get
        Private Set(value As Collection(Of ResponseType))
            _discrepancyResponse = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property DiscrepancyResponseSpecified As Boolean
        Get
            Return Me.DiscrepancyResponse.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("DespatchLineReference")>
    Public Property DespatchLineReference As Collection(Of LineReferenceType)
        Get
            Return _despatchLineReference
        End Get
        Private Set(value As Collection(Of LineReferenceType))
            _despatchLineReference = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property DespatchLineReferenceSpecified As Boolean
        Get
            Return Me.DespatchLineReference.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("ReceiptLineReference")>
    Public Property ReceiptLineReference As Collection(Of LineReferenceType)
        Get
            Return _receiptLineReference
        End Get
        Private Set(value As Collection(Of LineReferenceType))
            _receiptLineReference = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property ReceiptLineReferenceSpecified As Boolean
        Get
            Return Me.ReceiptLineReference.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("BillingReference")>
    Public Property BillingReference As Collection(Of BillingReferenceType)
        Get
            Return _billingReference
        End Get
        Private Set(value As Collection(Of BillingReferenceType))
            _billingReference = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property BillingReferenceSpecified As Boolean
        Get
            Return BillingReference.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("DocumentReference")>
    Public Property DocumentReference As Collection(Of DocumentReferenceType)
        Get
            Return _documentReference
        End Get
        Private Set(value As Collection(Of DocumentReferenceType))
            _documentReference = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property DocumentReferenceSpecified As Boolean
        Get
            Return Me.DocumentReference.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' A single optional aggregate, so there is at most one PricingReference element. It is left
    ''' out while the value is Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("PricingReference")>
    Public Property PricingReference As PricingReferenceType
        Get
            Return _PricingReference
        End Get
        Set(value As PricingReferenceType)
            _PricingReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("OriginatorParty")>
    Public Property OriginatorParty As PartyType
        Get
            Return _OriginatorParty
        End Get
        Set(value As PartyType)
            _OriginatorParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("Delivery")>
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

    <System.Xml.Serialization.XmlElement("PaymentTerms")>
    Public Property PaymentTerms As Collection(Of PaymentTermsType)
        Get
            Return _paymentTerms
        End Get
        Private Set(value As Collection(Of PaymentTermsType))
            _paymentTerms = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property PaymentTermsSpecified As Boolean
        Get
            Return Me.PaymentTerms.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("TaxTotal")>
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

    <System.Xml.Serialization.XmlElement("AllowanceCharge")>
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

    <System.Xml.Serialization.XmlElement("Item")>
    Public Property Item As ItemType
        Get
            Return _Item
        End Get
        Set(value As ItemType)
            _Item = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("Price")>
    Public Property Price As PriceType
        Get
            Return _Price
        End Get
        Set(value As PriceType)
            _Price = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("DeliveryTerms")>
    Public Property DeliveryTerms As Collection(Of DeliveryTermsType)
        Get
            Return _deliveryTerms
        End Get
        Private Set(value As Collection(Of DeliveryTermsType))
            _deliveryTerms = value
        End Set
    End Property

    <XmlIgnore()>
    Public ReadOnly Property DeliveryTermsSpecified As Boolean
        Get
            Return DeliveryTerms.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Each child is written with this class's full layout. A line with two children that have no
    ''' sub-lines of their own writes two SubCreditNoteLine elements, and neither child contains
    ''' one.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("SubCreditNoteLine")>
    Public Property SubCreditNoteLine As Collection(Of CreditNoteLineType)
        Get
            Return _subCreditNoteLine
        End Get
        Private Set(value As Collection(Of CreditNoteLineType))
            _subCreditNoteLine = value
        End Set
    End Property

    ''' <summary>
    ''' The check looks at this level only. In the example above, the parent's value is True (count
    ''' 2) and each child's is False (count 0).
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property SubCreditNoteLineSpecified As Boolean
        Get
            Return Me.SubCreditNoteLine.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Declared last, so this element comes after every other member of the line.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("ItemPriceExtension")>
    Public Property ItemPriceExtension As PriceExtensionType
        Get
            Return _ItemPriceExtension
        End Get
        Set(value As PriceExtensionType)
            _ItemPriceExtension = value
        End Set
    End Property
End Class
