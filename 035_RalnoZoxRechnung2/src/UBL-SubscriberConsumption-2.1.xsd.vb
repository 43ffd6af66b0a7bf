''' <summary>
''' Represents one StatementLine in the UBL common aggregate namespace as a plain object that
''' XmlSerializer fills from XML and writes back. Single-valued elements live in private fields
''' behind properties, and any left as Nothing are omitted when writing. Each repeatable element
''' (notes, payment terms, invoice periods, billing and document references, allowance charges,
''' collected payments) sits in a collection created with the object. These collections have a
''' private setter and are paired with a read-only Specified property that reports whether the
''' collection holds items. Only ID is marked Required, and that mark matters only to
''' DataAnnotations validation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("StatementLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("StatementLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class StatementLineType

    Private _Id As IdType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As New System.Collections.ObjectModel.Collection(Of NoteType)

    Private _Uuid As UuidType

    ''' <summary>
    ''' Each field here is stored and serialized on its own; the class never works out a balance
    ''' from the indicator or from the debit and credit amounts.
    ''' </summary>
    Private _BalanceBroughtForwardIndicator As BalanceBroughtForwardIndicatorType

    Private _DebitLineAmount As DebitLineAmountType

    Private _CreditLineAmount As CreditLineAmountType

    Private _BalanceAmount As BalanceAmountType

    Private _PaymentPurposeCode As PaymentPurposeCodeType

    Private _PaymentMeans As PaymentMeansType

    ''' <summary>
    ''' Like the other collection fields, this one is created at construction so its property can
    ''' hand out a live, non-null collection. Serialization goes through the public PaymentTerms
    ''' property, not this field.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _paymentTerms As New System.Collections.ObjectModel.Collection(Of PaymentTermsType)

    ''' <summary>
    ''' Three fields share CustomerPartyType and two share SupplierPartyType, and only the element
    ''' names on their properties tell the roles apart. Swapping assignments between them changes
    ''' the meaning of the output with no type error.
    ''' </summary>
    Private _BuyerCustomerParty As CustomerPartyType

    Private _SellerSupplierParty As SupplierPartyType

    Private _OriginatorCustomerParty As CustomerPartyType

    Private _AccountingCustomerParty As CustomerPartyType

    Private _AccountingSupplierParty As SupplierPartyType

    ''' <summary>
    ''' The payee is a bare PartyType, without the customer or supplier wrapper the roles above use.
    ''' </summary>
    Private _PayeeParty As PartyType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _invoicePeriod As New System.Collections.ObjectModel.Collection(Of PeriodType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _billingReference As New System.Collections.ObjectModel.Collection(Of BillingReferenceType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _documentReference As New System.Collections.ObjectModel.Collection(Of DocumentReferenceType)

    Private _ExchangeRate As ExchangeRateType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _allowanceCharge As New System.Collections.ObjectModel.Collection(Of AllowanceChargeType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _collectedPayment As New System.Collections.ObjectModel.Collection(Of PaymentType)

    ''' <summary>
    ''' An absent ID element leaves Id as Nothing after deserialization, with no error. The Required
    ''' mark is reported only when the object goes through a DataAnnotations Validator, and
    ''' AllowEmptyStrings does not apply because IdType is not a String.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the collection created with the object. Outside code can add or remove
    ''' notes, but the Private setter stops it from swapping in a different collection.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note() As System.Collections.ObjectModel.Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set
            Me._note = value
        End Set
    End Property

    ''' <summary>
    ''' The count is read fresh on every call, so adding a note makes the element appear on the next
    ''' serialization with no flag to set.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("UUID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Uuid() As UuidType
        Get
            Return Me._Uuid
        End Get
        Set
            Me._Uuid = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("BalanceBroughtForwardIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property BalanceBroughtForwardIndicator() As BalanceBroughtForwardIndicatorType
        Get
            Return Me._BalanceBroughtForwardIndicator
        End Get
        Set
            Me._BalanceBroughtForwardIndicator = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DebitLineAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DebitLineAmount() As DebitLineAmountType
        Get
            Return Me._DebitLineAmount
        End Get
        Set
            Me._DebitLineAmount = value
        End Set
    End Property

    ''' <summary>
    ''' Debit and credit amounts are separate optional elements. Either, both or neither may be set,
    ''' because the class checks no combination.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CreditLineAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CreditLineAmount() As CreditLineAmountType
        Get
            Return Me._CreditLineAmount
        End Get
        Set
            Me._CreditLineAmount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("BalanceAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property BalanceAmount() As BalanceAmountType
        Get
            Return Me._BalanceAmount
        End Get
        Set
            Me._BalanceAmount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PaymentPurposeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PaymentPurposeCode() As PaymentPurposeCodeType
        Get
            Return Me._PaymentPurposeCode
        End Get
        Set
            Me._PaymentPurposeCode = value
        End Set
    End Property

    ''' <summary>
    ''' PaymentMeans and the members after it name no namespace, so their elements are read and
    ''' written in the class's CommonAggregateComponents-2 namespace. A PaymentMeans element in the
    ''' basic-components namespace would not bind here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PaymentMeans")>
    Public Property PaymentMeans() As PaymentMeansType
        Get
            Return Me._PaymentMeans
        End Get
        Set
            Me._PaymentMeans = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PaymentTerms")>
    Public Property PaymentTerms() As System.Collections.ObjectModel.Collection(Of PaymentTermsType)
        Get
            Return Me._paymentTerms
        End Get
        Private Set
            Me._paymentTerms = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False for an empty PaymentTerms collection, which tells XmlSerializer to write no
    ''' PaymentTerms element. As a read-only property it is skipped on deserialization.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PaymentTermsSpecified() As Boolean
        Get
            Return Me.PaymentTerms.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("BuyerCustomerParty")>
    Public Property BuyerCustomerParty() As CustomerPartyType
        Get
            Return Me._BuyerCustomerParty
        End Get
        Set
            Me._BuyerCustomerParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SellerSupplierParty")>
    Public Property SellerSupplierParty() As SupplierPartyType
        Get
            Return Me._SellerSupplierParty
        End Get
        Set
            Me._SellerSupplierParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OriginatorCustomerParty")>
    Public Property OriginatorCustomerParty() As CustomerPartyType
        Get
            Return Me._OriginatorCustomerParty
        End Get
        Set
            Me._OriginatorCustomerParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("AccountingCustomerParty")>
    Public Property AccountingCustomerParty() As CustomerPartyType
        Get
            Return Me._AccountingCustomerParty
        End Get
        Set
            Me._AccountingCustomerParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("AccountingSupplierParty")>
    Public Property AccountingSupplierParty() As SupplierPartyType
        Get
            Return Me._AccountingSupplierParty
        End Get
        Set
            Me._AccountingSupplierParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PayeeParty")>
    Public Property PayeeParty() As PartyType
        Get
            Return Me._PayeeParty
        End Get
        Set
            Me._PayeeParty = value
        End Set
    End Property

    ''' <summary>
    ''' Each InvoicePeriod element read from XML is added to this collection in document order, so
    ''' several periods on one line keep their sequence.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InvoicePeriod")>
    Public Property InvoicePeriod() As System.Collections.ObjectModel.Collection(Of PeriodType)
        Get
            Return Me._invoicePeriod
        End Get
        Private Set
            Me._invoicePeriod = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property InvoicePeriodSpecified() As Boolean
        Get
            Return Me.InvoicePeriod.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' BillingReference and DocumentReference are separate lists. An item added to one never shows
    ''' up in the other, and each has its own Specified check.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BillingReference")>
    Public Property BillingReference() As System.Collections.ObjectModel.Collection(Of BillingReferenceType)
        Get
            Return Me._billingReference
        End Get
        Private Set
            Me._billingReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property BillingReferenceSpecified() As Boolean
        Get
            Return Me.BillingReference.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DocumentReference")>
    Public Property DocumentReference() As System.Collections.ObjectModel.Collection(Of DocumentReferenceType)
        Get
            Return Me._documentReference
        End Get
        Private Set
            Me._documentReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DocumentReferenceSpecified() As Boolean
        Get
            Return Me.DocumentReference.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' A single optional rate; when it is Nothing, no ExchangeRate element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ExchangeRate")>
    Public Property ExchangeRate() As ExchangeRateType
        Get
            Return Me._ExchangeRate
        End Get
        Set
            Me._ExchangeRate = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the allowances and charges of this line alone. Nothing in the class sums them or
    ''' applies them to DebitLineAmount, CreditLineAmount or BalanceAmount.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AllowanceCharge")>
    Public Property AllowanceCharge() As System.Collections.ObjectModel.Collection(Of AllowanceChargeType)
        Get
            Return Me._allowanceCharge
        End Get
        Private Set
            Me._allowanceCharge = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AllowanceChargeSpecified() As Boolean
        Get
            Return Me.AllowanceCharge.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CollectedPayment")>
    Public Property CollectedPayment() As System.Collections.ObjectModel.Collection(Of PaymentType)
        Get
            Return Me._collectedPayment
        End Get
        Private Set
            Me._collectedPayment = value
        End Set
    End Property

    ''' <summary>
    ''' When the collection is empty the count check returns False, and XmlSerializer leaves out
    ''' every CollectedPayment element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property CollectedPaymentSpecified() As Boolean
        Get
            Return Me.CollectedPayment.Count <> 0
        End Get
    End Property

End Class
