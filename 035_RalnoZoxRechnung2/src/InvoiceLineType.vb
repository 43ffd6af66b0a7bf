' Maps a UBL invoice line, and the line, billing and pricing references it carries, onto plain
' classes that System.Xml.Serialization.XmlSerializer reads and writes. The classes hold no logic
' beyond field-backed properties and XxxSpecified flags. Each property's XmlElement attribute
' fixes the element name and, for basic values, the CommonBasicComponents-2 namespace. Repeating
' elements are Collection(Of T) objects created when the instance is built, so the serializer
' fills them by appending and the Specified flags can read Count without a null check.
' InvoiceLineType nests lines of its own type through SubInvoiceLine and uses the other classes
' here for its reference elements.
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations


''' <summary>
''' XmlType puts the type in the CommonAggregateComponents-2 namespace. The XmlInclude entries let
''' the serializer accept InvoiceLine and SubInvoiceLine instances wherever InvoiceLineType is
''' declared, including the SubInvoiceLine collection; such an item is written with an xsi:type
''' attribute naming the derived type. Unlike BillingReferenceType and PricingReferenceType below,
''' this class has no XmlRoot.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("InvoiceLineType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InvoiceLine)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SubInvoiceLine))>  _
Public Class InvoiceLineType
    
    ''' <summary>
    ''' The single-valued fields start as Nothing. Any that are still Nothing at serialization time
    ''' produce no element, so leaving an optional value unset is enough to omit it.
    ''' </summary>
    Private _Id As IdType
    
    Private _Uuid As UuidType
    
    ''' <summary>
    ''' Created inline so that every new instance starts with an empty, non-null collection. The
    ''' Note property's setter is private, so the serializer adds each Note element it reads to this
    ''' instance. NoteSpecified calls Count on it, which needs it to be non-null.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _note As Collection(Of NoteType)  = New Collection(Of NoteType)()
    
    Private _InvoicedQuantity As InvoicedQuantityType
    
    Private _LineExtensionAmount As LineExtensionAmountType
    
    Private _TaxPointDate As TaxPointDateType
    
    Private _AccountingCostCode As AccountingCostCodeType
    
    Private _AccountingCost As AccountingCostType
    
    Private _PaymentPurposeCode As PaymentPurposeCodeType
    
    Private _FreeOfChargeIndicator As FreeOfChargeIndicatorType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _invoicePeriod As Collection(Of PeriodType)  = New Collection(Of PeriodType)()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _orderLineReference As Collection(Of OrderLineReferenceType)  = New Collection(Of OrderLineReferenceType)()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _despatchLineReference As Collection(Of LineReferenceType)  = New Collection(Of LineReferenceType)()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _receiptLineReference As Collection(Of LineReferenceType)  = New Collection(Of LineReferenceType)()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _billingReference As Collection(Of BillingReferenceType)  = New Collection(Of BillingReferenceType)()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _documentReference As Collection(Of DocumentReferenceType)  = New Collection(Of DocumentReferenceType)()
    
    Private _PricingReference As PricingReferenceType
    
    Private _OriginatorParty As PartyType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _delivery As Collection(Of DeliveryType)  = New Collection(Of DeliveryType)()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _paymentTerms As Collection(Of PaymentTermsType)  = New Collection(Of PaymentTermsType)()
    
    ''' <summary>
    ''' This collection is the only one in the class whose property has a public setter. Code that
    ''' replaces it must pass a non-null collection, because AllowanceChargeSpecified reads Count
    ''' from whatever is stored here.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _allowanceCharge As Collection(Of AllowanceChargeType)  = New Collection(Of AllowanceChargeType)()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _taxTotal As Collection(Of TaxTotalType)  = New Collection(Of TaxTotalType)()
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _withholdingTaxTotal As Collection(Of TaxTotalType)  = New Collection(Of TaxTotalType)()
    
    Private _Item As ItemType
    
    Private _Price As PriceType
    
    Private _DeliveryTerms As DeliveryTermsType
    
    ''' <summary>
    ''' The element type is the containing class, so a line can hold sub-lines, which can hold their
    ''' own sub-lines, with no depth limit in this code. Each nested line follows the same Specified
    ''' and null-omission rules as the top-level line.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _subInvoiceLine As Collection(Of InvoiceLineType)  = New Collection(Of InvoiceLineType)()
    
    Private _ItemPriceExtension As PriceExtensionType
    
    ''' <summary>
    ''' Required(AllowEmptyStrings:=true) is read by System.ComponentModel.DataAnnotations
    ''' validation, which then rejects Nothing. The XmlSerializer ignores it, so an Id left as
    ''' Nothing is simply not written and no error is raised.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("UUID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Uuid() As UuidType
        Get
            Return Me._Uuid
        End Get
        Set
            Me._Uuid = value
        End Set
    End Property
    
    ''' <summary>
    ''' Basic elements such as Note name the CommonBasicComponents-2 namespace explicitly. Without
    ''' it, they would take the class's aggregate namespace and would no longer match their schema
    ''' elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Note", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Note() As Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set
            Me._note = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlSerializer checks a Boolean property named after a member plus "Specified" to decide
    ''' whether to write that member. For example, a line with one Note gives Count = 1, so this is
    ''' True and one Note element is written. With zero notes it is False, and no empty Note element
    ''' appears. The property has no setter, so reading XML cannot change it; it always mirrors the
    ''' collection.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            Return (Me.Note.Count <> 0)
        End Get
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("InvoicedQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property InvoicedQuantity() As InvoicedQuantityType
        Get
            Return Me._InvoicedQuantity
        End Get
        Set
            Me._InvoicedQuantity = value
        End Set
    End Property
    
    ''' <summary>
    ''' As with Id, this requirement is checked only by DataAnnotations validation. Serialization
    ''' will still omit the element if it is Nothing.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("LineExtensionAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property LineExtensionAmount() As LineExtensionAmountType
        Get
            Return Me._LineExtensionAmount
        End Get
        Set
            Me._LineExtensionAmount = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("TaxPointDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property TaxPointDate() As TaxPointDateType
        Get
            Return Me._TaxPointDate
        End Get
        Set
            Me._TaxPointDate = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("AccountingCostCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property AccountingCostCode() As AccountingCostCodeType
        Get
            Return Me._AccountingCostCode
        End Get
        Set
            Me._AccountingCostCode = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("AccountingCost", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property AccountingCost() As AccountingCostType
        Get
            Return Me._AccountingCost
        End Get
        Set
            Me._AccountingCost = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("PaymentPurposeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property PaymentPurposeCode() As PaymentPurposeCodeType
        Get
            Return Me._PaymentPurposeCode
        End Get
        Set
            Me._PaymentPurposeCode = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("FreeOfChargeIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property FreeOfChargeIndicator() As FreeOfChargeIndicatorType
        Get
            Return Me._FreeOfChargeIndicator
        End Get
        Set
            Me._FreeOfChargeIndicator = value
        End Set
    End Property
    
    ''' <summary>
    ''' This element has no Namespace argument, so it takes the namespace of the containing XmlType,
    ''' CommonAggregateComponents-2. Every aggregate property from here on follows this pattern,
    ''' while basic values above name CommonBasicComponents-2 explicitly.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InvoicePeriod")>  _
    Public Property InvoicePeriod() As Collection(Of PeriodType)
        Get
            Return Me._invoicePeriod
        End Get
        Private Set
            Me._invoicePeriod = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property InvoicePeriodSpecified() As Boolean
        Get
            Return (Me.InvoicePeriod.Count <> 0)
        End Get
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("OrderLineReference")>  _
    Public Property OrderLineReference() As Collection(Of OrderLineReferenceType)
        Get
            Return Me._orderLineReference
        End Get
        Private Set
            Me._orderLineReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property OrderLineReferenceSpecified() As Boolean
        Get
            Return (Me.OrderLineReference.Count <> 0)
        End Get
    End Property
    
    ''' <summary>
    ''' Declared as LineReferenceType, so items may be any of the derived types listed in that
    ''' class's XmlInclude attributes. Each derived item is written with xsi:type under the
    ''' DespatchLineReference element name.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DespatchLineReference")>  _
    Public Property DespatchLineReference() As Collection(Of LineReferenceType)
        Get
            Return Me._despatchLineReference
        End Get
        Private Set
            Me._despatchLineReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property DespatchLineReferenceSpecified() As Boolean
        Get
            Return (Me.DespatchLineReference.Count <> 0)
        End Get
    End Property
    
    ''' <summary>
    ''' This uses the same element type as DespatchLineReference but keeps a separate collection and
    ''' element name. Adding to one does not affect the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ReceiptLineReference")>  _
    Public Property ReceiptLineReference() As Collection(Of LineReferenceType)
        Get
            Return Me._receiptLineReference
        End Get
        Private Set
            Me._receiptLineReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property ReceiptLineReferenceSpecified() As Boolean
        Get
            Return (Me.ReceiptLineReference.Count <> 0)
        End Get
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("BillingReference")>  _
    Public Property BillingReference() As Collection(Of BillingReferenceType)
        Get
            Return Me._billingReference
        End Get
        Private Set
            Me._billingReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property BillingReferenceSpecified() As Boolean
        Get
            Return (Me.BillingReference.Count <> 0)
        End Get
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("DocumentReference")>  _
    Public Property DocumentReference() As Collection(Of DocumentReferenceType)
        Get
            Return Me._documentReference
        End Get
        Private Set
            Me._documentReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property DocumentReferenceSpecified() As Boolean
        Get
            Return (Me.DocumentReference.Count <> 0)
        End Get
    End Property
    
    ''' <summary>
    ''' PricingReference holds a single object, not a collection, so it has no Specified flag. A
    ''' Nothing value is omitted, and a non-null one is written even if all its members are empty.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PricingReference")>  _
    Public Property PricingReference() As PricingReferenceType
        Get
            Return Me._PricingReference
        End Get
        Set
            Me._PricingReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("OriginatorParty")>  _
    Public Property OriginatorParty() As PartyType
        Get
            Return Me._OriginatorParty
        End Get
        Set
            Me._OriginatorParty = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("Delivery")>  _
    Public Property Delivery() As Collection(Of DeliveryType)
        Get
            Return Me._delivery
        End Get
        Private Set
            Me._delivery = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property DeliverySpecified() As Boolean
        Get
            Return (Me.Delivery.Count <> 0)
        End Get
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("PaymentTerms")>  _
    Public Property PaymentTerms() As Collection(Of PaymentTermsType)
        Get
            Return Me._paymentTerms
        End Get
        Private Set
            Me._paymentTerms = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property PaymentTermsSpecified() As Boolean
        Get
            Return (Me.PaymentTerms.Count <> 0)
        End Get
    End Property
    
    ''' <summary>
    ''' Unlike the other collection properties, this one can be assigned from outside. The
    ''' serializer may therefore use the setter as well as the getter when it reads XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AllowanceCharge")>  _
    Public Property AllowanceCharge() As Collection(Of AllowanceChargeType)
        Get
            Return Me._allowanceCharge
        End Get
        Set
            Me._allowanceCharge = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reads Count directly with no null guard, so it depends on AllowanceCharge holding a
    ''' collection. That is true from construction onward unless the public setter stores Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property AllowanceChargeSpecified() As Boolean
        Get
            Return (Me.AllowanceCharge.Count <> 0)
        End Get
    End Property
    
    ''' <summary>
    ''' TaxTotal and WithholdingTaxTotal share the element type TaxTotalType and differ only in
    ''' element name and backing collection. An entry placed in the wrong one is written under the
    ''' wrong element name.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TaxTotal")>  _
    Public Property TaxTotal() As Collection(Of TaxTotalType)
        Get
            Return Me._taxTotal
        End Get
        Private Set
            Me._taxTotal = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property TaxTotalSpecified() As Boolean
        Get
            Return (Me.TaxTotal.Count <> 0)
        End Get
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("WithholdingTaxTotal")>  _
    Public Property WithholdingTaxTotal() As Collection(Of TaxTotalType)
        Get
            Return Me._withholdingTaxTotal
        End Get
        Private Set
            Me._withholdingTaxTotal = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property WithholdingTaxTotalSpecified() As Boolean
        Get
            Return (Me.WithholdingTaxTotal.Count <> 0)
        End Get
    End Property
    
    ''' <summary>
    ''' Item is the third required member, after Id and LineExtensionAmount. As with the others,
    ''' only validation enforces it.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("Item")>  _
    Public Property Item() As ItemType
        Get
            Return Me._Item
        End Get
        Set
            Me._Item = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("Price")>  _
    Public Property Price() As PriceType
        Get
            Return Me._Price
        End Get
        Set
            Me._Price = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("DeliveryTerms")>  _
    Public Property DeliveryTerms() As DeliveryTermsType
        Get
            Return Me._DeliveryTerms
        End Get
        Set
            Me._DeliveryTerms = value
        End Set
    End Property
    
    ''' <summary>
    ''' Declared as the base line type, so it can hold plain InvoiceLineType objects or the derived
    ''' types from the class's XmlInclude list. Elements read from XML are appended to the existing
    ''' collection.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SubInvoiceLine")>  _
    Public Property SubInvoiceLine() As Collection(Of InvoiceLineType)
        Get
            Return Me._subInvoiceLine
        End Get
        Private Set
            Me._subInvoiceLine = value
        End Set
    End Property
    
    ''' <summary>
    ''' Counts only direct sub-lines. Deeper levels are governed by the SubInvoiceLineSpecified of
    ''' each nested line, so for example one sub-line holding three others gives True here and True
    ''' on that sub-line.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property SubInvoiceLineSpecified() As Boolean
        Get
            Return (Me.SubInvoiceLine.Count <> 0)
        End Get
    End Property
    
    ''' <summary>
    ''' The last property declared; the serializer writes elements in member order, so reordering
    ''' these properties reorders the XML output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ItemPriceExtension")>  _
    Public Property ItemPriceExtension() As PriceExtensionType
        Get
            Return Me._ItemPriceExtension
        End Get
        Set
            Me._ItemPriceExtension = value
        End Set
    End Property
End Class

''' <summary>
''' Base class for line references. It has nine XmlInclude entries, one for each derived type the
''' serializer must recognise when a LineReferenceType-typed member holds that subclass. A subclass
''' used here but missing from this list would make serialization fail for that member.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("LineReferenceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CallForTendersLineReference)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CatalogueLineReference)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DependentLineReference)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DespatchLineReference)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineReference)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ParentDocumentLineReference)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(QuotationLineReference)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceiptLineReference)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestLineReference))>  _
Public Class LineReferenceType
    
    Private _LineId As LineIdType
    
    Private _Uuid As UuidType
    
    Private _LineStatusCode As LineStatusCodeType
    
    Private _DocumentReference As DocumentReferenceType
    
    ''' <summary>
    ''' The one required member of a line reference. Uuid, LineStatusCode and DocumentReference may
    ''' be left as Nothing and are then not written.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("LineID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property LineId() As LineIdType
        Get
            Return Me._LineId
        End Get
        Set
            Me._LineId = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("UUID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Uuid() As UuidType
        Get
            Return Me._Uuid
        End Get
        Set
            Me._Uuid = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("LineStatusCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property LineStatusCode() As LineStatusCodeType
        Get
            Return Me._LineStatusCode
        End Get
        Set
            Me._LineStatusCode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Here DocumentReference is a single object rather than the collection used on
    ''' InvoiceLineType, so it can appear at most once per line reference.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DocumentReference")>  _
    Public Property DocumentReference() As DocumentReferenceType
        Get
            Return Me._DocumentReference
        End Get
        Set
            Me._DocumentReference = value
        End Set
    End Property
End Class

''' <summary>
''' XmlRoot lets this type be serialized as a document on its own, with BillingReference as the root
''' element in the aggregate namespace. Inside an invoice line, the element name comes from that
''' line's XmlElement attribute instead.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("BillingReferenceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("BillingReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class BillingReferenceType
    
    ''' <summary>
    ''' Seven optional DocumentReferenceType fields, each written under its own element name.
    ''' Nothing in this class limits how many are set at once; every non-null one is written.
    ''' </summary>
    Private _InvoiceDocumentReference As DocumentReferenceType
    
    Private _SelfBilledInvoiceDocumentReference As DocumentReferenceType
    
    Private _CreditNoteDocumentReference As DocumentReferenceType
    
    Private _SelfBilledCreditNoteDocumentReference As DocumentReferenceType
    
    Private _DebitNoteDocumentReference As DocumentReferenceType
    
    Private _ReminderDocumentReference As DocumentReferenceType
    
    Private _AdditionalDocumentReference As DocumentReferenceType
    
    ''' <summary>
    ''' Unlike InvoiceLineType, this collection has no inline initializer. It is created in the
    ''' constructor, so Specified and the serializer see a non-null collection only on objects built
    ''' through New.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _billingReferenceLine As Collection(Of BillingReferenceLineType)
    
    <System.Xml.Serialization.XmlElementAttribute("InvoiceDocumentReference")>  _
    Public Property InvoiceDocumentReference() As DocumentReferenceType
        Get
            Return Me._InvoiceDocumentReference
        End Get
        Set
            Me._InvoiceDocumentReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("SelfBilledInvoiceDocumentReference")>  _
    Public Property SelfBilledInvoiceDocumentReference() As DocumentReferenceType
        Get
            Return Me._SelfBilledInvoiceDocumentReference
        End Get
        Set
            Me._SelfBilledInvoiceDocumentReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("CreditNoteDocumentReference")>  _
    Public Property CreditNoteDocumentReference() As DocumentReferenceType
        Get
            Return Me._CreditNoteDocumentReference
        End Get
        Set
            Me._CreditNoteDocumentReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("SelfBilledCreditNoteDocumentReference")>  _
    Public Property SelfBilledCreditNoteDocumentReference() As DocumentReferenceType
        Get
            Return Me._SelfBilledCreditNoteDocumentReference
        End Get
        Set
            Me._SelfBilledCreditNoteDocumentReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("DebitNoteDocumentReference")>  _
    Public Property DebitNoteDocumentReference() As DocumentReferenceType
        Get
            Return Me._DebitNoteDocumentReference
        End Get
        Set
            Me._DebitNoteDocumentReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("ReminderDocumentReference")>  _
    Public Property ReminderDocumentReference() As DocumentReferenceType
        Get
            Return Me._ReminderDocumentReference
        End Get
        Set
            Me._ReminderDocumentReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("AdditionalDocumentReference")>  _
    Public Property AdditionalDocumentReference() As DocumentReferenceType
        Get
            Return Me._AdditionalDocumentReference
        End Get
        Set
            Me._AdditionalDocumentReference = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("BillingReferenceLine")>  _
    Public Property BillingReferenceLine() As Collection(Of BillingReferenceLineType)
        Get
            Return Me._billingReferenceLine
        End Get
        Private Set
            Me._billingReferenceLine = value
        End Set
    End Property
    
    ''' <summary>
    ''' Safe to call Count here only because the constructor always assigns the collection, and the
    ''' private setter keeps outside code from replacing it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property BillingReferenceLineSpecified() As Boolean
        Get
            Return (Me.BillingReferenceLine.Count <> 0)
        End Get
    End Property
    
    ''' <summary>
    ''' The serializer builds objects through this public parameterless constructor. The base
    ''' constructor runs first, and then the collection is created, so every instance the serializer
    ''' fills already has an empty list to append BillingReferenceLine elements to.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._billingReferenceLine = New Collection(Of BillingReferenceLineType)()
    End Sub
End Class

''' <summary>
''' Also marked XmlRoot, so a single billing reference line can be serialized or read as its own
''' document.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("BillingReferenceLineType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("BillingReferenceLine", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class BillingReferenceLineType
    
    Private _Id As IdType
    
    Private _Amount As AmountType
    
    ''' <summary>
    ''' Same construction pattern as BillingReferenceType: the field is declared here and filled by
    ''' the constructor below.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _allowanceCharge As Collection(Of AllowanceChargeType)
    
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("Amount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Amount() As AmountType
        Get
            Return Me._Amount
        End Get
        Set
            Me._Amount = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("AllowanceCharge")>  _
    Public Property AllowanceCharge() As Collection(Of AllowanceChargeType)
        Get
            Return Me._allowanceCharge
        End Get
        Private Set
            Me._allowanceCharge = value
        End Set
    End Property
    
    ''' <summary>
    ''' Follows the same rule as the other Specified flags: the AllowanceCharge elements of this
    ''' billing line are written only when the collection holds at least one entry.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property AllowanceChargeSpecified() As Boolean
        Get
            Return (Me.AllowanceCharge.Count <> 0)
        End Get
    End Property
    
    ''' <summary>
    ''' Creates the collection before any use, so AllowanceChargeSpecified and the serializer's
    ''' appends both find a non-null collection.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._allowanceCharge = New Collection(Of AllowanceChargeType)()
    End Sub
End Class

''' <summary>
''' Groups pricing data for one invoice line and can be a standalone XML root named
''' PricingReference. It holds one optional OriginalItemLocationQuantity and any number of
''' alternative prices.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("PricingReferenceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("PricingReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class PricingReferenceType
    
    Private _OriginalItemLocationQuantity As ItemLocationQuantityType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _alternativeConditionPrice As Collection(Of PriceType)
    
    <System.Xml.Serialization.XmlElementAttribute("OriginalItemLocationQuantity")>  _
    Public Property OriginalItemLocationQuantity() As ItemLocationQuantityType
        Get
            Return Me._OriginalItemLocationQuantity
        End Get
        Set
            Me._OriginalItemLocationQuantity = value
        End Set
    End Property
    
    ''' <summary>
    ''' Uses PriceType, the same type as InvoiceLineType.Price. Entries here are written as
    ''' AlternativeConditionPrice elements, not Price, so the element name comes from this property
    ''' rather than from the type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AlternativeConditionPrice")>  _
    Public Property AlternativeConditionPrice() As Collection(Of PriceType)
        Get
            Return Me._alternativeConditionPrice
        End Get
        Private Set
            Me._alternativeConditionPrice = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property AlternativeConditionPriceSpecified() As Boolean
        Get
            Return (Me.AlternativeConditionPrice.Count <> 0)
        End Get
    End Property
    
    ''' <summary>
    ''' Creates the alternative-price collection so that AlternativeConditionPriceSpecified can read
    ''' Count, and so that deserialization appends to an existing list rather than needing a setter.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._alternativeConditionPrice = New Collection(Of PriceType)()
    End Sub
End Class
