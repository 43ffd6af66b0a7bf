' Holds one reminder line of a UBL document as an object graph that
' System.Xml.Serialization.XmlSerializer maps to and from a ReminderLine element. Each single
' child element is a property over a private field, which stays Nothing until assigned. Each
' repeating child is a Collection created along with the object, so callers add items rather than
' assign a list. For each collection, a read-only XxxSpecified property tells the serializer
' whether to write that element. Only Id has a DataAnnotations Required check, and that check runs
' only when a Validator is called, not while serializing.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel
Imports System.Xml

''' <summary>
''' XmlType names this type when it appears as a child element, and XmlRoot names it when it is the
''' top element of a document; both use the CommonAggregateComponents namespace. DebuggerStepThrough
''' makes the debugger step over these accessors.
''' </summary>
<DebuggerStepThrough(), DesignerCategory("code"), XmlType("ReminderLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), XmlRoot("ReminderLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
Public Class ReminderLineType


    Private _Id As IdType

    <XmlIgnore()> _
    Private _note As New Collection(Of NoteType)

    Private _Uuid As UuidType

    Private _BalanceBroughtForwardIndicator As BalanceBroughtForwardIndicatorType

    Private _DebitLineAmount As DebitLineAmountType

    Private _CreditLineAmount As CreditLineAmountType

    Private _AccountingCostCode As AccountingCostCodeType

    Private _AccountingCost As AccountingCostType

    Private _PenaltySurchargePercent As PenaltySurchargePercentType

    Private _Amount As AmountType

    Private _PaymentPurposeCode As PaymentPurposeCodeType

    <XmlIgnore()> _
    Private _reminderPeriod As New Collection(Of PeriodType)

    <XmlIgnore()> _
    Private _billingReference As New Collection(Of BillingReferenceType)

    Private _ExchangeRate As ExchangeRateType

    ''' <summary>
    ''' XmlSerializer writes elements in the order the properties are declared, so moving a property
    ''' changes the output order. Validator reports Id only when it is Nothing; AllowEmptyStrings
    ''' does nothing here because IdType is not String. Serializing does not check Required, so a
    ''' missing Id only means no ID element is written.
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
            ' When the list is empty, for example after Note.Clear(), this returns False and the
            ' serializer writes no Note element; since it has no setter, reading a document never
            ' sets it.
            Return Me.Note.Count <> 0
        End Get
    End Property


    ''' <summary>
    ''' The property is named Uuid, but the element on the wire is spelled UUID.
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


    <XmlElement("BalanceBroughtForwardIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property BalanceBroughtForwardIndicator() As BalanceBroughtForwardIndicatorType
        Get
            Return Me._BalanceBroughtForwardIndicator
        End Get
        Set
            Me._BalanceBroughtForwardIndicator = value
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


    <XmlElement("AccountingCostCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property AccountingCostCode() As AccountingCostCodeType
        Get
            Return Me._AccountingCostCode
        End Get
        Set
            Me._AccountingCostCode = value
        End Set
    End Property


    <XmlElement("AccountingCost", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property AccountingCost() As AccountingCostType
        Get
            Return Me._AccountingCost
        End Get
        Set
            Me._AccountingCost = value
        End Set
    End Property


    <XmlElement("PenaltySurchargePercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PenaltySurchargePercent() As PenaltySurchargePercentType
        Get
            Return Me._PenaltySurchargePercent
        End Get
        Set
            Me._PenaltySurchargePercent = value
        End Set
    End Property


    <XmlElement("Amount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Amount() As AmountType
        Get
            Return Me._Amount
        End Get
        Set
            Me._Amount = value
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


    ''' <summary>
    ''' This element has no Namespace, so ReminderPeriod elements take the CommonAggregateComponents
    ''' namespace of the containing type, unlike the CommonBasicComponents elements above.
    ''' </summary>
    <XmlElement("ReminderPeriod")> _
    Public Property ReminderPeriod() As Collection(Of PeriodType)
        Get
            Return Me._reminderPeriod
        End Get
        Private Set
            Me._reminderPeriod = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property ReminderPeriodSpecified() As Boolean
        Get
            ' False when the list has no items, so an empty list produces no ReminderPeriod
            ' element.
            Return Me.ReminderPeriod.Count <> 0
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
            ' Follows the same Count test as the other Specified flags: with zero BillingReference
            ' items, no element is written.
            Return Me.BillingReference.Count <> 0
        End Get
    End Property


    ''' <summary>
    ''' A single optional child in the aggregate namespace; if it is Nothing, no ExchangeRate
    ''' element is written.
    ''' </summary>
    <XmlElement("ExchangeRate")> _
    Public Property ExchangeRate() As ExchangeRateType
        Get
            Return Me._ExchangeRate
        End Get
        Set
            Me._ExchangeRate = value
        End Set
    End Property

End Class
