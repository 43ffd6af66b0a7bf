' Maps one debit note line in the UBL common aggregate namespace to and from XML through
' XmlSerializer. Single-valued parts are plain get/set properties. Each stays Nothing until
' assigned. Each repeating part is a collection that the constructor creates and exposes with a
' private setter, so the serializer fills it by adding to the existing instance. Each collection
' has a read-only ...Specified companion that the serializer consults, and it returns False for an
' empty collection, so an empty list writes no element. Lines nest through SubDebitNoteLine, which
' holds more instances of this same type.
Option Strict Off
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization



''' <summary>
''' The XmlInclude entries register DebitNoteLine and SubDebitNoteLine with the serializer.
''' Instances of them can then be written and read wherever this type is declared, marked with an
''' xsi:type attribute. Members that give no Namespace of their own take the
''' CommonAggregateComponents-2 namespace named here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("DebitNoteLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DebitNoteLine)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SubDebitNoteLine))>  _
Public Class DebitNoteLineType
	
	''' <summary>
	''' Scalar fields stay Nothing until assigned. XmlSerializer omits an element whose value is
	''' Nothing rather than writing it empty.
	''' </summary>
	Private _Id As IdType
	
	Private _Uuid As UuidType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _note As Collection(Of NoteType)
	
	Private _DebitedQuantity As DebitedQuantityType
	
	Private _LineExtensionAmount As LineExtensionAmountType
	
	Private _TaxPointDate As TaxPointDateType
	
	Private _AccountingCostCode As AccountingCostCodeType
	
	Private _AccountingCost As AccountingCostType
	
	Private _PaymentPurposeCode As PaymentPurposeCodeType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _discrepancyResponse As Collection(Of ResponseType)
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _despatchLineReference As Collection(Of LineReferenceType)
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _receiptLineReference As Collection(Of LineReferenceType)
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _billingReference As Collection(Of BillingReferenceType)
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _documentReference As Collection(Of DocumentReferenceType)
	
	Private _PricingReference As PricingReferenceType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _delivery As Collection(Of DeliveryType)
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _taxTotal As Collection(Of TaxTotalType)
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _allowanceCharge As Collection(Of AllowanceChargeType)
	
	Private _Item As ItemType
	
	Private _Price As PriceType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _subDebitNoteLine As Collection(Of DebitNoteLineType)
	
	''' <summary>
	''' Only DataAnnotations validation reads Required, not XmlSerializer. A line whose Id is
	''' Nothing still serializes, just without an ID element, and a validator rejects it.
	''' AllowEmptyStrings does not apply because the value is an IdType object, not a string.
	''' </summary>
	<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
	 System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property Id() As IdType
		Get
			Return Me._Id
		End Get
		Set
			Me._Id = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("UUID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property Uuid() As UuidType
		Get
			Return Me._Uuid
		End Get
		Set
			Me._Uuid = value
		End Set
	End Property
	
	''' <summary>
	''' On reading, the serializer calls this getter and adds each Note element to the returned
	''' collection. Because the setter is private, callers also add, remove or clear items rather
	''' than replace the list.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property Note() As Collection(Of NoteType)
		Get
			Return Me._note
		End Get
		Private Set
			Me._note = value
		End Set
	End Property
	
	''' <summary>
	''' XmlSerializer looks for a property named after a member plus Specified and skips that member
	''' when it is False. With zero notes, no Note element is written. XmlIgnore keeps the flag
	''' itself out of the XML. The flag relies on the constructor having created the collection,
	''' since Count on Nothing would throw.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property NoteSpecified() As Boolean
		Get
			Return Me.Note.Count <> 0
		End Get
	End Property
	
	''' <summary>
	''' The constructor creates all ten collections up front. This lets every Specified property
	''' call Count without a null check and lets the serializer append to them while reading. The
	''' scalar fields are left Nothing.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._note = New Collection(Of NoteType)()
		Me._discrepancyResponse = New Collection(Of ResponseType)()
		Me._despatchLineReference = New Collection(Of LineReferenceType)()
		Me._receiptLineReference = New Collection(Of LineReferenceType)()
		Me._billingReference = New Collection(Of BillingReferenceType)()
		Me._documentReference = New Collection(Of DocumentReferenceType)()
		Me._delivery = New Collection(Of DeliveryType)()
		Me._taxTotal = New Collection(Of TaxTotalType)()
		Me._allowanceCharge = New Collection(Of AllowanceChargeType)()
		Me._subDebitNoteLine = New Collection(Of DebitNoteLineType)()
	End Sub
	
	''' <summary>
	''' DebitedQuantity is optional. It carries no Required attribute, so validation accepts Nothing
	''' here.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("DebitedQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property DebitedQuantity() As DebitedQuantityType
		Get
			Return Me._DebitedQuantity
		End Get
		Set
			Me._DebitedQuantity = value
		End Set
	End Property
	
	''' <summary>
	''' LineExtensionAmount is one of the two Required members, alongside Id. As with Id, only a
	''' DataAnnotations validator enforces it.
	''' </summary>
	<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
	 System.Xml.Serialization.XmlElementAttribute("LineExtensionAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property LineExtensionAmount() As LineExtensionAmountType
		Get
			Return Me._LineExtensionAmount
		End Get
		Set
			Me._LineExtensionAmount = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("TaxPointDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property TaxPointDate() As TaxPointDateType
		Get
			Return Me._TaxPointDate
		End Get
		Set
			Me._TaxPointDate = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("AccountingCostCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property AccountingCostCode() As AccountingCostCodeType
		Get
			Return Me._AccountingCostCode
		End Get
		Set
			Me._AccountingCostCode = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("AccountingCost", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property AccountingCost() As AccountingCostType
		Get
			Return Me._AccountingCost
		End Get
		Set
			Me._AccountingCost = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("PaymentPurposeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property PaymentPurposeCode() As PaymentPurposeCodeType
		Get
			Return Me._PaymentPurposeCode
		End Get
		Set
			Me._PaymentPurposeCode = value
		End Set
	End Property
	
	''' <summary>
	''' No Namespace is given here. DiscrepancyResponse and the other aggregate elements below are
	''' therefore written in the class's CommonAggregateComponents-2 namespace, not the
	''' basic-components namespace used by the members above.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("DiscrepancyResponse")>  _
	Public Property DiscrepancyResponse() As Collection(Of ResponseType)
		Get
			Return Me._discrepancyResponse
		End Get
		Private Set
			Me._discrepancyResponse = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property DiscrepancyResponseSpecified() As Boolean
		Get
			Return Me.DiscrepancyResponse.Count <> 0
		End Get
	End Property
	
	''' <summary>
	''' DespatchLineReference and ReceiptLineReference share LineReferenceType but are separate
	''' collections. The element name alone decides which one an item read from XML lands in.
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
			Return Me.DespatchLineReference.Count <> 0
		End Get
	End Property
	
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
			Return Me.ReceiptLineReference.Count <> 0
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
			Return Me.BillingReference.Count <> 0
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
			Return Me.DocumentReference.Count <> 0
		End Get
	End Property
	
	''' <summary>
	''' PricingReference is single-valued. Unlike the collections, it needs no Specified flag,
	''' because a Nothing value is simply omitted.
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
			Return Me.Delivery.Count <> 0
		End Get
	End Property
	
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
			Return Me.TaxTotal.Count <> 0
		End Get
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
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property AllowanceChargeSpecified() As Boolean
		Get
			Return Me.AllowanceCharge.Count <> 0
		End Get
	End Property
	
	''' <summary>
	''' Item and Price have no Required attribute, so a line without them passes DataAnnotations
	''' validation.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("Item")>  _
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
	
	''' <summary>
	''' Nested lines use this same type, so a line can contain lines to any depth, and serialization
	''' descends through each level. Each nested line gets its own empty collections from its own
	''' constructor.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("SubDebitNoteLine")>  _
	Public Property SubDebitNoteLine() As Collection(Of DebitNoteLineType)
		Get
			Return Me._subDebitNoteLine
		End Get
		Private Set
			Me._subDebitNoteLine = value
		End Set
	End Property
	
	''' <summary>
	''' This flag checks only the immediate level. A line with one child reports True from Count = 1
	''' whether or not that child has children of its own, and the child's own flag governs the next
	''' level down.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property SubDebitNoteLineSpecified() As Boolean
		Get
			Return Me.SubDebitNoteLine.Count <> 0
		End Get
	End Property
End Class
