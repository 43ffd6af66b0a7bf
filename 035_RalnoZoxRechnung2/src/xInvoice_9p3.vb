' XmlSerializer maps these classes to and from the UBL elements PaymentMeans, CreditAccount,
' PaymentMandate and Clause. Each simple value lives in its own typed wrapper in the
' CommonBasicComponents-2 namespace. Elements whose attribute gives no namespace fall back to the
' namespace of the enclosing type. Repeating elements are kept in collections that the constructor
' creates, so they are never Nothing, and each is paired with a read-only *Specified flag that
' stops the serializer from writing empty lists. The classes hold only state; reading, writing and
' validation are left to callers.
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations
Imports System.Xml
Imports System.Collections.ObjectModel

''' <summary>
''' One payment method on an invoice. No XmlElement sets an Order, so XmlSerializer writes the child
''' elements in the order reflection lists the properties, and a schema sequence depends on that.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("PaymentMeansType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("PaymentMeans", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class PaymentMeansType

    Private _Id As IdType

    Private _PaymentMeansCode As PaymentMeansCodeType

    Private _PaymentDueDate As PaymentDueDateType

    Private _PaymentChannelCode As PaymentChannelCodeType

    Private _InstructionId As InstructionIdType

    ''' <summary>
    ''' XmlIgnore on these private backing lists has no effect on XML, because XmlSerializer looks
    ''' only at public members. The lists are reached through the public properties below.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _instructionNote As Collection(Of InstructionNoteType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _paymentId As Collection(Of PaymentIdType)

    Private _CardAccount As CardAccountType

    Private _PayerFinancialAccount As FinancialAccountType

    Private _PayeeFinancialAccount As FinancialAccountType

    Private _CreditAccount As CreditAccountType

    Private _PaymentMandate As PaymentMandateType

    Private _TradeFinancing As TradeFinancingType

    ''' <summary>
    ''' A field left as Nothing is not written at all, so an ID element only appears when a value
    ''' has been assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Id As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' AllowEmptyStrings:=true means a DataAnnotations Validator rejects only a missing value, not
    ''' an empty one. XmlSerializer itself never checks this attribute, so a Nothing value simply
    ''' drops the element from the output.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("PaymentMeansCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property PaymentMeansCode As PaymentMeansCodeType
        Get
            Return Me._PaymentMeansCode
        End Get
        Set
            Me._PaymentMeansCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PaymentDueDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property PaymentDueDate As PaymentDueDateType
        Get
            Return Me._PaymentDueDate
        End Get
        Set
            Me._PaymentDueDate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PaymentChannelCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property PaymentChannelCode As PaymentChannelCodeType
        Get
            Return Me._PaymentChannelCode
        End Get
        Set
            Me._PaymentChannelCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("InstructionID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property InstructionId As InstructionIdType
        Get
            Return Me._InstructionId
        End Get
        Set
            Me._InstructionId = value
        End Set
    End Property

    ''' <summary>
    ''' The setter is private, so callers add notes to the existing list. On deserialization
    ''' XmlSerializer fills a get-only collection through its getter, one Add per InstructionNote
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InstructionNote", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property InstructionNote As Collection(Of InstructionNoteType)
        Get
            Return Me._instructionNote
        End Get
        Private Set
            Me._instructionNote = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer reads a Boolean property named after a member plus "Specified" to decide
    ''' whether to emit that member. Count &lt;&gt; 0 makes an empty list produce no element, and
    ''' two notes produce two InstructionNote elements. It has no setter, so reading XML never
    ''' changes it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property InstructionNoteSpecified As Boolean
        Get
            Return Me.InstructionNote.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both lists must exist before any *Specified getter runs, because those getters call Count
    ''' without a null check.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._instructionNote = New Collection(Of InstructionNoteType)
        Me._paymentId = New Collection(Of PaymentIdType)
    End Sub

    ''' <summary>
    ''' Unlike the other lists, this setter is public, so a whole list can be swapped in. A
    ''' replacement must not be Nothing, because PaymentIdSpecified dereferences it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PaymentID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property PaymentId As Collection(Of PaymentIdType)
        Get
            Return Me._paymentId
        End Get
        Set
            Me._paymentId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property PaymentIdSpecified As Boolean
        Get
            ' This works the same way as InstructionNoteSpecified: for example, a list holding
            ' three PaymentIdType items gives True and three PaymentID elements.
            Return Me.PaymentId.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' No namespace is given here, so the CardAccount element is written in the aggregate namespace
    ''' of PaymentMeansType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CardAccount")>  _
    Public Property CardAccount As CardAccountType
        Get
            Return Me._CardAccount
        End Get
        Set
            Me._CardAccount = value
        End Set
    End Property

    ''' <summary>
    ''' The payer and payee share FinancialAccountType. Only the element name, PayerFinancialAccount
    ''' or PayeeFinancialAccount, tells them apart in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PayerFinancialAccount")>  _
    Public Property PayerFinancialAccount As FinancialAccountType
        Get
            Return Me._PayerFinancialAccount
        End Get
        Set
            Me._PayerFinancialAccount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PayeeFinancialAccount")>  _
    Public Property PayeeFinancialAccount As FinancialAccountType
        Get
            Return Me._PayeeFinancialAccount
        End Get
        Set
            Me._PayeeFinancialAccount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CreditAccount")>  _
    Public Property CreditAccount As CreditAccountType
        Get
            Return Me._CreditAccount
        End Get
        Set
            Me._CreditAccount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PaymentMandate")>  _
    Public Property PaymentMandate As PaymentMandateType
        Get
            Return Me._PaymentMandate
        End Get
        Set
            Me._PaymentMandate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TradeFinancing")>  _
    Public Property TradeFinancing As TradeFinancingType
        Get
            Return Me._TradeFinancing
        End Get
        Set
            Me._TradeFinancing = value
        End Set
    End Property
End Class

''' <summary>
''' A wrapper around a single account identifier, used by PaymentMeansType.CreditAccount. The
''' XmlRoot lets it also be serialized on its own as a CreditAccount document.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("CreditAccountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("CreditAccount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class CreditAccountType

    Private _AccountId As AccountIdType

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' This is the only child, so a CreditAccount with AccountId left as Nothing serializes as an
    ''' empty element.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("AccountID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property AccountId As AccountIdType
        Get
            Return Me._AccountId
        End Get
        Set
            Me._AccountId = value
        End Set
    End Property
End Class

''' <summary>
''' The mandate behind a payment. It can nest a full payer party, a payer account and two periods,
''' besides a list of clauses.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("PaymentMandateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("PaymentMandate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class PaymentMandateType

    Private _Id As IdType

    Private _MandateTypeCode As MandateTypeCodeType

    Private _MaximumPaymentInstructionsNumeric As MaximumPaymentInstructionsNumericType

    Private _MaximumPaidAmount As MaximumPaidAmountType

    Private _SignatureId As SignatureIdType

    ''' <summary>
    ''' PartyType and FinancialAccountType are shared with other aggregates. Setting them here
    ''' embeds a full copy of their element tree inside PaymentMandate.
    ''' </summary>
    Private _PayerParty As PartyType

    Private _PayerFinancialAccount As FinancialAccountType

    ''' <summary>
    ''' ValidityPeriod and PaymentReversalPeriod share PeriodType, so only the element name carries
    ''' the meaning of each period.
    ''' </summary>
    Private _ValidityPeriod As PeriodType

    Private _PaymentReversalPeriod As PeriodType

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _clause As Collection(Of ClauseType)

    <System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Id As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("MandateTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property MandateTypeCode As MandateTypeCodeType
        Get
            Return Me._MandateTypeCode
        End Get
        Set
            Me._MandateTypeCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("MaximumPaymentInstructionsNumeric", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property MaximumPaymentInstructionsNumeric As MaximumPaymentInstructionsNumericType
        Get
            Return Me._MaximumPaymentInstructionsNumeric
        End Get
        Set
            Me._MaximumPaymentInstructionsNumeric = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("MaximumPaidAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property MaximumPaidAmount As MaximumPaidAmountType
        Get
            Return Me._MaximumPaidAmount
        End Get
        Set
            Me._MaximumPaidAmount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SignatureID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property SignatureId As SignatureIdType
        Get
            Return Me._SignatureId
        End Get
        Set
            Me._SignatureId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PayerParty")>  _
    Public Property PayerParty As PartyType
        Get
            Return Me._PayerParty
        End Get
        Set
            Me._PayerParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PayerFinancialAccount")>  _
    Public Property PayerFinancialAccount As FinancialAccountType
        Get
            Return Me._PayerFinancialAccount
        End Get
        Set
            Me._PayerFinancialAccount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ValidityPeriod")>  _
    Public Property ValidityPeriod As PeriodType
        Get
            Return Me._ValidityPeriod
        End Get
        Set
            Me._ValidityPeriod = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PaymentReversalPeriod")>  _
    Public Property PaymentReversalPeriod As PeriodType
        Get
            Return Me._PaymentReversalPeriod
        End Get
        Set
            Me._PaymentReversalPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' Items are serialized as Clause elements in the aggregate namespace. Because of the
    ''' XmlInclude list on ClauseType, an item of an included type is written with an xsi:type
    ''' attribute naming that type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Clause")>  _
    Public Property Clause As Collection(Of ClauseType)
        Get
            Return Me._clause
        End Get
        Private Set
            Me._clause = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property ClauseSpecified As Boolean
        Get
            ' The clause list is created in the constructor and has no public setter, so this
            ' getter cannot meet Nothing. An empty list omits every Clause element.
            Return Me.Clause.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Only the clause list needs creating. The other members stay Nothing until assigned, so they
    ''' are left out of the XML.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._clause = New Collection(Of ClauseType)
    End Sub
End Class

''' <summary>
''' The XmlInclude entries register Clause and PenaltyClause with the serializer, so objects of
''' those types can be read and written wherever a ClauseType is declared. No XmlRoot is set here,
''' unlike the other classes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ClauseType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Clause)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PenaltyClause))>  _
Public Class ClauseType

    Private _Id As IdType

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _content As Collection(Of ContentType)

    <System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Id As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' Several Content elements may follow one ID. Callers add to the collection returned by the
    ''' getter, because the setter is private.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Content", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Content As Collection(Of ContentType)
        Get
            Return Me._content
        End Get
        Private Set
            Me._content = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property ContentSpecified As Boolean
        Get
            ' A clause with an ID but no content writes only its ID element, since Count is zero.
            Return Me.Content.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The content list is created here so that ContentSpecified and callers that Add items never
    ''' meet Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._content = New Collection(Of ContentType)
    End Sub
End Class
