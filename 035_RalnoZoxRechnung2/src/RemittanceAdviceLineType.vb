' Holds one line of a UBL remittance advice as an object graph that XmlSerializer reads from and
' writes to a RemittanceAdviceLine element. Single values and party blocks are plain properties
' that stay Nothing until set, and Nothing is left out of the output. The four repeating children
' (notes, invoice periods, billing references, document references) are lists created with the
' object; each has a read-only Specified flag that leaves an empty list out of the output. The ID
' element is the only member that carries a Required check.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel
Imports System.Xml

''' <summary>
''' The XmlType and XmlRoot namespace decides which element name and namespace the serializer
''' accepts when this line is read on its own or as a child of another element.
''' </summary>
<DebuggerStepThrough(), DesignerCategory("code"), XmlType("RemittanceAdviceLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), XmlRoot("RemittanceAdviceLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
Public Class RemittanceAdviceLineType


    Private _Id As IdType

    <XmlIgnore()> _
    Private _note As New Collection(Of NoteType)

    Private _Uuid As UuidType

    Private _DebitLineAmount As DebitLineAmountType

    Private _CreditLineAmount As CreditLineAmountType

    Private _BalanceAmount As BalanceAmountType

    Private _PaymentPurposeCode As PaymentPurposeCodeType

    Private _InvoicingPartyReference As InvoicingPartyReferenceType

    Private _AccountingSupplierParty As SupplierPartyType

    Private _AccountingCustomerParty As CustomerPartyType

    Private _BuyerCustomerParty As CustomerPartyType

    Private _SellerSupplierParty As SupplierPartyType

    Private _OriginatorCustomerParty As CustomerPartyType

    Private _PayeeParty As PartyType

    <XmlIgnore()> _
    Private _invoicePeriod As New Collection(Of PeriodType)

    <XmlIgnore()> _
    Private _billingReference As New Collection(Of BillingReferenceType)

    <XmlIgnore()> _
    Private _documentReference As New Collection(Of DocumentReferenceType)

    Private _ExchangeRate As ExchangeRateType

    ''' <summary>
    ''' XmlSerializer keeps the declaration order below when writing, so moving a property moves its
    ''' element in the output. Required makes Validator fail only when Id is Nothing; the serializer
    ''' ignores it.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), XmlElement("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property


    ''' <summary>
    ''' The getter always returns the list created with the instance, because the private setter is
    ''' the only way to swap it.
    ''' </summary>
    <XmlElement("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Note() As Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set
            Me._note = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            ' Decides whether Note elements are written: one item gives True, zero gives False and
            ' no Note element.
            Return Me.Note.Count <> 0
        End Get
    End Property


    ''' <summary>
    ''' Note comes before UUID here, while the element is spelled UUID in the basic components
    ''' namespace.
    ''' </summary>
    <XmlElement("UUID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Uuid() As UuidType
        Get
            Return Me._Uuid
        End Get
        Set
            Me._Uuid = value
        End Set
    End Property


    <XmlElement("DebitLineAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property DebitLineAmount() As DebitLineAmountType
        Get
            Return Me._DebitLineAmount
        End Get
        Set
            Me._DebitLineAmount = value
        End Set
    End Property


    <XmlElement("CreditLineAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property CreditLineAmount() As CreditLineAmountType
        Get
            Return Me._CreditLineAmount
        End Get
        Set
            Me._CreditLineAmount = value
        End Set
    End Property


    ''' <summary>
    ''' BalanceAmount sits beside DebitLineAmount and CreditLineAmount, and each is its own optional
    ''' element; nothing in this class calculates one from the others or checks them against each
    ''' other.
    ''' </summary>
    <XmlElement("BalanceAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property BalanceAmount() As BalanceAmountType
        Get
            Return Me._BalanceAmount
        End Get
        Set
            Me._BalanceAmount = value
        End Set
    End Property


    <XmlElement("PaymentPurposeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PaymentPurposeCode() As PaymentPurposeCodeType
        Get
            Return Me._PaymentPurposeCode
        End Get
        Set
            Me._PaymentPurposeCode = value
        End Set
    End Property


    <XmlElement("InvoicingPartyReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property InvoicingPartyReference() As InvoicingPartyReferenceType
        Get
            Return Me._InvoicingPartyReference
        End Get
        Set
            Me._InvoicingPartyReference = value
        End Set
    End Property


    ''' <summary>
    ''' AccountingSupplierParty and SellerSupplierParty share SupplierPartyType. With no Namespace
    ''' given, they go in the aggregate namespace, and only the element name tells them apart in the
    ''' XML.
    ''' </summary>
    <XmlElement("AccountingSupplierParty")> _
    Public Property AccountingSupplierParty() As SupplierPartyType
        Get
            Return Me._AccountingSupplierParty
        End Get
        Set
            Me._AccountingSupplierParty = value
        End Set
    End Property


    ''' <summary>
    ''' AccountingCustomerParty, BuyerCustomerParty and OriginatorCustomerParty all use
    ''' CustomerPartyType. Copying one object into two of them makes the serializer write the same
    ''' data under both element names.
    ''' </summary>
    <XmlElement("AccountingCustomerParty")> _
    Public Property AccountingCustomerParty() As CustomerPartyType
        Get
            Return Me._AccountingCustomerParty
        End Get
        Set
            Me._AccountingCustomerParty = value
        End Set
    End Property


    <XmlElement("BuyerCustomerParty")> _
    Public Property BuyerCustomerParty() As CustomerPartyType
        Get
            Return Me._BuyerCustomerParty
        End Get
        Set
            Me._BuyerCustomerParty = value
        End Set
    End Property


    <XmlElement("SellerSupplierParty")> _
    Public Property SellerSupplierParty() As SupplierPartyType
        Get
            Return Me._SellerSupplierParty
        End Get
        Set
            Me._SellerSupplierParty = value
        End Set
    End Property


    <XmlElement("OriginatorCustomerParty")> _
    Public Property OriginatorCustomerParty() As CustomerPartyType
        Get
            Return Me._OriginatorCustomerParty
        End Get
        Set
            Me._OriginatorCustomerParty = value
        End Set
    End Property


    ''' <summary>
    ''' The payee uses the general PartyType, not a supplier or customer wrapper.
    ''' </summary>
    <XmlElement("PayeeParty")> _
    Public Property PayeeParty() As PartyType
        Get
            Return Me._PayeeParty
        End Get
        Set
            Me._PayeeParty = value
        End Set
    End Property


    ''' <summary>
    ''' A collection of periods: a line can carry several InvoicePeriod elements, written in list
    ''' order.
    ''' </summary>
    <XmlElement("InvoicePeriod")> _
    Public Property InvoicePeriod() As Collection(Of PeriodType)
        Get
            Return Me._invoicePeriod
        End Get
        Private Set
            Me._invoicePeriod = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property InvoicePeriodSpecified() As Boolean
        Get
            ' Returns False for an empty InvoicePeriod list, so no element is written.
            Return Me.InvoicePeriod.Count <> 0
        End Get
    End Property


    <XmlElement("BillingReference")> _
    Public Property BillingReference() As Collection(Of BillingReferenceType)
        Get
            Return Me._billingReference
        End Get
        Private Set
            Me._billingReference = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property BillingReferenceSpecified() As Boolean
        Get
            ' Leaves out BillingReference elements when the list has no items.
            Return Me.BillingReference.Count <> 0
        End Get
    End Property


    ''' <summary>
    ''' The getter returns the live list, so changes to it show up directly the next time the object
    ''' is serialized.
    ''' </summary>
    <XmlElement("DocumentReference")> _
    Public Property DocumentReference() As Collection(Of DocumentReferenceType)
        Get
            Return Me._documentReference
        End Get
        Private Set
            Me._documentReference = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property DocumentReferenceSpecified() As Boolean
        Get
            ' Checks Count on the same list the getter returns; it is False when no
            ' DocumentReference items were added or read.
            Return Me.DocumentReference.Count <> 0
        End Get
    End Property


    <XmlElement("ExchangeRate")> _
    Public Property ExchangeRate() As ExchangeRateType
        Get
            ' Nothing here means the line is written without an ExchangeRate element.
            Return Me._ExchangeRate
        End Get
        Set
            Me._ExchangeRate = value
        End Set
    End Property

End Class
