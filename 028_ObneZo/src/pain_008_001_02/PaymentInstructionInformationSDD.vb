' Models one payment information block of a pain.008.001.02 direct debit message, mapped to XML by
' XmlSerializer: the creditor side, the payment type, the requested collection date and the list
' of transactions to collect. The constructor creates the transaction collection. Callers fill it
' through DrctDbtTxInf.Add because the setter is private, and the serializer adds into the same
' instance when reading. BtchBookg, CtrlSum and ChrgBr are value types, and each has a Specified
' flag that decides whether it appears. NbOfTxs and CtrlSum are stored as given, not computed from
' the collection.
Namespace pain_008_001_02
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("PaymentInstructionInformationSDD", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class PaymentInstructionInformationSdd
    Private _PmtInfId As String

    Private _PmtMtd As PaymentMethod2Code

    Private _BtchBookg As Boolean

    Private _BtchBookgSpecified As Boolean

    ''' <summary>
    ''' Stored as text and never derived from DrctDbtTxInf, so with three transactions added the
    ''' caller sets "3" itself.
    ''' </summary>
    Private _NbOfTxs As String

    ''' <summary>
    ''' Decimal keeps amounts exact, so 10.10 plus 5.25 gives 15.35 with no rounding drift. The
    ''' total is not summed from the transactions, and it is written only when CtrlSumSpecified is
    ''' True.
    ''' </summary>
    Private _CtrlSum As Decimal

    Private _CtrlSumSpecified As Boolean

    Private _PmtTpInf As PaymentTypeInformationSdd

    ''' <summary>
    ''' DateTime has no empty state, so an unset date is DateTime.MinValue. Required cannot detect
    ''' that, because the boxed value is never Nothing.
    ''' </summary>
    Private _ReqdColltnDt As System.DateTime

    Private _Cdtr As PartyIdentificationSepa5

    Private _CdtrAcct As CashAccountSepa1

    Private _CdtrAgt As BranchAndFinancialInstitutionIdentificationSepa3

    Private _UltmtCdtr As PartyIdentificationSepa1

    Private _ChrgBr As ChargeBearerTypeSepaCode

    Private _ChrgBrSpecified As Boolean

    Private _CdtrSchmeId As PartyIdentificationSepa3

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _drctDbtTxInf As System.Collections.ObjectModel.Collection(Of DirectDebitTransactionInformationSdd)

    ''' <summary>
    ''' Creates the collection up front so DrctDbtTxInf is never Nothing for callers. The serializer
    ''' cannot use the private setter, so it adds read elements into this instance instead.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._drctDbtTxInf = New System.Collections.ObjectModel.Collection(Of DirectDebitTransactionInformationSdd)
    End Sub

    ''' <summary>
    ''' Same 35-character pattern as the transaction ids; Nothing fails Required and an empty string
    ''' passes.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpression("([A-Za-z0-9]|[\+|\?|/|\-|:|\(|\)|\.|,|'| ]){1,35}")>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("PmtInfId")>
    Public Property PmtInfId() As String
        Get
            Return Me._PmtInfId
        End Get
        Set(ByVal value As String)
            Me._PmtInfId = value
        End Set
    End Property

    ''' <summary>
    ''' PmtMtd is an enum, so Required always passes, and with no Specified flag the element is
    ''' always written, with the zero member if nothing was assigned.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("PmtMtd")>
    Public Property PmtMtd() As PaymentMethod2Code
        Get
            Return Me._PmtMtd
        End Get
        Set(ByVal value As PaymentMethod2Code)
            Me._PmtMtd = value
        End Set
    End Property

    ''' <summary>
    ''' The default False cannot be told apart from "not set"; whether BtchBookg is written depends
    ''' only on BtchBookgSpecified.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("If present and contains ‘true’, batch booking is requested. If present and contains ‘fals" &
        "e’, booking per transaction is requested. If element is not present, pre-agreed c" &
        "ustomer-to-bank conditions apply.")>
    <System.Xml.Serialization.XmlElementAttribute("BtchBookg")>
    Public Property BtchBookg() As Boolean
        Get
            Return Me._BtchBookg
        End Get
        Set(ByVal value As Boolean)
            Me._BtchBookg = value
        End Set
    End Property

    ''' <summary>
    ''' Presence flag for BtchBookg under the XmlSerializer Specified convention. To request booking
    ''' per transaction, set BtchBookg to False and this flag to True; leaving the flag False omits
    ''' the element. On reading, the serializer sets it True when the element is present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property BtchBookgSpecified() As Boolean
        Get
            Return Me._BtchBookgSpecified
        End Get
        Set(ByVal value As Boolean)
            Me._BtchBookgSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' The whole string must be 1 to 15 digits, so "003" passes while "-3", "3.0" and a 16-digit
    ''' value fail; Nothing passes because there is no Required.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpression("[0-9]{1,15}")>
    <System.Xml.Serialization.XmlElementAttribute("NbOfTxs")>
    Public Property NbOfTxs() As String
        Get
            Return Me._NbOfTxs
        End Get
        Set(ByVal value As String)
            Me._NbOfTxs = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CtrlSum")>
    Public Property CtrlSum() As Decimal
        Get
            Return Me._CtrlSum
        End Get
        Set(ByVal value As Decimal)
            Me._CtrlSum = value
        End Set
    End Property

    ''' <summary>
    ''' Presence flag for CtrlSum. While it is False, which is the default, CtrlSum is left out even
    ''' if it holds a value such as 15.35.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property CtrlSumSpecified() As Boolean
        Get
            Return Me._CtrlSumSpecified
        End Get
        Set(ByVal value As Boolean)
            Me._CtrlSumSpecified = value
        End Set
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("PmtTpInf")>
    Public Property PmtTpInf() As PaymentTypeInformationSdd
        Get
            Return Me._PmtTpInf
        End Get
        Set(ByVal value As PaymentTypeInformationSdd)
            Me._PmtTpInf = value
        End Set
    End Property

    ''' <summary>
    ''' DataType date makes the serializer write only the date part in yyyy-MM-dd form, so a value
    ''' of 2:30 PM on a given day is written as that day and the time is lost on a round trip.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("ReqdColltnDt", DataType:="date")>
    Public Property ReqdColltnDt() As System.DateTime
        Get
            Return Me._ReqdColltnDt
        End Get
        Set(ByVal value As System.DateTime)
            Me._ReqdColltnDt = value
        End Set
    End Property

    ''' <summary>
    ''' Cdtr, CdtrAcct and CdtrAgt are all Required, so a validator rejects the block until all
    ''' three objects are assigned.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("Cdtr")>
    Public Property Cdtr() As PartyIdentificationSepa5
        Get
            Return Me._Cdtr
        End Get
        Set(ByVal value As PartyIdentificationSepa5)
            Me._Cdtr = value
        End Set
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("CdtrAcct")>
    Public Property CdtrAcct() As CashAccountSepa1
        Get
            Return Me._CdtrAcct
        End Get
        Set(ByVal value As CashAccountSepa1)
            Me._CdtrAcct = value
        End Set
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("CdtrAgt")>
    Public Property CdtrAgt() As BranchAndFinancialInstitutionIdentificationSepa3
        Get
            Return Me._CdtrAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentificationSepa3)
            Me._CdtrAgt = value
        End Set
    End Property

    ''' <summary>
    ''' This UltmtCdtr is independent of the transaction-level UltmtCdtr; nothing copies one to the
    ''' other.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("This data element may be present either at ‘Payment Information’ or at ‘Direc" &
        "t Debit Transaction Information’ level.")>
    <System.Xml.Serialization.XmlElementAttribute("UltmtCdtr")>
    Public Property UltmtCdtr() As PartyIdentificationSepa1
        Get
            Return Me._UltmtCdtr
        End Get
        Set(ByVal value As PartyIdentificationSepa1)
            Me._UltmtCdtr = value
        End Set
    End Property

    <System.ComponentModel.DescriptionAttribute("It is recommended that this element be specified at ‘Payment Information’ leve" &
        "l.")>
    <System.Xml.Serialization.XmlElementAttribute("ChrgBr")>
    Public Property ChrgBr() As ChargeBearerTypeSepaCode
        Get
            Return Me._ChrgBr
        End Get
        Set(ByVal value As ChargeBearerTypeSepaCode)
            Me._ChrgBr = value
        End Set
    End Property

    ''' <summary>
    ''' This flag governs only the block-level ChrgBr. The ChrgBr on each
    ''' DirectDebitTransactionInformationSdd has its own flag and is not affected by this one.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property ChrgBrSpecified() As Boolean
        Get
            Return Me._ChrgBrSpecified
        End Get
        Set(ByVal value As Boolean)
            Me._ChrgBrSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' May be Nothing. No code here compares it with the CdtrSchmeId of the transactions in
    ''' DrctDbtTxInf, so the rule in the description is left to callers.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("It is recommended that all transactions within the same ‘Payment Information’ b" &
        "lock have the same ‘Creditor Scheme Identification’. This data element must be p" &
        "resent at either ‘Payment Information’ or ‘Direct Debit Transaction’ level.")>
    <System.Xml.Serialization.XmlElementAttribute("CdtrSchmeId")>
    Public Property CdtrSchmeId() As PartyIdentificationSepa3
        Get
            Return Me._CdtrSchmeId
        End Get
        Set(ByVal value As PartyIdentificationSepa3)
            Me._CdtrSchmeId = value
        End Set
    End Property

    ''' <summary>
    ''' Each item is written as its own DrctDbtTxInf element with no wrapper. Required passes as
    ''' long as the collection exists, which the constructor ensures, so an empty collection still
    ''' validates.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("DrctDbtTxInf")>
    Public Property DrctDbtTxInf() As System.Collections.ObjectModel.Collection(Of DirectDebitTransactionInformationSdd)
        Get
            Return Me._drctDbtTxInf
        End Get
        Private Set(ByVal value As System.Collections.ObjectModel.Collection(Of DirectDebitTransactionInformationSdd))
            Me._drctDbtTxInf = value
        End Set
    End Property
End Class
End Namespace
