' Declares the XML shapes for tax records, tax periods and amounts, remittance locations and
' structured remittance information in ISO 20022 pain.008.001.08 messages, so that XmlSerializer
' can turn object trees into elements and read them back. Each class is a property bag whose
' public properties map one-to-one onto child elements, and nesting follows the object graph:
' TaxRecord2 holds a TaxPeriod2 and a TaxAmount2, whose TaxRecordDetails2 items each carry their
' own TaxPeriod2. Optional value-typed elements are paired with a Boolean ...Specified property
' that the serializer consults. Repeating elements are collections created in constructors, with a
' ...Specified flag derived from Count. Length and required rules sit in DataAnnotations
' attributes and are checked only when a validator runs; setters store any value.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Imports ObneZo.pain_001_001_03_003
Namespace pain_008_001_08
    
    ''' <summary>
    ''' One tax record made of six short text codes, an optional period, an optional amount and free
    ''' text. Every member is a reference type, so XmlSerializer writes an element only when its
    ''' property is not Nothing. Leaving a string at Nothing is how an optional code is left out.
    ''' DebuggerStepThrough makes the debugger step over these accessors rather than into them.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("TaxRecord2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class TaxRecord2
        
        ''' <summary>
        ''' Backing fields keep exactly what the setters receive; nothing is trimmed or
        ''' length-checked on assignment.
        ''' </summary>
        Private _Tp As String
        
        Private _Ctgy As String
        
        Private _CtgyDtls As String
        
        Private _DbtrSts As String
        
        Private _CertId As String
        
        Private _FrmsCd As String
        
        Private _Prd As TaxPeriod2
        
        Private _TaxAmt As TaxAmount2
        
        Private _AddtlInf As String
        
        ''' <summary>
        ''' MinLength(1) and MaxLength(35) only report failures when a DataAnnotations Validator is
        ''' run; a 36-character value is still stored and serialized unchanged. An empty string
        ''' fails MinLength, while Nothing passes it, so use Nothing to omit the element.
        ''' </summary>
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(35),  _
         XmlElementAttribute("Tp")>  _
        Public Property Tp() As String
            Get
                Return Me._Tp
            End Get
            Set
                Me._Tp = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same 1 to 35 character rule as Tp. Ctgy and CtgyDtls are independent here, so either can
        ''' be set without the other.
        ''' </summary>
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(35),  _
         XmlElementAttribute("Ctgy")>  _
        Public Property Ctgy() As String
            Get
                Return Me._Ctgy
            End Get
            Set
                Me._Ctgy = value
            End Set
        End Property
        
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(35),  _
         XmlElementAttribute("CtgyDtls")>  _
        Public Property CtgyDtls() As String
            Get
                Return Me._CtgyDtls
            End Get
            Set
                Me._CtgyDtls = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same rule as Tp; the value is written as given, with no code list check in this class.
        ''' </summary>
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(35),  _
         XmlElementAttribute("DbtrSts")>  _
        Public Property DbtrSts() As String
            Get
                Return Me._DbtrSts
            End Get
            Set
                Me._DbtrSts = value
            End Set
        End Property
        
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(35),  _
         XmlElementAttribute("CertId")>  _
        Public Property CertId() As String
            Get
                Return Me._CertId
            End Get
            Set
                Me._CertId = value
            End Set
        End Property
        
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(35),  _
         XmlElementAttribute("FrmsCd")>  _
        Public Property FrmsCd() As String
            Get
                Return Me._FrmsCd
            End Get
            Set
                Me._FrmsCd = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing omits Prd. When it is set, the TaxPeriod2 flags decide which children appear, so
        ''' a fresh TaxPeriod2 with nothing set still writes an empty Prd element.
        ''' </summary>
        <XmlElementAttribute("Prd")>  _
        Public Property Prd() As TaxPeriod2
            Get
                Return Me._Prd
            End Get
            Set
                Me._Prd = value
            End Set
        End Property
        
        ''' <summary>
        ''' A new TaxAmount2 has RateSpecified False and an empty Dtls, so assigning one without
        ''' filling it writes only the amount elements that are not Nothing.
        ''' </summary>
        <XmlElementAttribute("TaxAmt")>  _
        Public Property TaxAmt() As TaxAmount2
            Get
                Return Me._TaxAmt
            End Get
            Set
                Me._TaxAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Allows up to 140 characters, longer than the 35 allowed for the codes above; the minimum
        ''' of 1 still rejects an empty string.
        ''' </summary>
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(140),  _
         XmlElementAttribute("AddtlInf")>  _
        Public Property AddtlInf() As String
            Get
                Return Me._AddtlInf
            End Get
            Set
                Me._AddtlInf = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' A tax period given as a year, a period code, an explicit date range, or any mix. The three
    ''' parts are independent, so the serializer writes each one whose own condition holds.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("TaxPeriod2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class TaxPeriod2
        
        ''' <summary>
        ''' Yr cannot be Nothing because Date is a value type, so presence is carried by
        ''' _YrSpecified. It starts False, and XmlSerializer sets it True when it reads a Yr
        ''' element.
        ''' </summary>
        Private _Yr As Date
        
        Private _YrSpecified As Boolean
        
        Private _Tp As TaxRecordPeriod1Code
        
        Private _TpSpecified As Boolean
        
        Private _FrToDt As DatePeriod2
        
        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar date. Any time of day held
        ''' in the value is dropped on output and comes back as midnight on read.
        ''' </summary>
        <XmlElementAttribute("Yr", DataType:="date")>  _
        Public Property Yr() As Date
            Get
                Return Me._Yr
            End Get
            Set
                Me._Yr = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set this to True after assigning Yr; assigning Yr alone leaves the element out.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Public Property YrSpecified() As Boolean
            Get
                Return Me._YrSpecified
            End Get
            Set
                Me._YrSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as the enum member's XML name. If TpSpecified is False the element is skipped,
        ''' even when Tp holds a non-zero value.
        ''' </summary>
        <XmlElementAttribute("Tp")>  _
        Public Property Tp() As TaxRecordPeriod1Code
            Get
                Return Me._Tp
            End Get
            Set
                Me._Tp = value
            End Set
        End Property
        
        <XmlIgnoreAttribute()>  _
        Public Property TpSpecified() As Boolean
            Get
                Return Me._TpSpecified
            End Get
            Set
                Me._TpSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reference type, so presence follows Nothing rather than a flag.
        ''' </summary>
        <XmlElementAttribute("FrToDt")>  _
        Public Property FrToDt() As DatePeriod2
            Get
                Return Me._FrToDt
            End Get
            Set
                Me._FrToDt = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Start and end of a date range. Neither date has a Specified flag, so both are written
    ''' whenever the enclosing FrToDt is present.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("DatePeriod2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class DatePeriod2
        
        Private _FrDt As Date
        
        Private _ToDt As Date
        
        ''' <summary>
        ''' RequiredAttribute only rejects Nothing, and a Date is never Nothing, so this check
        ''' always passes. An unassigned FrDt is written as the default Date value instead of being
        ''' caught; AllowEmptyStrings has no effect on a Date.
        ''' </summary>
        <RequiredAttribute(AllowEmptyStrings:=true),  _
         XmlElementAttribute("FrDt", DataType:="date")>  _
        Public Property FrDt() As Date
            Get
                Return Me._FrDt
            End Get
            Set
                Me._FrDt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same as FrDt: always written, date part only, and the required check cannot fail.
        ''' </summary>
        <RequiredAttribute(AllowEmptyStrings:=true),  _
         XmlElementAttribute("ToDt", DataType:="date")>  _
        Public Property ToDt() As Date
            Get
                Return Me._ToDt
            End Get
            Set
                Me._ToDt = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Tax figures: an optional rate, a taxable base amount, a total amount and a per-period
    ''' breakdown list.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("TaxAmount2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class TaxAmount2
        
        ''' <summary>
        ''' Rate is a Decimal, so zero is a real value and cannot mean absent. For example, Rate 0
        ''' with RateSpecified True writes a Rate element holding 0, while any Rate with
        ''' RateSpecified False writes nothing.
        ''' </summary>
        Private _Rate As Decimal
        
        Private _RateSpecified As Boolean
        
        ''' <summary>
        ''' Each amount is written only when not Nothing; neither is required here.
        ''' </summary>
        Private _TaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount
        
        Private _TtlAmt As ActiveOrHistoricCurrencyAndAmount
        
        ''' <summary>
        ''' Created in the constructor and replaced only through the private setter inside this
        ''' class. Callers therefore always see the same collection instance.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Private _dtls As System.Collections.ObjectModel.Collection(Of TaxRecordDetails2)
        
        <XmlElementAttribute("Rate")>  _
        Public Property Rate() As Decimal
            Get
                Return Me._Rate
            End Get
            Set
                Me._Rate = value
            End Set
        End Property
        
        <XmlIgnoreAttribute()>  _
        Public Property RateSpecified() As Boolean
            Get
                Return Me._RateSpecified
            End Get
            Set
                Me._RateSpecified = value
            End Set
        End Property
        
        <XmlElementAttribute("TaxblBaseAmt")>  _
        Public Property TaxblBaseAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._TaxblBaseAmt
            End Get
            Set
                Me._TaxblBaseAmt = value
            End Set
        End Property
        
        <XmlElementAttribute("TtlAmt")>  _
        Public Property TtlAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._TtlAmt
            End Get
            Set
                Me._TtlAmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter is Private, so callers add and remove items on the returned collection
        ''' instead of replacing it. On read, XmlSerializer fills it through the getter in the same
        ''' way.
        ''' </summary>
        <XmlElementAttribute("Dtls")>  _
        Public Property Dtls() As System.Collections.ObjectModel.Collection(Of TaxRecordDetails2)
            Get
                Return Me._dtls
            End Get
            Private Set
                Me._dtls = value
            End Set
        End Property
        
        ''' <summary>
        ''' Derived from Count, so an empty list writes no Dtls elements. With two items added, the
        ''' flag is True and two Dtls elements are written in collection order. Reading it relies on
        ''' the constructor having created the collection.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property DtlsSpecified() As Boolean
            Get
                Return (Me.Dtls.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' Creating the collection here keeps Dtls non-Nothing from construction, which
        ''' DtlsSpecified and item-adding callers rely on.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me._dtls = New System.Collections.ObjectModel.Collection(Of TaxRecordDetails2)()
        End Sub
        
    End Class
    
    ''' <summary>
    ''' One line of a tax breakdown: an optional period of its own and a required amount.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("TaxRecordDetails2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class TaxRecordDetails2
        
        Private _Prd As TaxPeriod2
        
        Private _Amt As ActiveOrHistoricCurrencyAndAmount
        
        <XmlElementAttribute("Prd")>  _
        Public Property Prd() As TaxPeriod2
            Get
                Return Me._Prd
            End Get
            Set
                Me._Prd = value
            End Set
        End Property
        
        ''' <summary>
        ''' Required fails validation only when Amt is Nothing; AllowEmptyStrings has no effect on a
        ''' non-string type. The serializer does not enforce it and simply omits a Nothing Amt.
        ''' </summary>
        <RequiredAttribute(AllowEmptyStrings:=true),  _
         XmlElementAttribute("Amt")>  _
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._Amt
            End Get
            Set
                Me._Amt = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Where remittance information is delivered: an optional identifier plus any number of
    ''' location entries.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("RemittanceLocation7", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class RemittanceLocation7
        
        Private _RmtId As String
        
        <XmlIgnoreAttribute()>  _
        Private _rmtLctnDtls As System.Collections.ObjectModel.Collection(Of RemittanceLocationData1)
        
        ''' <summary>
        ''' Same 1 to 35 character rule as the tax codes; Nothing omits it.
        ''' </summary>
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(35),  _
         XmlElementAttribute("RmtId")>  _
        Public Property RmtId() As String
            Get
                Return Me._RmtId
            End Get
            Set
                Me._RmtId = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same private-setter pattern as TaxAmount2.Dtls: add entries to the existing collection.
        ''' </summary>
        <XmlElementAttribute("RmtLctnDtls")>  _
        Public Property RmtLctnDtls() As System.Collections.ObjectModel.Collection(Of RemittanceLocationData1)
            Get
                Return Me._rmtLctnDtls
            End Get
            Private Set
                Me._rmtLctnDtls = value
            End Set
        End Property
        
        ''' <summary>
        ''' An empty list means no RmtLctnDtls elements; each added entry becomes one element.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property RmtLctnDtlsSpecified() As Boolean
            Get
                Return (Me.RmtLctnDtls.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' The list must exist before RmtLctnDtlsSpecified reads Count.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me._rmtLctnDtls = New System.Collections.ObjectModel.Collection(Of RemittanceLocationData1)()
        End Sub
        
    End Class
    
    ''' <summary>
    ''' One delivery route: a method code plus an electronic address, a postal name and address, or
    ''' both. Each of ElctrncAdr and PstlAdr is written whenever it is not Nothing, independently of
    ''' Mtd.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("RemittanceLocationData1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class RemittanceLocationData1
        
        Private _Mtd As RemittanceLocationMethod2Code
        
        Private _ElctrncAdr As String
        
        Private _PstlAdr As NameAndAddress16
        
        ''' <summary>
        ''' Mtd has no Specified flag, so it is always written with whatever value it holds,
        ''' including the enum's zero value if never assigned. Required always passes because an
        ''' enum value is never Nothing.
        ''' </summary>
        <RequiredAttribute(AllowEmptyStrings:=true),  _
         XmlElementAttribute("Mtd")>  _
        Public Property Mtd() As RemittanceLocationMethod2Code
            Get
                Return Me._Mtd
            End Get
            Set
                Me._Mtd = value
            End Set
        End Property
        
        ''' <summary>
        ''' Allows up to 2048 characters, far more than the 35 used for identifiers.
        ''' </summary>
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(2048),  _
         XmlElementAttribute("ElctrncAdr")>  _
        Public Property ElctrncAdr() As String
            Get
                Return Me._ElctrncAdr
            End Get
            Set
                Me._ElctrncAdr = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reference type: written only when not Nothing.
        ''' </summary>
        <XmlElementAttribute("PstlAdr")>  _
        Public Property PstlAdr() As NameAndAddress16
            Get
                Return Me._PstlAdr
            End Get
            Set
                Me._PstlAdr = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' A name paired with a postal address, both marked required.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("NameAndAddress16", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class NameAndAddress16
        
        Private _Nm As String
        
        Private _Adr As PostalAddress24
        
        ''' <summary>
        ''' AllowEmptyStrings True lets an empty string pass Required, but MinLength(1) still
        ''' rejects it. So only a non-empty name of at most 140 characters passes validation.
        ''' </summary>
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(140),  _
         RequiredAttribute(AllowEmptyStrings:=true),  _
         XmlElementAttribute("Nm")>  _
        Public Property Nm() As String
            Get
                Return Me._Nm
            End Get
            Set
                Me._Nm = value
            End Set
        End Property
        
        ''' <summary>
        ''' Required fails validation when Adr is Nothing; the serializer just omits it.
        ''' </summary>
        <RequiredAttribute(AllowEmptyStrings:=true),  _
         XmlElementAttribute("Adr")>  _
        Public Property Adr() As PostalAddress24
            Get
                Return Me._Adr
            End Get
            Set
                Me._Adr = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Remittance information as unstructured text lines, structured blocks, or both. Both lists
    ''' start empty, so nothing is written until items are added.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("RemittanceInformation16", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class RemittanceInformation16
        
        <XmlIgnoreAttribute()>  _
        Private _ustrd As System.Collections.ObjectModel.Collection(Of String)
        
        <XmlIgnoreAttribute()>  _
        Private _strd As System.Collections.ObjectModel.Collection(Of StructuredRemittanceInformation16)
        
        ''' <summary>
        ''' Unlike the other collections in this file, this setter is Public, so a caller can
        ''' replace the list. Assigning Nothing makes UstrdSpecified throw NullReferenceException
        ''' when it is read.
        ''' </summary>
        <XmlElementAttribute("Ustrd")>  _
        Public Property Ustrd() As System.Collections.ObjectModel.Collection(Of String)
            Get
                Return Me._ustrd
            End Get
            Set
                Me._ustrd = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each string in Ustrd becomes its own Ustrd element; an empty list writes none.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property UstrdSpecified() As Boolean
            Get
                Return (Me.Ustrd.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' Both lists are created here because both Specified properties read Count.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me._ustrd = New System.Collections.ObjectModel.Collection(Of String)()
            Me._strd = New System.Collections.ObjectModel.Collection(Of StructuredRemittanceInformation16)()
        End Sub
        
        ''' <summary>
        ''' Private setter: add StructuredRemittanceInformation16 items to the existing collection.
        ''' </summary>
        <XmlElementAttribute("Strd")>  _
        Public Property Strd() As System.Collections.ObjectModel.Collection(Of StructuredRemittanceInformation16)
            Get
                Return Me._strd
            End Get
            Private Set
                Me._strd = value
            End Set
        End Property
        
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property StrdSpecified() As Boolean
            Get
                Return (Me.Strd.Count <> 0)
            End Get
        End Property
        
    End Class
    
    ''' <summary>
    ''' A structured remittance block linking referred documents, amounts, a creditor reference,
    ''' invoicer and invoicee parties, and tax and garnishment details, plus free-text lines. Only
    ''' the two repeating members are created up front. The single-valued members stay Nothing and
    ''' are omitted until assigned.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("StructuredRemittanceInformation16", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class StructuredRemittanceInformation16
        
        <XmlIgnoreAttribute()>  _
        Private _rfrdDocInf As System.Collections.ObjectModel.Collection(Of ReferredDocumentInformation7)
        
        Private _RfrdDocAmt As RemittanceAmount2
        
        Private _CdtrRefInf As CreditorReferenceInformation2
        
        Private _Invcr As PartyIdentification135
        
        Private _Invcee As PartyIdentification135
        
        Private _TaxRmt As TaxInformation7
        
        Private _GrnshmtRmt As Garnishment3
        
        <XmlIgnoreAttribute()>  _
        Private _addtlRmtInf As System.Collections.ObjectModel.Collection(Of String)
        
        ''' <summary>
        ''' Private setter: add ReferredDocumentInformation7 items to the existing collection; each
        ''' becomes one RfrdDocInf element.
        ''' </summary>
        <XmlElementAttribute("RfrdDocInf")>  _
        Public Property RfrdDocInf() As System.Collections.ObjectModel.Collection(Of ReferredDocumentInformation7)
            Get
                Return Me._rfrdDocInf
            End Get
            Private Set
                Me._rfrdDocInf = value
            End Set
        End Property
        
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property RfrdDocInfSpecified() As Boolean
            Get
                Return (Me.RfrdDocInf.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' Only RfrdDocInf and AddtlRmtInf are created; every single-valued reference member starts
        ''' as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me._rfrdDocInf = New System.Collections.ObjectModel.Collection(Of ReferredDocumentInformation7)()
            Me._addtlRmtInf = New System.Collections.ObjectModel.Collection(Of String)()
        End Sub
        
        <XmlElementAttribute("RfrdDocAmt")>  _
        Public Property RfrdDocAmt() As RemittanceAmount2
            Get
                Return Me._RfrdDocAmt
            End Get
            Set
                Me._RfrdDocAmt = value
            End Set
        End Property
        
        <XmlElementAttribute("CdtrRefInf")>  _
        Public Property CdtrRefInf() As CreditorReferenceInformation2
            Get
                Return Me._CdtrRefInf
            End Get
            Set
                Me._CdtrRefInf = value
            End Set
        End Property
        
        ''' <summary>
        ''' Invcr and Invcee share a type but are separate references. Assigning one instance to
        ''' both writes its contents twice, once under each element name.
        ''' </summary>
        <XmlElementAttribute("Invcr")>  _
        Public Property Invcr() As PartyIdentification135
            Get
                Return Me._Invcr
            End Get
            Set
                Me._Invcr = value
            End Set
        End Property
        
        <XmlElementAttribute("Invcee")>  _
        Public Property Invcee() As PartyIdentification135
            Get
                Return Me._Invcee
            End Get
            Set
                Me._Invcee = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when not Nothing; its contents follow the TaxInformation7 type's own rules.
        ''' </summary>
        <XmlElementAttribute("TaxRmt")>  _
        Public Property TaxRmt() As TaxInformation7
            Get
                Return Me._TaxRmt
            End Get
            Set
                Me._TaxRmt = value
            End Set
        End Property
        
        <XmlElementAttribute("GrnshmtRmt")>  _
        Public Property GrnshmtRmt() As Garnishment3
            Get
                Return Me._GrnshmtRmt
            End Get
            Set
                Me._GrnshmtRmt = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each string is written as a separate AddtlRmtInf element. Individual strings carry no
        ''' length attribute here.
        ''' </summary>
        <XmlElementAttribute("AddtlRmtInf")>  _
        Public Property AddtlRmtInf() As System.Collections.ObjectModel.Collection(Of String)
            Get
                Return Me._addtlRmtInf
            End Get
            Private Set
                Me._addtlRmtInf = value
            End Set
        End Property
        
        ''' <summary>
        ''' True as soon as one line is added; an empty list writes no AddtlRmtInf elements.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property AddtlRmtInfSpecified() As Boolean
            Get
                Return (Me.AddtlRmtInf.Count <> 0)
            End Get
        End Property
        
    End Class
    
    ''' <summary>
    ''' One referred document: its type, number, an optional related date and line-level details.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("ReferredDocumentInformation7", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class ReferredDocumentInformation7
        
        Private _Tp As ReferredDocumentType4
        
        Private _Nb As String
        
        Private _RltdDt As Date
        
        ''' <summary>
        ''' Same presence pattern as TaxPeriod2.Yr: RltdDt is written only while this flag is True.
        ''' </summary>
        Private _RltdDtSpecified As Boolean
        
        <XmlIgnoreAttribute()>  _
        Private _lineDtls As System.Collections.ObjectModel.Collection(Of DocumentLineInformation1)
        
        <XmlElementAttribute("Tp")>  _
        Public Property Tp() As ReferredDocumentType4
            Get
                Return Me._Tp
            End Get
            Set
                Me._Tp = value
            End Set
        End Property
        
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(35),  _
         XmlElementAttribute("Nb")>  _
        Public Property Nb() As String
            Get
                Return Me._Nb
            End Get
            Set
                Me._Nb = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only the date part is serialized, as with TaxPeriod2.Yr.
        ''' </summary>
        <XmlElementAttribute("RltdDt", DataType:="date")>  _
        Public Property RltdDt() As Date
            Get
                Return Me._RltdDt
            End Get
            Set
                Me._RltdDt = value
            End Set
        End Property
        
        <XmlIgnoreAttribute()>  _
        Public Property RltdDtSpecified() As Boolean
            Get
                Return Me._RltdDtSpecified
            End Get
            Set
                Me._RltdDtSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Private setter: add DocumentLineInformation1 items to the existing collection.
        ''' </summary>
        <XmlElementAttribute("LineDtls")>  _
        Public Property LineDtls() As System.Collections.ObjectModel.Collection(Of DocumentLineInformation1)
            Get
                Return Me._lineDtls
            End Get
            Private Set
                Me._lineDtls = value
            End Set
        End Property
        
        ''' <summary>
        ''' Derived from Count, so an empty list writes no LineDtls elements.
        ''' </summary>
        <XmlIgnoreAttribute()>  _
        Public ReadOnly Property LineDtlsSpecified() As Boolean
            Get
                Return (Me.LineDtls.Count <> 0)
            End Get
        End Property
        
        ''' <summary>
        ''' Creates LineDtls so that LineDtlsSpecified and callers can use it immediately.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me._lineDtls = New System.Collections.ObjectModel.Collection(Of DocumentLineInformation1)()
        End Sub
        
    End Class
    
    ''' <summary>
    ''' A document type given as a code-or-proprietary choice, plus an optional issuer.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("ReferredDocumentType4", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class ReferredDocumentType4
        
        Private _CdOrPrtry As ReferredDocumentType3Choice
        
        Private _Issr As String
        
        ''' <summary>
        ''' Required fails validation when CdOrPrtry is Nothing, and the serializer then omits the
        ''' element.
        ''' </summary>
        <RequiredAttribute(AllowEmptyStrings:=true),  _
         XmlElementAttribute("CdOrPrtry")>  _
        Public Property CdOrPrtry() As ReferredDocumentType3Choice
            Get
                Return Me._CdOrPrtry
            End Get
            Set
                Me._CdOrPrtry = value
            End Set
        End Property
        
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(35),  _
         XmlElementAttribute("Issr")>  _
        Public Property Issr() As String
            Get
                Return Me._Issr
            End Get
            Set
                Me._Issr = value
            End Set
        End Property
        
    End Class
    
    ''' <summary>
    ''' Holds both alternatives of the choice side by side. The serializer writes Cd when
    ''' CdSpecified is True and Prtry when it is not Nothing. So which alternative appears depends
    ''' on what the caller sets, and setting both writes both elements.
    ''' </summary>
    <Serializable(),  _
     GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
     DebuggerStepThrough(),  _
     DesignerCategoryAttribute("code"),  _
     XmlTypeAttribute("ReferredDocumentType3Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>  _
    Public Class ReferredDocumentType3Choice
        
        Private _Cd As DocumentType6Code
        
        Private _CdSpecified As Boolean
        
        Private _Prtry As String
        
        ''' <summary>
        ''' Written only while CdSpecified is True; assigning Cd alone does not set the flag.
        ''' </summary>
        <XmlElementAttribute("Cd")>  _
        Public Property Cd() As DocumentType6Code
            Get
                Return Me._Cd
            End Get
            Set
                Me._Cd = value
            End Set
        End Property
        
        <XmlIgnoreAttribute()>  _
        Public Property CdSpecified() As Boolean
            Get
                Return Me._CdSpecified
            End Get
            Set
                Me._CdSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same 1 to 35 character rule as the other identifiers; Nothing omits it.
        ''' </summary>
        <MinLengthAttribute(1),  _
         MaxLengthAttribute(35),  _
         XmlElementAttribute("Prtry")>  _
        Public Property Prtry() As String
            Get
                Return Me._Prtry
            End Get
            Set
                Me._Prtry = value
            End Set
        End Property
        
    End Class
    
End Namespace
