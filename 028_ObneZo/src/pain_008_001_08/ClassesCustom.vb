' Defines the XmlSerializer data classes for the ISO 20022 pain.008.001.08 schema namespace, one
' class per XML complex type, nested by reference: a direct debit transaction holds mandate
' information, and a regulatory or tax block holds its parties and repeated records. Every
' property is a plain get/set over a private field, so values pass through unchanged and the
' serializer alone decides what appears in the XML. Optional value-type elements (dates, Booleans,
' enums, numbers) are paired with a Boolean property whose name ends in Specified, and that flag
' must be set before the value is written. Repeated elements are exposed as collections created
' with the object, and their Specified flag is derived from the item count. The length and pattern
' attributes are DataAnnotations metadata that are checked only when a validator is run; the
' setters never check them.
Imports System.ComponentModel.DataAnnotations
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

Imports ObneZo.pain_001_001_03_003
Namespace pain_008_001_08
    ''' <summary>
    ''' Maps the DirectDebitTransaction10 type. XmlSerializer writes a reference-typed property as a
    ''' child element only when it is not Nothing, so a new instance with nothing assigned
    ''' serializes as an empty element.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute("DirectDebitTransaction10", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     Serializable,
     DebuggerStepThrough(),
     ComponentModel.DesignerCategory("code")>
    Public Class DirectDebitTransaction10
        ''' <summary>
        ''' Holds the assigned MandateRelatedInformation14 object itself, not a copy, so changes
        ''' made to that object after assignment still appear when this transaction is serialized.
        ''' </summary>
        Private _MndtRltdInf As MandateRelatedInformation14
        <System.Xml.Serialization.XmlElement("MndtRltdInf")>
        Public Property MndtRltdInf() As MandateRelatedInformation14
            Get
                Return Me._MndtRltdInf
            End Get
            Set
                Me._MndtRltdInf = value
            End Set
        End Property

        Private _CdtrSchmeId As PartyIdentification135
        <System.Xml.Serialization.XmlElement("CdtrSchmeId")>
        Public Property CdtrSchmeId() As PartyIdentification135
            Get
                Return Me._CdtrSchmeId
            End Get
            Set
                Me._CdtrSchmeId = value
            End Set
        End Property

        ''' <summary>
        ''' If validated, a 36-character identifier fails MaxLength(35) and an empty string fails
        ''' MinLength(1). Nothing passes both attributes and simply leaves the element out.
        ''' </summary>
        Private _PreNtfctnId As String
        <System.Xml.Serialization.XmlElement("PreNtfctnId"),
         MinLength(1),
         MaxLength(35)>
        Public Property PreNtfctnId() As String
            Get
                Return Me._PreNtfctnId
            End Get
            Set
                Me._PreNtfctnId = value
            End Set
        End Property

        ''' <summary>
        ''' Because Date is a value type it is never Nothing, so presence depends on
        ''' PreNtfctnDtSpecified. DataType "date" writes only the calendar date in yyyy-MM-dd form
        ''' and drops the time part.
        ''' </summary>
        Private _PreNtfctnDt As Date
        <System.Xml.Serialization.XmlElement("PreNtfctnDt", DataType:="date")>
        Public Property PreNtfctnDt() As Date
            Get
                Return Me._PreNtfctnDt
            End Get
            Set
                Me._PreNtfctnDt = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer links this flag to PreNtfctnDt through the Specified suffix. When the flag
        ''' is False the date is not written, and on reading the flag becomes True only if the
        ''' element was present. Assigning PreNtfctnDt without also setting this flag leaves the
        ''' date out of the XML without any error.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property PreNtfctnDtSpecified() As Boolean
            Get
                Return Me._PreNtfctnDtSpecified
            End Get
            Set
                Me._PreNtfctnDtSpecified = value
            End Set
        End Property

        Private _PreNtfctnDtSpecified As Boolean
    End Class

    ''' <summary>
    ''' Maps MandateRelatedInformation14, the mandate data attached to a transaction. Each optional
    ''' date, plus the amendment Boolean, carries its own Specified flag, so each one is included
    ''' independently.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute("MandateRelatedInformation14", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     Serializable,
     DebuggerStepThrough(),
     ComponentModel.DesignerCategory("code")>
    Public Class MandateRelatedInformation14
        ''' <summary>
        ''' Required to be 1 to 35 characters when validated. An empty string fails MinLength(1),
        ''' while Nothing passes and produces no MndtId element.
        ''' </summary>
        Private _MndtId As String
        <System.Xml.Serialization.XmlElement("MndtId"),
         MinLength(1),
         MaxLength(35)>
        Public Property MndtId() As String
            Get
                Return Me._MndtId
            End Get
            Set
                Me._MndtId = value
            End Set
        End Property

        Private _DtOfSgntr As Date
        <System.Xml.Serialization.XmlElement("DtOfSgntr", DataType:="date")>
        Public Property DtOfSgntr() As Date
            Get
                Return Me._DtOfSgntr
            End Get
            Set
                Me._DtOfSgntr = value
            End Set
        End Property

        ''' <summary>
        ''' Must be True for DtOfSgntr to be written. A deserialized document without a DtOfSgntr
        ''' element leaves this False and DtOfSgntr at its default Date value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property DtOfSgntrSpecified() As Boolean
            Get
                Return Me._DtOfSgntrSpecified
            End Get
            Set
                Me._DtOfSgntrSpecified = value
            End Set
        End Property

        Private _DtOfSgntrSpecified As Boolean

        ''' <summary>
        ''' The Boolean's False is indistinguishable from "not given", so the companion flag
        ''' decides. For example, AmdmntInd = True with AmdmntIndSpecified still False writes no
        ''' AmdmntInd element; both must be True to produce an element containing true.
        ''' </summary>
        Private _AmdmntInd As Boolean
        Private _AmdmntIndSpecified As Boolean
        <System.Xml.Serialization.XmlElement("AmdmntInd")>
        Public Property AmdmntInd() As Boolean
            Get
                Return Me._AmdmntInd
            End Get
            Set
                Me._AmdmntInd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property AmdmntIndSpecified() As Boolean
            Get
                Return Me._AmdmntIndSpecified
            End Get
            Set
                Me._AmdmntIndSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Written only when an object is assigned. No code here ties it to AmdmntInd, so either
        ''' can be present without the other.
        ''' </summary>
        Private _AmdmntInfDtls As AmendmentInformationDetails13
        <System.Xml.Serialization.XmlElement("AmdmntInfDtls")>
        Public Property AmdmntInfDtls() As AmendmentInformationDetails13
            Get
                Return Me._AmdmntInfDtls
            End Get
            Set
                Me._AmdmntInfDtls = value
            End Set
        End Property

        ''' <summary>
        ''' The only string in this class allowed up to 1025 characters. Like the other limits, it
        ''' is not enforced when the value is stored.
        ''' </summary>
        Private _ElctrncSgntr As String
        <System.Xml.Serialization.XmlElement("ElctrncSgntr"),
         MinLength(1),
         MaxLength(1025)>
        Public Property ElctrncSgntr() As String
            Get
                Return Me._ElctrncSgntr
            End Get
            Set
                Me._ElctrncSgntr = value
            End Set
        End Property

        ''' <summary>
        ''' FrstColltnDt and FnlColltnDt each have their own Specified flag, so either, both or
        ''' neither can be emitted. No code here compares the two dates.
        ''' </summary>
        Private _FrstColltnDt As Date
        <System.Xml.Serialization.XmlElement("FrstColltnDt", DataType:="date")>
        Public Property FrstColltnDt() As Date
            Get
                Return Me._FrstColltnDt
            End Get
            Set
                Me._FrstColltnDt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property FrstColltnDtSpecified() As Boolean
            Get
                Return Me._FrstColltnDtSpecified
            End Get
            Set
                Me._FrstColltnDtSpecified = value
            End Set
        End Property

        Private _FrstColltnDtSpecified As Boolean

        Private _FnlColltnDt As Date
        <System.Xml.Serialization.XmlElement("FnlColltnDt", DataType:="date")>
        Public Property FnlColltnDt() As Date
            Get
                Return Me._FnlColltnDt
            End Get
            Set
                Me._FnlColltnDt = value
            End Set
        End Property

        ''' <summary>
        ''' Controls whether FnlColltnDt is written. It is independent of FrstColltnDtSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property FnlColltnDtSpecified() As Boolean
            Get
                Return Me._FnlColltnDtSpecified
            End Get
            Set
                Me._FnlColltnDtSpecified = value
            End Set
        End Property

        Private _FnlColltnDtSpecified As Boolean

        Private _Frqcy As Frequency36Choice
        <System.Xml.Serialization.XmlElement("Frqcy")>
        Public Property Frqcy() As Frequency36Choice
            Get
                Return Me._Frqcy
            End Get
            Set
                Me._Frqcy = value
            End Set
        End Property

        Private _Rsn As MandateSetupReason1Choice
        <System.Xml.Serialization.XmlElement("Rsn")>
        Public Property Rsn() As MandateSetupReason1Choice
            Get
                Return Me._Rsn
            End Get
            Set
                Me._Rsn = value
            End Set
        End Property

        ''' <summary>
        ''' DataAnnotations anchors the pattern to the whole value, so "07" matches but "7" and
        ''' "123" do not. Nothing or an empty string is treated as valid by
        ''' RegularExpressionAttribute.
        ''' </summary>
        Private _TrckgDays As String
        <System.Xml.Serialization.XmlElement("TrckgDays"),
         RegularExpression("[0-9]{2}")>
        Public Property TrckgDays() As String
            Get
                Return Me._TrckgDays
            End Get
            Set
                Me._TrckgDays = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps a choice type with two alternatives, Cd (up to 4 characters) and Prtry (up to 35).
    ''' XmlSerializer writes every non-Nothing property, so assigning both produces both elements.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute("Purpose2Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     Serializable,
     DebuggerStepThrough(),
     ComponentModel.DesignerCategory("code")>
    Public Class Purpose2Choice
        Private _Cd As String
        <System.Xml.Serialization.XmlElement("Cd"),
         MinLength(1),
         MaxLength(4)>
        Public Property Cd() As String
            Get
                Return Me._Cd
            End Get
            Set
                Me._Cd = value
            End Set
        End Property

        Private _Prtry As String
        <System.Xml.Serialization.XmlElement("Prtry"),
         MinLength(1),
         MaxLength(35)>
        Public Property Prtry() As String
            Get
                Return Me._Prtry
            End Get
            Set
                Me._Prtry = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps RegulatoryReporting3: an optional indicator, an optional authority and zero or more
    ''' structured detail entries.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute("RegulatoryReporting3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     Serializable(),
     DebuggerStepThrough(),
     ComponentModel.DesignerCategory("code")>
    Public Class RegulatoryReporting3
        ''' <summary>
        ''' An enum field defaults to its zero-valued member, which would otherwise look like a real
        ''' choice. The companion flag decides whether DbtCdtRptgInd is written at all.
        ''' </summary>
        Private _DbtCdtRptgInd As RegulatoryReportingType1Code
        Private _DbtCdtRptgIndSpecified As Boolean
        <System.Xml.Serialization.XmlElement("DbtCdtRptgInd")>
        Public Property DbtCdtRptgInd() As RegulatoryReportingType1Code
            Get
                Return Me._DbtCdtRptgInd
            End Get
            Set
                Me._DbtCdtRptgInd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property DbtCdtRptgIndSpecified() As Boolean
            Get
                Return Me._DbtCdtRptgIndSpecified
            End Get
            Set
                Me._DbtCdtRptgIndSpecified = value
            End Set
        End Property

        Private _Authrty As RegulatoryAuthority2
        <System.Xml.Serialization.XmlElement("Authrty")>
        Public Property Authrty() As RegulatoryAuthority2
            Get
                Return Me._Authrty
            End Get
            Set
                Me._Authrty = value
            End Set
        End Property

        ''' <summary>
        ''' Created together with the object, so Dtls never returns Nothing unless replaced from
        ''' inside the class. Callers add entries to this instance. During reading, XmlSerializer
        ''' adds items through the getter, so the private setter does not stop deserialization.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Private _dtls As New Collection(Of StructuredRegulatoryReporting3)
        <System.Xml.Serialization.XmlElement("Dtls")>
        Public Property Dtls() As Collection(Of StructuredRegulatoryReporting3)
            Get
                Return Me._dtls
            End Get
            Private Set
                Me._dtls = value
            End Set
        End Property

        ''' <summary>
        ''' Derived from the count rather than stored, so it cannot drift out of step with the
        ''' collection. With zero items no Dtls element is written. With three items, three sibling
        ''' Dtls elements are written directly under this element, without a wrapper, because the
        ''' collection is marked XmlElement.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public ReadOnly Property DtlsSpecified() As Boolean
            Get
                Return Me.Dtls.Count <> 0
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Maps RegulatoryAuthority2: a name of 1 to 140 characters and a country value.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute("RegulatoryAuthority2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     Serializable(),
     DebuggerStepThrough(),
     ComponentModel.DesignerCategory("code")>
    Public Class RegulatoryAuthority2
        Private _Nm As String
        <System.Xml.Serialization.XmlElement("Nm"),
         MinLength(1),
         MaxLength(140)>
        Public Property Nm() As String
            Get
                Return Me._Nm
            End Get
            Set
                Me._Nm = value
            End Set
        End Property

        ''' <summary>
        ''' Anchored pattern requiring exactly two uppercase ASCII letters: "AB" matches, "ab" and
        ''' "ABC" do not. Nothing or an empty string passes validation and omits the element.
        ''' </summary>
        Private _Ctry As String
        <System.Xml.Serialization.XmlElement("Ctry"),
         RegularExpression("[A-Z]{2,2}")>
        Public Property Ctry() As String
            Get
                Return Me._Ctry
            End Get
            Set
                Me._Ctry = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps one structured regulatory detail entry: its type, an optional date with a Specified
    ''' flag, a country, a code of up to 10 characters, an amount and any number of free-text lines.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute("StructuredRegulatoryReporting3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     Serializable(),
     DebuggerStepThrough(),
     ComponentModel.DesignerCategory("code")>
    Public Class StructuredRegulatoryReporting3
        Private _Tp As String
        <System.Xml.Serialization.XmlElement("Tp"),
         MinLength(1),
         MaxLength(35)>
        Public Property Tp() As String
            Get
                Return Me._Tp
            End Get
            Set
                Me._Tp = value
            End Set
        End Property

        Private _Dt As Date
        <System.Xml.Serialization.XmlElement("Dt", DataType:="date")>
        Public Property Dt() As Date
            Get
                Return Me._Dt
            End Get
            Set
                Me._Dt = value
            End Set
        End Property

        ''' <summary>
        ''' Without this flag set, Dt is left out even after a date is assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property DtSpecified() As Boolean
            Get
                Return Me._DtSpecified
            End Get
            Set
                Me._DtSpecified = value
            End Set
        End Property

        Private _DtSpecified As Boolean

        Private _Ctry As String
        <System.Xml.Serialization.XmlElement("Ctry"),
         RegularExpression("[A-Z]{2,2}")>
        Public Property Ctry() As String
            Get
                Return Me._Ctry
            End Get
            Set
                Me._Ctry = value
            End Set
        End Property

        Private _Cd As String
        <System.Xml.Serialization.XmlElement("Cd"),
         MinLength(1),
         MaxLength(10)>
        Public Property Cd() As String
            Get
                Return Me._Cd
            End Get
            Set
                Me._Cd = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as a nested element when assigned, otherwise omitted.
        ''' </summary>
        Private _Amt As ActiveOrHistoricCurrencyAndAmount
        <System.Xml.Serialization.XmlElement("Amt")>
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._Amt
            End Get
            Set
                Me._Amt = value
            End Set
        End Property

        ''' <summary>
        ''' Each string in this collection becomes its own Inf element. The collection is created
        ''' here so callers can add lines directly.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Private _inf As New Collection(Of String)
        <System.Xml.Serialization.XmlElement("Inf")>
        Public Property Inf() As Collection(Of String)
            Get
                Return Me._inf
            End Get
            Private Set
                Me._inf = value
            End Set
        End Property

        ''' <summary>
        ''' False for an empty collection, so no Inf element is written; two strings produce two Inf
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public ReadOnly Property InfSpecified() As Boolean
            Get
                Return Me.Inf.Count <> 0
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Maps TaxInformation8: creditor and debtor tax parties, descriptive strings, two amounts, an
    ''' optional date and sequence number, and repeated tax records.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute("TaxInformation8", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     Serializable(),
     DebuggerStepThrough(),
     ComponentModel.DesignerCategory("code")>
    Public Class TaxInformation8
        Private _Cdtr As TaxParty1
        <System.Xml.Serialization.XmlElement("Cdtr")>
        Public Property Cdtr() As TaxParty1
            Get
                Return Me._Cdtr
            End Get
            Set
                Me._Cdtr = value
            End Set
        End Property

        Private _Dbtr As TaxParty2
        <System.Xml.Serialization.XmlElement("Dbtr")>
        Public Property Dbtr() As TaxParty2
            Get
                Return Me._Dbtr
            End Get
            Set
                Me._Dbtr = value
            End Set
        End Property

        Private _AdmstnZone As String
        <System.Xml.Serialization.XmlElement("AdmstnZone"),
         MinLength(1),
         MaxLength(35)>
        Public Property AdmstnZone() As String
            Get
                Return Me._AdmstnZone
            End Get
            Set
                Me._AdmstnZone = value
            End Set
        End Property

        Private _RefNb As String
        <System.Xml.Serialization.XmlElement("RefNb"),
         MinLength(1),
         MaxLength(140)>
        Public Property RefNb() As String
            Get
                Return Me._RefNb
            End Get
            Set
                Me._RefNb = value
            End Set
        End Property

        Private _Mtd As String
        <System.Xml.Serialization.XmlElement("Mtd"),
         MinLength(1),
         MaxLength(35)>
        Public Property Mtd() As String
            Get
                Return Me._Mtd
            End Get
            Set
                Me._Mtd = value
            End Set
        End Property

        Private _TtlTaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount
        <System.Xml.Serialization.XmlElement("TtlTaxblBaseAmt")>
        Public Property TtlTaxblBaseAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._TtlTaxblBaseAmt
            End Get
            Set
                Me._TtlTaxblBaseAmt = value
            End Set
        End Property

        Private _TtlTaxAmt As ActiveOrHistoricCurrencyAndAmount
        <System.Xml.Serialization.XmlElement("TtlTaxAmt")>
        Public Property TtlTaxAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._TtlTaxAmt
            End Get
            Set
                Me._TtlTaxAmt = value
            End Set
        End Property

        Private _Dt As Date
        <System.Xml.Serialization.XmlElement("Dt", DataType:="date")>
        Public Property Dt() As Date
            Get
                Return Me._Dt
            End Get
            Set
                Me._Dt = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property DtSpecified() As Boolean
            Get
                Return Me._DtSpecified
            End Get
            Set
                Me._DtSpecified = value
            End Set
        End Property

        Private _DtSpecified As Boolean

        ''' <summary>
        ''' A Long that defaults to 0, so a sequence number of 0 is written only when SeqNbSpecified
        ''' is True.
        ''' </summary>
        Private _SeqNb As Long
        <System.Xml.Serialization.XmlElement("SeqNb")>
        Public Property SeqNb() As Long
            Get
                Return Me._SeqNb
            End Get
            Set
                Me._SeqNb = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property SeqNbSpecified() As Boolean
            Get
                Return Me._SeqNbSpecified
            End Get
            Set
                Me._SeqNbSpecified = value
            End Set
        End Property

        Private _SeqNbSpecified As Boolean

        ''' <summary>
        ''' Starts empty with the object. Records are added to this instance, because the setter is
        ''' private.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Private _rcrd As New Collection(Of TaxRecord2)
        <System.Xml.Serialization.XmlElement("Rcrd")>
        Public Property Rcrd() As Collection(Of TaxRecord2)
            Get
                Return Me._rcrd
            End Get
            Private Set
                Me._rcrd = value
            End Set
        End Property

        ''' <summary>
        ''' Count-based flag: an empty record list writes no Rcrd element, and each added TaxRecord2
        ''' becomes one Rcrd element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public ReadOnly Property RcrdSpecified() As Boolean
            Get
                Return Me.Rcrd.Count <> 0
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Maps TaxParty1, used for the creditor side of TaxInformation8. It has three optional strings
    ''' of 1 to 35 characters.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute("TaxParty1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     Serializable(),
     DebuggerStepThrough(),
     ComponentModel.DesignerCategory("code")>
    Public Class TaxParty1
        Private _TaxId As String
        <System.Xml.Serialization.XmlElement("TaxId"),
         MinLength(1),
         MaxLength(35)>
        Public Property TaxId() As String
            Get
                Return Me._TaxId
            End Get
            Set
                Me._TaxId = value
            End Set
        End Property

        Private _RegnId As String
        <System.Xml.Serialization.XmlElement("RegnId"),
         MinLength(1),
         MaxLength(35)>
        Public Property RegnId() As String
            Get
                Return Me._RegnId
            End Get
            Set
                Me._RegnId = value
            End Set
        End Property

        Private _TaxTp As String
        <System.Xml.Serialization.XmlElement("TaxTp"),
         MinLength(1),
         MaxLength(35)>
        Public Property TaxTp() As String
            Get
                Return Me._TaxTp
            End Get
            Set
                Me._TaxTp = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps TaxParty2, used for the debtor side. It has the same three strings as TaxParty1, plus
    ''' an optional authorisation block.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute("TaxParty2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     Serializable(),
     DebuggerStepThrough(),
     ComponentModel.DesignerCategory("code")>
    Public Class TaxParty2
        Private _TaxId As String
        <System.Xml.Serialization.XmlElement("TaxId"),
         MinLength(1),
         MaxLength(35)>
        Public Property TaxId() As String
            Get
                Return Me._TaxId
            End Get
            Set
                Me._TaxId = value
            End Set
        End Property

        Private _RegnId As String
        <System.Xml.Serialization.XmlElement("RegnId"),
         MinLength(1),
         MaxLength(35)>
        Public Property RegnId() As String
            Get
                Return Me._RegnId
            End Get
            Set
                Me._RegnId = value
            End Set
        End Property

        Private _TaxTp As String
        <System.Xml.Serialization.XmlElement("TaxTp"),
         MinLength(1),
         MaxLength(35)>
        Public Property TaxTp() As String
            Get
                Return Me._TaxTp
            End Get
            Set
                Me._TaxTp = value
            End Set
        End Property

        Private _Authstn As TaxAuthorisation1
        <System.Xml.Serialization.XmlElement("Authstn")>
        Public Property Authstn() As TaxAuthorisation1
            Get
                Return Me._Authstn
            End Get
            Set
                Me._Authstn = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Maps TaxAuthorisation1: a title of up to 35 characters and a name of up to 140. Either is
    ''' omitted when Nothing.
    ''' </summary>
    <Xml.Serialization.XmlTypeAttribute("TaxAuthorisation1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
     CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
     Serializable(),
     DebuggerStepThrough(),
     ComponentModel.DesignerCategory("code")>
    Public Class TaxAuthorisation1
        Private _Titl As String
        <System.Xml.Serialization.XmlElement("Titl"),
         MinLength(1),
         MaxLength(35)>
        Public Property Titl() As String
            Get
                Return Me._Titl
            End Get
            Set
                Me._Titl = value
            End Set
        End Property

        Private _Nm As String
        <System.Xml.Serialization.XmlElement("Nm"),
         MinLength(1),
         MaxLength(140)>
        Public Property Nm() As String
            Get
                Return Me._Nm
            End Get
            Set
                Me._Nm = value
            End Set
        End Property
    End Class

End Namespace
