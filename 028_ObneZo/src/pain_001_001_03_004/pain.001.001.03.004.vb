' Maps the tax, tax-record and remittance-information parts of a pain.001.001.03 payment message
' to classes that XmlSerializer reads and writes, each bound by XmlType to the message's ISO
' namespace. TaxInformation3 is the root of the tax tree: it holds the parties, totals and a list
' of TaxRecord1 entries, and each entry nests a TaxPeriod1 and a TaxAmount1 that carries its own
' list of per-period TaxRecordDetails1. Optional value-type elements are paired with a writable
' Specified flag, which the serializer checks before writing and sets after reading. List elements
' instead use read-only Specified properties computed from the item count. Every list is created
' in its class's constructor, so the count checks, and the serializer's adding of parsed items,
' rely on that field not being Nothing.
Option Strict On
Option Explicit On

Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Imports ObneZo.pain_001_001_03_003
Namespace pain_001_001_03_004
''' <summary>
''' Tax block of a payment. The debtor side uses TaxParty2, which differs from the creditor's
''' TaxParty1 only by the optional Authstn element.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TaxInformation3", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
Public Class TaxInformation3
    Private _Cdtr As TaxParty1

    Private _Dbtr As TaxParty2

    Private _AdmstnZn As String

    Private _RefNb As String

    Private _Mtd As String

    Private _TtlTaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount

    Private _TtlTaxAmt As ActiveOrHistoricCurrencyAndAmount

    ''' <summary>
    ''' Holds Date.MinValue until assigned, and reaches the XML only when _DtSpecified is True.
    ''' </summary>
    Private _Dt As Date

    Private _DtSpecified As Boolean

    ''' <summary>
    ''' Like _Dt, this starts at zero and is written only when _SeqNbSpecified is True, so a zero
    ''' here never means an element was read.
    ''' </summary>
    Private _SeqNb As Long

    Private _SeqNbSpecified As Boolean

    ''' <summary>
    ''' The constructor fills this field. Rcrd has no public setter, so XmlSerializer reaches this
    ''' same instance through the getter and adds each parsed Rcrd element to it.
    ''' </summary>
    <XmlIgnore>
    Private _rcrd As Collection(Of TaxRecord1)

    <XmlElement("Cdtr")>
    Public Property Cdtr() As TaxParty1
        Get
            Return _Cdtr
        End Get
        Set(ByVal value As TaxParty1)
            _Cdtr = value
        End Set
    End Property

    <XmlElement("Dbtr")>
    Public Property Dbtr() As TaxParty2
        Get
            Return _Dbtr
        End Get
        Set(ByVal value As TaxParty2)
            _Dbtr = value
        End Set
    End Property

    ''' <summary>
    ''' A value must hold 1 to 35 characters to pass DataAnnotations validation, and serialization
    ''' itself enforces neither bound. An empty string fails MinLength, while Nothing passes both
    ''' checks and leaves the element out.
    ''' </summary>
    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("AdmstnZn")>
    Public Property AdmstnZn() As String
        Get
            Return _AdmstnZn
        End Get
        Set(ByVal value As String)
            _AdmstnZn = value
        End Set
    End Property

    ''' <summary>
    ''' Allows up to 140 characters, against 35 for the neighbouring text fields.
    ''' </summary>
    <MinLength(1)>
    <MaxLength(140)>
    <XmlElement("RefNb")>
    Public Property RefNb() As String
        Get
            Return _RefNb
        End Get
        Set(ByVal value As String)
            _RefNb = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("Mtd")>
    Public Property Mtd() As String
        Get
            Return _Mtd
        End Get
        Set(ByVal value As String)
            _Mtd = value
        End Set
    End Property

    <XmlElement("TtlTaxblBaseAmt")>
    Public Property TtlTaxblBaseAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            Return _TtlTaxblBaseAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            _TtlTaxblBaseAmt = value
        End Set
    End Property

    <XmlElement("TtlTaxAmt")>
    Public Property TtlTaxAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            Return _TtlTaxAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            _TtlTaxAmt = value
        End Set
    End Property

    ''' <summary>
    ''' DataType "date" writes xs:date, so any time of day in the value is dropped on output and
    ''' reads back as midnight.
    ''' </summary>
    <XmlElement("Dt", DataType:="date")>
    Public Property Dt() As Date
        Get
            Return _Dt
        End Get
        Set(ByVal value As Date)
            _Dt = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer writes Dt only when this is True, and sets it to True when it reads a Dt
    ''' element. Assigning Dt alone therefore leaves the element out.
    ''' </summary>
    <XmlIgnore>
    Public Property DtSpecified() As Boolean
        Get
            Return _DtSpecified
        End Get
        Set(ByVal value As Boolean)
            _DtSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Example: SeqNb = 3 with SeqNbSpecified False writes nothing. Reading
    ''' &lt;SeqNb&gt;3&lt;/SeqNb&gt; yields SeqNb 3 and SeqNbSpecified True.
    ''' </summary>
    <XmlElement("SeqNb")>
    Public Property SeqNb() As Long
        Get
            Return _SeqNb
        End Get
        Set(ByVal value As Long)
            _SeqNb = value
        End Set
    End Property

    <XmlIgnore>
    Public Property SeqNbSpecified() As Boolean
        Get
            Return _SeqNbSpecified
        End Get
        Set(ByVal value As Boolean)
            _SeqNbSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Each item is written as its own Rcrd element directly inside the tax block, with no wrapper,
    ''' so two records give two sibling Rcrd elements.
    ''' </summary>
    <XmlElement("Rcrd")>
    Public Property Rcrd() As Collection(Of TaxRecord1)
        Get
            Return _rcrd
        End Get
        Private Set(ByVal value As Collection(Of TaxRecord1))
            _rcrd = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so the serializer only consults it before writing. Zero records omit the element,
    ''' and one or more write them all. It would throw NullReferenceException if _rcrd were Nothing,
    ''' which the constructor prevents.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property RcrdSpecified() As Boolean
        Get
            Return Rcrd.Count <> 0
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' Must run before any serializer use or RcrdSpecified call, because both work on this
        ' instance rather than assigning a new one.
        _rcrd = New Collection(Of TaxRecord1)()
    End Sub
End Class

''' <summary>
''' Creditor-side tax party made of three optional text elements, each 1 to 35 characters when
''' validated.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TaxParty1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
Public Class TaxParty1
    Private _TaxId As String

    Private _RegnId As String

    Private _TaxTp As String

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("TaxId")>
    Public Property TaxId() As String
        Get
            Return _TaxId
        End Get
        Set(ByVal value As String)
            _TaxId = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("RegnId")>
    Public Property RegnId() As String
        Get
            Return _RegnId
        End Get
        Set(ByVal value As String)
            _RegnId = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("TaxTp")>
    Public Property TaxTp() As String
        Get
            Return _TaxTp
        End Get
        Set(ByVal value As String)
            _TaxTp = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Debtor-side tax party: the TaxParty1 fields plus an optional authorisation. The two classes
''' share no base type, so code that fills both must set each one separately.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TaxParty2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
Public Class TaxParty2
    Private _TaxId As String

    Private _RegnId As String

    Private _TaxTp As String

    Private _Authstn As TaxAuthorisation1

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("TaxId")>
    Public Property TaxId() As String
        Get
            Return _TaxId
        End Get
        Set(ByVal value As String)
            _TaxId = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("RegnId")>
    Public Property RegnId() As String
        Get
            Return _RegnId
        End Get
        Set(ByVal value As String)
            _RegnId = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("TaxTp")>
    Public Property TaxTp() As String
        Get
            Return _TaxTp
        End Get
        Set(ByVal value As String)
            _TaxTp = value
        End Set
    End Property

    ''' <summary>
    ''' A reference type with no Specified flag: leaving it Nothing writes no Authstn element.
    ''' </summary>
    <XmlElement("Authstn")>
    Public Property Authstn() As TaxAuthorisation1
        Get
            Return _Authstn
        End Get
        Set(ByVal value As TaxAuthorisation1)
            _Authstn = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Contents of TaxParty2.Authstn. Nm allows 140 characters against 35 for Titl, and both are
''' optional.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TaxAuthorisation1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
Public Class TaxAuthorisation1
    Private _Titl As String

    Private _Nm As String

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("Titl")>
    Public Property Titl() As String
        Get
            Return _Titl
        End Get
        Set(ByVal value As String)
            _Titl = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(140)>
    <XmlElement("Nm")>
    Public Property Nm() As String
        Get
            Return _Nm
        End Get
        Set(ByVal value As String)
            _Nm = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' One entry of TaxInformation3.Rcrd: six short text fields of 1 to 35 characters, a period, an
''' amount and up to 140 characters of free text, all optional.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TaxRecord1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
Public Class TaxRecord1
    Private _Tp As String

    Private _Ctgy As String

    Private _CtgyDtls As String

    Private _DbtrSts As String

    Private _CertId As String

    Private _FrmsCd As String

    Private _Prd As TaxPeriod1

    Private _TaxAmt As TaxAmount1

    Private _AddtlInf As String

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("Tp")>
    Public Property Tp() As String
        Get
            Return _Tp
        End Get
        Set(ByVal value As String)
            _Tp = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("Ctgy")>
    Public Property Ctgy() As String
        Get
            Return _Ctgy
        End Get
        Set(ByVal value As String)
            _Ctgy = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("CtgyDtls")>
    Public Property CtgyDtls() As String
        Get
            Return _CtgyDtls
        End Get
        Set(ByVal value As String)
            _CtgyDtls = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("DbtrSts")>
    Public Property DbtrSts() As String
        Get
            Return _DbtrSts
        End Get
        Set(ByVal value As String)
            _DbtrSts = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("CertId")>
    Public Property CertId() As String
        Get
            Return _CertId
        End Get
        Set(ByVal value As String)
            _CertId = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("FrmsCd")>
    Public Property FrmsCd() As String
        Get
            Return _FrmsCd
        End Get
        Set(ByVal value As String)
            _FrmsCd = value
        End Set
    End Property

    ''' <summary>
    ''' Same TaxPeriod1 type as TaxRecordDetails1.Prd, so a record-level period and each detail's
    ''' period serialize identically.
    ''' </summary>
    <XmlElement("Prd")>
    Public Property Prd() As TaxPeriod1
        Get
            Return _Prd
        End Get
        Set(ByVal value As TaxPeriod1)
            _Prd = value
        End Set
    End Property

    ''' <summary>
    ''' Carries the rate, the base and total amounts, and the per-period breakdown in its Dtls list.
    ''' </summary>
    <XmlElement("TaxAmt")>
    Public Property TaxAmt() As TaxAmount1
        Get
            Return _TaxAmt
        End Get
        Set(ByVal value As TaxAmount1)
            _TaxAmt = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(140)>
    <XmlElement("AddtlInf")>
    Public Property AddtlInf() As String
        Get
            Return _AddtlInf
        End Get
        Set(ByVal value As String)
            _AddtlInf = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Describes a period in up to three ways: a year date, a period code and a from-to range. Nothing
''' here stops all three being set, and each is written independently.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TaxPeriod1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
Public Class TaxPeriod1
    Private _Yr As Date

    Private _YrSpecified As Boolean

    Private _Tp As TaxRecordPeriod1Code

    Private _TpSpecified As Boolean

    Private _FrToDt As DatePeriodDetails

    ''' <summary>
    ''' Held as a full Date and written as xs:date, so the value's day and month appear in the XML
    ''' as well as its year.
    ''' </summary>
    <XmlElement("Yr", DataType:="date")>
    Public Property Yr() As Date
        Get
            Return _Yr
        End Get
        Set(ByVal value As Date)
            _Yr = value
        End Set
    End Property

    ''' <summary>
    ''' Must be True for Yr to be written, because a Date can never be Nothing.
    ''' </summary>
    <XmlIgnore>
    Public Property YrSpecified() As Boolean
        Get
            Return _YrSpecified
        End Get
        Set(ByVal value As Boolean)
            _YrSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the enum's zero value until assigned, and is written only when TpSpecified is True.
    ''' </summary>
    <XmlElement("Tp")>
    Public Property Tp() As TaxRecordPeriod1Code
        Get
            Return _Tp
        End Get
        Set(ByVal value As TaxRecordPeriod1Code)
            _Tp = value
        End Set
    End Property

    <XmlIgnore>
    Public Property TpSpecified() As Boolean
        Get
            Return _TpSpecified
        End Get
        Set(ByVal value As Boolean)
            _TpSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' A reference type, so it needs no Specified flag: Nothing omits the element.
    ''' </summary>
    <XmlElement("FrToDt")>
    Public Property FrToDt() As DatePeriodDetails
        Get
            Return _FrToDt
        End Get
        Set(ByVal value As DatePeriodDetails)
            _FrToDt = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Neither date has a Specified flag, so both are always written whenever this object is present,
''' and an unset one goes out as Date.MinValue.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("DatePeriodDetails", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
Public Class DatePeriodDetails
    Private _FrDt As Date

    Private _ToDt As Date

    <Required(AllowEmptyStrings:=True)>
    <XmlElement("FrDt", DataType:="date")>
    Public Property FrDt() As Date
        Get
            Return _FrDt
        End Get
        Set(ByVal value As Date)
            _FrDt = value
        End Set
    End Property

    <Required(AllowEmptyStrings:=True)>
    <XmlElement("ToDt", DataType:="date")>
    Public Property ToDt() As Date
        Get
            Return _ToDt
        End Get
        Set(ByVal value As Date)
            _ToDt = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Rate is optional through RateSpecified, and the two amounts are omitted when Nothing. Dtls
''' breaks the amount down by period.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TaxAmount1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
Public Class TaxAmount1
    Private _Rate As Decimal

    Private _RateSpecified As Boolean

    Private _TaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount

    Private _TtlAmt As ActiveOrHistoricCurrencyAndAmount

    ''' <summary>
    ''' Created by the constructor and filled in place by the serializer through the Dtls getter.
    ''' </summary>
    <XmlIgnore>
    Private _dtls As Collection(Of TaxRecordDetails1)

    ''' <summary>
    ''' Example: Rate 19.5 with RateSpecified True writes &lt;Rate&gt;19.5&lt;/Rate&gt;. With the
    ''' flag False, no Rate element appears even though the rate is nonzero.
    ''' </summary>
    <XmlElement("Rate")>
    Public Property Rate() As Decimal
        Get
            Return _Rate
        End Get
        Set(ByVal value As Decimal)
            _Rate = value
        End Set
    End Property

    <XmlIgnore>
    Public Property RateSpecified() As Boolean
        Get
            Return _RateSpecified
        End Get
        Set(ByVal value As Boolean)
            _RateSpecified = value
        End Set
    End Property

    <XmlElement("TaxblBaseAmt")>
    Public Property TaxblBaseAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            Return _TaxblBaseAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            _TaxblBaseAmt = value
        End Set
    End Property

    <XmlElement("TtlAmt")>
    Public Property TtlAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            Return _TtlAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            _TtlAmt = value
        End Set
    End Property

    <XmlElement("Dtls")>
    Public Property Dtls() As Collection(Of TaxRecordDetails1)
        Get
            Return _dtls
        End Get
        Private Set(ByVal value As Collection(Of TaxRecordDetails1))
            _dtls = value
        End Set
    End Property

    ''' <summary>
    ''' Zero details omit every Dtls element, while one or more write one Dtls element per item.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property DtlsSpecified() As Boolean
        Get
            Return Dtls.Count <> 0
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        _dtls = New Collection(Of TaxRecordDetails1)()
    End Sub
End Class

''' <summary>
''' One period's share of a TaxAmount1: an optional period and an amount marked Required.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TaxRecordDetails1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
Public Class TaxRecordDetails1
    Private _Prd As TaxPeriod1

    Private _Amt As ActiveOrHistoricCurrencyAndAmount

    <XmlElement("Prd")>
    Public Property Prd() As TaxPeriod1
        Get
            Return _Prd
        End Get
        Set(ByVal value As TaxPeriod1)
            _Prd = value
        End Set
    End Property

    ''' <summary>
    ''' Required fails DataAnnotations validation only when Amt is Nothing.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement("Amt")>
    Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
        Get
            Return _Amt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
            _Amt = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' Groups a remittance identifier, an optional location method code, an electronic address of up to
''' 2048 characters and a postal name and address. Every member is optional, and the class sets no
''' rule on which combination appears.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("RemittanceLocation2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
Public Class RemittanceLocation2
    Private _RmtId As String

    Private _RmtLctnMtd As RemittanceLocationMethod2Code

    Private _RmtLctnMtdSpecified As Boolean

    Private _RmtLctnElctrncAdr As String

    Private _RmtLctnPstlAdr As NameAndAddress10

    <MinLength(1)>
    <MaxLength(35)>
    <XmlElement("RmtId")>
    Public Property RmtId() As String
        Get
            Return _RmtId
        End Get
        Set(ByVal value As String)
            _RmtId = value
        End Set
    End Property

    <XmlElement("RmtLctnMtd")>
    Public Property RmtLctnMtd() As RemittanceLocationMethod2Code
        Get
            Return _RmtLctnMtd
        End Get
        Set(ByVal value As RemittanceLocationMethod2Code)
            _RmtLctnMtd = value
        End Set
    End Property

    ''' <summary>
    ''' Needed because the enum field always holds a value. False keeps RmtLctnMtd out of the XML.
    ''' </summary>
    <XmlIgnore>
    Public Property RmtLctnMtdSpecified() As Boolean
        Get
            Return _RmtLctnMtdSpecified
        End Get
        Set(ByVal value As Boolean)
            _RmtLctnMtdSpecified = value
        End Set
    End Property

    <MinLength(1)>
    <MaxLength(2048)>
    <XmlElement("RmtLctnElctrncAdr")>
    Public Property RmtLctnElctrncAdr() As String
        Get
            Return _RmtLctnElctrncAdr
        End Get
        Set(ByVal value As String)
            _RmtLctnElctrncAdr = value
        End Set
    End Property

    <XmlElement("RmtLctnPstlAdr")>
    Public Property RmtLctnPstlAdr() As NameAndAddress10
        Get
            Return _RmtLctnPstlAdr
        End Get
        Set(ByVal value As NameAndAddress10)
            _RmtLctnPstlAdr = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class

''' <summary>
''' XmlInclude lets the serializer recognise AtRemittanceInformation5 where this type is declared,
''' writing and reading it through an xsi:type attribute.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("RemittanceInformation5", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
<DebuggerStepThrough()>
<ComponentModel.DesignerCategory("code")>
<XmlInclude(GetType(AtRemittanceInformation5))>
Public Class RemittanceInformation5
    <XmlIgnore>
    Private _ustrd As Collection(Of String)

    <XmlIgnore>
    Private _strd As Collection(Of StructuredRemittanceInformation7)

    ''' <summary>
    ''' Each string becomes a separate Ustrd element. Unlike Strd, this setter is public, so
    ''' assigning Nothing would make UstrdSpecified throw NullReferenceException.
    ''' </summary>
    <XmlElement("Ustrd")>
    Public Property Ustrd() As Collection(Of String)
        Get
            Return _ustrd
        End Get
        Set(ByVal value As Collection(Of String))
            _ustrd = value
        End Set
    End Property

    ''' <summary>
    ''' Zero strings omit Ustrd entirely, and each string present writes one element.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property UstrdSpecified() As Boolean
        Get
            Return Ustrd.Count <> 0
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' Both lists exist from construction. The serializer therefore appends parsed Ustrd and
        ' Strd elements to these instances, and the Specified checks work on a fresh object.
        _ustrd = New Collection(Of String)
        _strd = New Collection(Of StructuredRemittanceInformation7)

    End Sub

    ''' <summary>
    ''' Private setter: callers add to the existing collection instead of replacing it.
    ''' </summary>
    <XmlElement("Strd")>
    Public Property Strd() As Collection(Of StructuredRemittanceInformation7)
        Get
            Return _strd
        End Get
        Private Set(ByVal value As Collection(Of StructuredRemittanceInformation7))
            _strd = value
        End Set
    End Property

    ''' <summary>
    ''' Ustrd and Strd are checked separately, so a block may carry unstructured lines, structured
    ''' blocks, both or neither.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property StrdSpecified() As Boolean
        Get
            Return Strd.Count <> 0
        End Get
    End Property
End Class
End Namespace
