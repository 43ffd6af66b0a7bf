' Defines data classes that XmlSerializer maps to and from the tax and remittance elements of a
' pain.001.001.03 payment message in the ISO:pain.001.001.03:APC:STUZZA:payments:003 namespace,
' each element named by its XmlElementAttribute. The classes nest by reference: TaxRecord1 holds a
' TaxPeriod1 and a TaxAmount1, TaxAmount1 holds TaxRecordDetails1 items that again hold a
' TaxPeriod1 and an amount, and RemittanceInformation5 holds StructuredRemittanceInformation7
' items that hold ReferredDocumentInformation3 items. Optional value-typed elements are paired
' with an XmlIgnore'd ...Specified flag that the caller must set before the element is written.
' Repeated elements live in collections created in each constructor, and their ...Specified flag
' is derived from the collection's count. Length limits are DataAnnotations attributes, which only
' a validator checks and the setters never enforce.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_003
    ''' <summary>
    ''' Holds three optional identifier strings. Any of them left as Nothing is omitted from the
    ''' XML, because XmlSerializer writes no element for a null reference unless the member is
    ''' marked nullable.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("TaxParty1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class TaxParty1

        Private _TaxId As String

        Private _RegnId As String

        Private _TaxTp As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The 1 to 35 character limit applies only when the object goes through DataAnnotations
        ''' Validator. The setter accepts any string, so a 36-character value is stored and
        ''' serialized unchanged; the same holds for every MinLength/MaxLength pair below.
        ''' </summary>
        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("TaxId")> _
        Public Property TaxId() As String
            Get
                Return _TaxId
            End Get
            Set(ByVal value As String)
                _TaxId = value
            End Set
        End Property

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("RegnId")> _
        Public Property RegnId() As String
            Get
                Return _RegnId
            End Get
            Set(ByVal value As String)
                _RegnId = value
            End Set
        End Property

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("TaxTp")> _
        Public Property TaxTp() As String
            Get
                Return _TaxTp
            End Get
            Set(ByVal value As String)
                _TaxTp = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries the same three identifiers as TaxParty1 plus an optional authorisation. Neither
    ''' class inherits from the other, so moving data between them means copying each property by
    ''' hand.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("TaxParty2", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class TaxParty2

        Private _TaxId As String

        Private _RegnId As String

        Private _TaxTp As String

        Private _Authstn As TaxAuthorisation1

        Public Sub New()
            MyBase.New()
        End Sub

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("TaxId")> _
        Public Property TaxId() As String
            Get
                Return _TaxId
            End Get
            Set(ByVal value As String)
                _TaxId = value
            End Set
        End Property

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("RegnId")> _
        Public Property RegnId() As String
            Get
                Return _RegnId
            End Get
            Set(ByVal value As String)
                _RegnId = value
            End Set
        End Property

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("TaxTp")> _
        Public Property TaxTp() As String
            Get
                Return _TaxTp
            End Get
            Set(ByVal value As String)
                _TaxTp = value
            End Set
        End Property

        ''' <summary>
        ''' A reference-typed child, so it needs no Specified flag: a Nothing value simply writes no
        ''' Authstn element, and an Authstn element on reading creates a new TaxAuthorisation1.
        ''' </summary>
        <XmlElementAttribute("Authstn")> _
        Public Property Authstn() As TaxAuthorisation1
            Get
                Return _Authstn
            End Get
            Set(ByVal value As TaxAuthorisation1)
                _Authstn = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a title and a name for the party that authorises a tax payment; both are optional
    ''' strings.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("TaxAuthorisation1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class TaxAuthorisation1

        Private _Titl As String

        Private _Nm As String

        Public Sub New()
            MyBase.New()
        End Sub

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("Titl")> _
        Public Property Titl() As String
            Get
                Return _Titl
            End Get
            Set(ByVal value As String)
                _Titl = value
            End Set
        End Property

        ''' <summary>
        ''' Nm allows up to 140 characters, unlike the 35 allowed for Titl.
        ''' </summary>
        <MinLength(1)> _
        <MaxLength(140)> _
        <XmlElementAttribute("Nm")> _
        Public Property Nm() As String
            Get
                Return _Nm
            End Get
            Set(ByVal value As String)
                _Nm = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds one tax record as six short codes, an optional period, an optional amount block and
    ''' free text. Every member is a reference type, so each one that is Nothing is omitted from the
    ''' XML.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("TaxRecord1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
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

        Public Sub New()
            MyBase.New()
        End Sub

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("Tp")> _
        Public Property Tp() As String
            Get
                Return _Tp
            End Get
            Set(ByVal value As String)
                _Tp = value
            End Set
        End Property

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("Ctgy")> _
        Public Property Ctgy() As String
            Get
                Return _Ctgy
            End Get
            Set(ByVal value As String)
                _Ctgy = value
            End Set
        End Property

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("CtgyDtls")> _
        Public Property CtgyDtls() As String
            Get
                Return _CtgyDtls
            End Get
            Set(ByVal value As String)
                _CtgyDtls = value
            End Set
        End Property

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("DbtrSts")> _
        Public Property DbtrSts() As String
            Get
                Return _DbtrSts
            End Get
            Set(ByVal value As String)
                _DbtrSts = value
            End Set
        End Property

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("CertId")> _
        Public Property CertId() As String
            Get
                Return _CertId
            End Get
            Set(ByVal value As String)
                _CertId = value
            End Set
        End Property

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("FrmsCd")> _
        Public Property FrmsCd() As String
            Get
                Return _FrmsCd
            End Get
            Set(ByVal value As String)
                _FrmsCd = value
            End Set
        End Property

        ''' <summary>
        ''' Prd and TaxAmt are nested objects. Leaving them as Nothing drops the whole subtree;
        ''' assigning an empty instance still writes an empty element.
        ''' </summary>
        <XmlElementAttribute("Prd")> _
        Public Property Prd() As TaxPeriod1
            Get
                Return _Prd
            End Get
            Set(ByVal value As TaxPeriod1)
                _Prd = value
            End Set
        End Property

        <XmlElementAttribute("TaxAmt")> _
        Public Property TaxAmt() As TaxAmount1
            Get
                Return _TaxAmt
            End Get
            Set(ByVal value As TaxAmount1)
                _TaxAmt = value
            End Set
        End Property

        ''' <summary>
        ''' AddtlInf allows up to 140 characters, whereas the code fields above allow 35.
        ''' </summary>
        <MinLength(1)> _
        <MaxLength(140)> _
        <XmlElementAttribute("AddtlInf")> _
        Public Property AddtlInf() As String
            Get
                Return _AddtlInf
            End Get
            Set(ByVal value As String)
                _AddtlInf = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Both value-typed members, Yr and Tp, have a ...Specified companion, because a DateTime or
    ''' enum always holds some value and cannot signal absence through Nothing.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("TaxPeriod1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class TaxPeriod1

        Private _Yr As DateTime

        Private _YrSpecified As Boolean

        Private _Tp As TaxRecordPeriod1Code

        Private _TpSpecified As Boolean

        Private _FrToDt As DatePeriodDetails

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' With DataType date, XmlSerializer writes only the date part, so any time of day is lost,
        ''' and a value read back has midnight as its time.
        ''' </summary>
        <XmlElementAttribute("Yr", DataType:="date")> _
        Public Property Yr() As DateTime
            Get
                Return _Yr
            End Get
            Set(ByVal value As DateTime)
                _Yr = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer finds this flag by its name. While it is False, Yr is not written whatever
        ''' it holds, and on reading the flag is set True when a Yr element is present. Assigning Yr
        ''' does not change the flag, so callers must set both.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property YrSpecified() As Boolean
            Get
                Return _YrSpecified
            End Get
            Set(ByVal value As Boolean)
                _YrSpecified = value
            End Set
        End Property

        <XmlElementAttribute("Tp")> _
        Public Property Tp() As TaxRecordPeriod1Code
            Get
                Return _Tp
            End Get
            Set(ByVal value As TaxRecordPeriod1Code)
                _Tp = value
            End Set
        End Property

        ''' <summary>
        ''' Tp follows the same pairing. With TpSpecified False, no Tp element is written, even
        ''' though Tp still holds the enum's default member.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property TpSpecified() As Boolean
            Get
                Return _TpSpecified
            End Get
            Set(ByVal value As Boolean)
                _TpSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' FrToDt is a nested object, and a Nothing value omits it.
        ''' </summary>
        <XmlElementAttribute("FrToDt")> _
        Public Property FrToDt() As DatePeriodDetails
            Get
                Return _FrToDt
            End Get
            Set(ByVal value As DatePeriodDetails)
                _FrToDt = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a from-date and a to-date that are always written together. The code does not check
    ''' that FrDt comes before ToDt.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("DatePeriodDetails", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class DatePeriodDetails

        Private _FrDt As DateTime

        Private _ToDt As DateTime

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Required only tests for Nothing, and a DateTime never is Nothing, so validation passes
        ''' even when FrDt was never assigned. With no Specified companion, an unassigned FrDt is
        ''' written as the date of DateTime.MinValue.
        ''' </summary>
        <Required(AllowEmptyStrings:=True)> _
        <XmlElementAttribute("FrDt", DataType:="date")> _
        Public Property FrDt() As DateTime
            Get
                Return _FrDt
            End Get
            Set(ByVal value As DateTime)
                _FrDt = value
            End Set
        End Property

        ''' <summary>
        ''' ToDt follows the same rules as FrDt: it is always serialized in date-only form and
        ''' always passes Required.
        ''' </summary>
        <Required(AllowEmptyStrings:=True)> _
        <XmlElementAttribute("ToDt", DataType:="date")> _
        Public Property ToDt() As DateTime
            Get
                Return _ToDt
            End Get
            Set(ByVal value As DateTime)
                _ToDt = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a tax rate, two amounts and a list of per-period details.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("TaxAmount1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class TaxAmount1

        Private _Rate As Decimal

        Private _RateSpecified As Boolean

        Private _TaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount

        Private _TtlAmt As ActiveOrHistoricCurrencyAndAmount

        <XmlIgnoreAttribute()> _
        Private _dtls As Collection(Of TaxRecordDetails1)

        ''' <summary>
        ''' The list is created here so that Dtls never starts as Nothing. This lets DtlsSpecified
        ''' read Count safely and lets callers Add without a null check.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me._dtls = New Global.System.Collections.ObjectModel.Collection(Of TaxRecordDetails1)
        End Sub

        ''' <summary>
        ''' Rate is written only while RateSpecified is True. For example, setting Rate to 19.5 and
        ''' leaving RateSpecified False produces no Rate element.
        ''' </summary>
        <XmlElementAttribute("Rate")> _
        Public Property Rate() As Decimal
            Get
                Return _Rate
            End Get
            Set(ByVal value As Decimal)
                _Rate = value
            End Set
        End Property

        <XmlIgnoreAttribute()> _
        Public Property RateSpecified() As Boolean
            Get
                Return _RateSpecified
            End Get
            Set(ByVal value As Boolean)
                _RateSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Both amounts are optional references, and either one left as Nothing is omitted.
        ''' </summary>
        <XmlElementAttribute("TaxblBaseAmt")> _
        Public Property TaxblBaseAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return _TaxblBaseAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                _TaxblBaseAmt = value
            End Set
        End Property

        <XmlElementAttribute("TtlAmt")> _
        Public Property TtlAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return _TtlAmt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                _TtlAmt = value
            End Set
        End Property

        ''' <summary>
        ''' The setter is private, so XmlSerializer treats Dtls as a read-only collection. On
        ''' reading, it adds each Dtls element to the instance created in the constructor instead of
        ''' replacing the list.
        ''' </summary>
        <XmlElementAttribute("Dtls")> _
        Public Property Dtls() As Collection(Of TaxRecordDetails1)
            Get
                Return Me._dtls
            End Get
            Private Set(ByVal value As Collection(Of TaxRecordDetails1))
                Me._dtls = value
            End Set
        End Property

        ''' <summary>
        ''' Derived from the list rather than stored: it becomes True once one detail is added, so
        ''' an empty list writes no Dtls elements. Having no setter, it is never assigned during
        ''' deserialization.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public ReadOnly Property DtlsSpecified() As Boolean
            Get
                Return Me.Dtls.Count <> 0
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Holds one amount, optionally tied to its own period, as an item of TaxAmount1.Dtls.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("TaxRecordDetails1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class TaxRecordDetails1

        Private _Prd As TaxPeriod1

        Private _Amt As ActiveOrHistoricCurrencyAndAmount

        Public Sub New()
            MyBase.New()
        End Sub

        <XmlElementAttribute("Prd")> _
        Public Property Prd() As TaxPeriod1
            Get
                Return _Prd
            End Get
            Set(ByVal value As TaxPeriod1)
                _Prd = value
            End Set
        End Property

        ''' <summary>
        ''' On a non-string member, AllowEmptyStrings has no effect. Required fails validation only
        ''' when Amt is Nothing, and XmlSerializer itself writes nothing for a null Amt regardless
        ''' of this attribute.
        ''' </summary>
        <Required(AllowEmptyStrings:=True)> _
        <XmlElementAttribute("Amt")> _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return _Amt
            End Get
            Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
                _Amt = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes where and how remittance details are delivered: an identifier, a method code, an
    ''' electronic address and a postal address, all optional.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("RemittanceLocation2", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class RemittanceLocation2

        Private _RmtId As String

        Private _RmtLctnMtd As RemittanceLocationMethod2Code

        Private _RmtLctnMtdSpecified As Boolean

        Private _RmtLctnElctrncAdr As String

        Private _RmtLctnPstlAdr As NameAndAddress10

        Public Sub New()
            MyBase.New()
        End Sub

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("RmtId")> _
        Public Property RmtId() As String
            Get
                Return _RmtId
            End Get
            Set(ByVal value As String)
                _RmtId = value
            End Set
        End Property

        ''' <summary>
        ''' RmtLctnMtd is an enum, so it is written only when RmtLctnMtdSpecified is True.
        ''' Deserialization sets that flag when the element is present.
        ''' </summary>
        <XmlElementAttribute("RmtLctnMtd")> _
        Public Property RmtLctnMtd() As RemittanceLocationMethod2Code
            Get
                Return _RmtLctnMtd
            End Get
            Set(ByVal value As RemittanceLocationMethod2Code)
                _RmtLctnMtd = value
            End Set
        End Property

        <XmlIgnoreAttribute()> _
        Public Property RmtLctnMtdSpecified() As Boolean
            Get
                Return _RmtLctnMtdSpecified
            End Get
            Set(ByVal value As Boolean)
                _RmtLctnMtdSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' RmtLctnElctrncAdr allows up to 2048 characters, far more than the other strings in this
        ''' namespace. Like the others, the limit is enforced only by a validator.
        ''' </summary>
        <MinLength(1)> _
        <MaxLength(2048)> _
        <XmlElementAttribute("RmtLctnElctrncAdr")> _
        Public Property RmtLctnElctrncAdr() As String
            Get
                Return _RmtLctnElctrncAdr
            End Get
            Set(ByVal value As String)
                _RmtLctnElctrncAdr = value
            End Set
        End Property

        ''' <summary>
        ''' The postal address is a nested object, and a Nothing value omits it.
        ''' </summary>
        <XmlElementAttribute("RmtLctnPstlAdr")> _
        Public Property RmtLctnPstlAdr() As NameAndAddress10
            Get
                Return _RmtLctnPstlAdr
            End Get
            Set(ByVal value As NameAndAddress10)
                _RmtLctnPstlAdr = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds repeated unstructured text lines and repeated structured blocks. XmlIncludeAttribute
    ''' registers AtRemittanceInformation5 with XmlSerializer, so an instance of that type can stand
    ''' where this type is expected and is tagged with xsi:type.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("RemittanceInformation5", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    <XmlIncludeAttribute(GetType(AtRemittanceInformation5))> _
    Public Class RemittanceInformation5

        <XmlIgnoreAttribute()> _
        Private _ustrd As Collection(Of String)

        <XmlIgnoreAttribute()> _
        Private _strd As Collection(Of StructuredRemittanceInformation7)

        ''' <summary>
        ''' Unlike Strd, Ustrd has a public setter, so a caller can replace the whole list.
        ''' Assigning Nothing makes UstrdSpecified throw NullReferenceException when it is read.
        ''' </summary>
        <XmlElementAttribute("Ustrd")> _
        Public Property Ustrd() As Collection(Of String)
            Get
                Return Me._ustrd
            End Get
            Set(ByVal value As Collection(Of String))
                Me._ustrd = value
            End Set
        End Property

        ''' <summary>
        ''' Becomes True once the list holds at least one string. For example, two Add calls write
        ''' two Ustrd elements, and no Add call writes none.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public ReadOnly Property UstrdSpecified() As Boolean
            Get
                Return Me.Ustrd.Count <> 0
            End Get
        End Property

        ''' <summary>
        ''' Both lists start empty, so neither Specified property sees Nothing unless Ustrd is later
        ''' replaced through its public setter.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me._ustrd = New Global.System.Collections.ObjectModel.Collection(Of String)
            Me._strd = New Global.System.Collections.ObjectModel.Collection(Of StructuredRemittanceInformation7)
        End Sub

        ''' <summary>
        ''' The private setter makes XmlSerializer fill the constructor's list through Add rather
        ''' than assign a new one.
        ''' </summary>
        <XmlElementAttribute("Strd")> _
        Public Property Strd() As Collection(Of StructuredRemittanceInformation7)
            Get
                Return Me._strd
            End Get
            Private Set(ByVal value As Collection(Of StructuredRemittanceInformation7))
                Me._strd = value
            End Set
        End Property

        ''' <summary>
        ''' Becomes True once the list holds at least one structured block, so an empty list writes
        ''' no Strd elements.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public ReadOnly Property StrdSpecified() As Boolean
            Get
                Return Me.Strd.Count <> 0
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Groups referred documents, amounts, a creditor reference, two parties and extra text lines.
    ''' XmlIncludeAttribute lets AtStructuredRemittanceInformation7 instances appear in place of
    ''' this type, tagged with xsi:type.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("StructuredRemittanceInformation7", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    <XmlIncludeAttribute(GetType(AtStructuredRemittanceInformation7))> _
    Public Class StructuredRemittanceInformation7

        <XmlIgnoreAttribute()> _
        Private _rfrdDocInf As Collection(Of ReferredDocumentInformation3)

        Private _RfrdDocAmt As RemittanceAmount1

        Private _CdtrRefInf As CreditorReferenceInformation2

        Private _Invcr As PartyIdentification32

        Private _Invcee As PartyIdentification32

        <XmlIgnoreAttribute()> _
        Private _addtlRmtInf As Collection(Of String)

        ''' <summary>
        ''' The private setter keeps the list created in the constructor. Callers and XmlSerializer
        ''' both add to it rather than replace it.
        ''' </summary>
        <XmlElementAttribute("RfrdDocInf")> _
        Public Property RfrdDocInf() As Collection(Of ReferredDocumentInformation3)
            Get
                Return Me._rfrdDocInf
            End Get
            Private Set(ByVal value As Collection(Of ReferredDocumentInformation3))
                Me._rfrdDocInf = value
            End Set
        End Property

        ''' <summary>
        ''' Becomes True once at least one referred document has been added, so an empty list is
        ''' left out of the XML.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public ReadOnly Property RfrdDocInfSpecified() As Boolean
            Get
                Return Me.RfrdDocInf.Count <> 0
            End Get
        End Property

        ''' <summary>
        ''' Only the two collections are created here. The four single-valued references start as
        ''' Nothing and are omitted until assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me._rfrdDocInf = New Global.System.Collections.ObjectModel.Collection(Of ReferredDocumentInformation3)
            Me._addtlRmtInf = New Global.System.Collections.ObjectModel.Collection(Of String)
        End Sub

        <XmlElementAttribute("RfrdDocAmt")> _
        Public Property RfrdDocAmt() As RemittanceAmount1
            Get
                Return _RfrdDocAmt
            End Get
            Set(ByVal value As RemittanceAmount1)
                _RfrdDocAmt = value
            End Set
        End Property

        <XmlElementAttribute("CdtrRefInf")> _
        Public Property CdtrRefInf() As CreditorReferenceInformation2
            Get
                Return _CdtrRefInf
            End Get
            Set(ByVal value As CreditorReferenceInformation2)
                _CdtrRefInf = value
            End Set
        End Property

        ''' <summary>
        ''' Invcr and Invcee share the type PartyIdentification32 but are written as separate
        ''' elements, so assigning the same instance to both writes it twice.
        ''' </summary>
        <XmlElementAttribute("Invcr")> _
        Public Property Invcr() As PartyIdentification32
            Get
                Return _Invcr
            End Get
            Set(ByVal value As PartyIdentification32)
                _Invcr = value
            End Set
        End Property

        <XmlElementAttribute("Invcee")> _
        Public Property Invcee() As PartyIdentification32
            Get
                Return _Invcee
            End Get
            Set(ByVal value As PartyIdentification32)
                _Invcee = value
            End Set
        End Property

        ''' <summary>
        ''' AddtlRmtInf is a list of free-text strings with a private setter, filled through Add
        ''' like RfrdDocInf.
        ''' </summary>
        <XmlElementAttribute("AddtlRmtInf")> _
        Public Property AddtlRmtInf() As Collection(Of String)
            Get
                Return Me._addtlRmtInf
            End Get
            Private Set(ByVal value As Collection(Of String))
                Me._addtlRmtInf = value
            End Set
        End Property

        ''' <summary>
        ''' Becomes True once the list holds at least one string, so an empty list is left out of
        ''' the XML.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public ReadOnly Property AddtlRmtInfSpecified() As Boolean
            Get
                Return Me.AddtlRmtInf.Count <> 0
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Identifies one referred document by type, number and an optional related date.
    ''' </summary>
    <Serializable> _
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
    <DebuggerStepThroughAttribute> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute("ReferredDocumentInformation3", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
    Public Class ReferredDocumentInformation3

        Private _Tp As ReferredDocumentType2

        Private _Nb As String

        Private _RltdDt As DateTime

        Private _RltdDtSpecified As Boolean

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Tp has no Specified companion, so it is omitted only when it is Nothing.
        ''' </summary>
        <XmlElementAttribute("Tp")> _
        Public Property Tp() As ReferredDocumentType2
            Get
                Return _Tp
            End Get
            Set(ByVal value As ReferredDocumentType2)
                _Tp = value
            End Set
        End Property

        <MinLength(1)> _
        <MaxLength(35)> _
        <XmlElementAttribute("Nb")> _
        Public Property Nb() As String
            Get
                Return _Nb
            End Get
            Set(ByVal value As String)
                _Nb = value
            End Set
        End Property

        ''' <summary>
        ''' Written in date-only form and only while RltdDtSpecified is True, so any time of day is
        ''' lost.
        ''' </summary>
        <XmlElementAttribute("RltdDt", DataType:="date")> _
        Public Property RltdDt() As DateTime
            Get
                Return _RltdDt
            End Get
            Set(ByVal value As DateTime)
                _RltdDt = value
            End Set
        End Property

        ''' <summary>
        ''' Deserialization sets this flag True when an RltdDt element is present. Callers who
        ''' assign RltdDt must also set this flag for the date to be written.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property RltdDtSpecified() As Boolean
            Get
                Return _RltdDtSpecified
            End Get
            Set(ByVal value As Boolean)
                _RltdDtSpecified = value
            End Set
        End Property
    End Class

End Namespace
