Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Imports ObneZo.pain_001_001_03_003
Namespace pain_008_001_08
''' <summary>
''' Choice between a coded and a proprietary name of the identification scheme of an account.
''' </summary>
<System.Serializable>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 Global.System.Xml.Serialization.XmlTypeAttribute("AccountSchemeName1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class AccountSchemeName1Choice

    ''' <summary>
    ''' These DataAnnotations rules are checked only when a Validator is run, never by the setters
    ''' or by XmlSerializer. MinLength(1) lets Nothing pass but rejects "", and a Nothing string
    ''' writes no element. Cd and Prtry are alternatives, but when both are set both elements are
    ''' written, because nothing here picks one.
    ''' </summary>
    Private _Cd As String

    ''' <summary>
    ''' Prtry allows 1 to 35 characters, against 4 for Cd.
    ''' </summary>
    Private _Prtry As String

    ''' <summary>
    ''' Name of the identification scheme, in a coded form as published in an external list.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(4)>
    <Xml.Serialization.XmlElementAttribute("Cd")>
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set(ByVal value As String)
            Me._Cd = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the identification scheme, in a proprietary form.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <Xml.Serialization.XmlElementAttribute("Prtry")>
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set(ByVal value As String)
            Me._Prtry = value
        End Set
    End Property

End Class

''' <summary>
''' Amount of money to be moved between the debtor and creditor, before deduction of charges, expressed in the currency as ordered by the initiating party.
''' </summary>
<System.Serializable>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 Global.System.Xml.Serialization.XmlTypeAttribute("ActiveOrHistoricCurrencyAndAmount", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class ActiveOrHistoricCurrencyAndAmount

    ''' <summary>
    ''' Value is written as the element's own text (XmlText), and Ccy as an attribute of the same
    ''' element. For example, Value 12.5 with Ccy "EUR" gives Ccy="EUR" with text 12.5.
    ''' XmlSerializer formats the decimal with the invariant culture, so the separator is always a
    ''' dot whatever the thread culture. Being a Decimal, Value is always written, as 0 when never
    ''' set.
    ''' </summary>
    Private _Value As Decimal

    ''' <summary>
    ''' RegularExpression must match the whole string, so Ccy needs exactly three uppercase letters:
    ''' "EUR" passes, while "eur" and "EURO" fail. Required with AllowEmptyStrings accepts "", and
    ''' the pattern check lets an empty string through as well, so only Nothing fails validation.
    ''' </summary>
    Private _Ccy As String

    ''' <summary>
    ''' Amount of money to be moved between the debtor and creditor, before deduction of charges, expressed in the currency as ordered by the initiating party.
    ''' </summary>
    <Xml.Serialization.XmlTextAttribute()>
    Public Property Value() As Decimal
        Get
            Return Me._Value
        End Get
        Set(ByVal value As Decimal)
            Me._Value = value
        End Set
    End Property

    ''' <summary>
    ''' Specifies the currency of the amount.
    ''' </summary>
    <DataAnnotations.RegularExpression("[A-Z]{3,3}")>
    <DataAnnotations.Required(AllowEmptyStrings:=True)>
    <Xml.Serialization.XmlAttributeAttribute("Ccy")>
    Public Property Ccy() As String
        Get
            Return Me._Ccy
        End Get
        Set(ByVal value As String)
            Me._Ccy = value
        End Set
    End Property

End Class

''' <summary>
''' Identifies the type of address. ISO20022
''' </summary>
<System.Serializable>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 Global.System.Xml.Serialization.XmlTypeAttribute("AddressType3Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class AddressType3Choice

    ''' <summary>
    ''' Cd is an enum, a value type, so it can never be Nothing. Without the CdSpecified flag the
    ''' serializer could not tell an unset Cd from the enum's default member, which Cd holds until
    ''' it is assigned.
    ''' </summary>
    Private _Cd As AddressType2Code

    ''' <summary>
    ''' XmlSerializer writes Cd only while CdSpecified is True, and sets it to True when it reads a
    ''' Cd element. Assigning Cd alone leaves the flag False, so the element is silently dropped
    ''' unless the caller sets both.
    ''' </summary>
    Private _CdSpecified As Boolean

    Private _Prtry As GenericIdentification30

    ''' <summary>
    ''' Identifies the type of address. ISO20022
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Cd")>
    Public Property Cd() As AddressType2Code
        Get
            Return Me._Cd
        End Get
        Set(ByVal value As AddressType2Code)
            Me._Cd = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. It only steers whether Cd is written.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()>
    Public Property CdSpecified() As Boolean
        Get
            Return Me._CdSpecified
        End Get
        Set(ByVal value As Boolean)
            Me._CdSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Prtry is the alternative to Cd. A Nothing value writes no element, so no flag is needed for
    ''' this reference type.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Prtry")>
    Public Property Prtry() As GenericIdentification30
        Get
            Return Me._Prtry
        End Get
        Set(ByVal value As GenericIdentification30)
            Me._Prtry = value
        End Set
    End Property

End Class

''' <summary>
''' Generic identification, in a proprietary form.
''' </summary>
<System.Serializable>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 Global.System.Xml.Serialization.XmlTypeAttribute("GenericIdentification30", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class GenericIdentification30

    ''' <summary>
    ''' Id must be exactly four ASCII letters or digits, for example "AB12".
    ''' Required(AllowEmptyStrings:=True) rejects only Nothing, and the pattern check does not
    ''' reject "".
    ''' </summary>
    Private _Id As String

    ''' <summary>
    ''' Issr is the only member here combining Required with MinLength(1). Nothing fails Required
    ''' and "" fails MinLength, so validation needs 1 to 35 characters.
    ''' </summary>
    Private _Issr As String

    Private _SchmeNm As String

    ''' <summary>
    ''' Proprietary information, often a code, issued by the scheme issuer.
    ''' </summary>
    <DataAnnotations.RegularExpression("[a-zA-Z0-9]{4}")>
    <DataAnnotations.Required(AllowEmptyStrings:=True)>
    <Xml.Serialization.XmlElementAttribute("Id")>
    Public Property Id() As String
        Get
            Return Me._Id
        End Get
        Set(ByVal value As String)
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' Identifies the institution issuing the identification. ISO20022
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <DataAnnotations.Required(AllowEmptyStrings:=True)>
    <Xml.Serialization.XmlElementAttribute("Issr")>
    Public Property Issr() As String
        Get
            Return Me._Issr
        End Get
        Set(ByVal value As String)
            Me._Issr = value
        End Set
    End Property

    ''' <summary>
    ''' Short textual description of the scheme.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <Xml.Serialization.XmlElementAttribute("SchmeNm")>
    Public Property SchmeNm() As String
        Get
            Return Me._SchmeNm
        End Get
        Set(ByVal value As String)
            Me._SchmeNm = value
        End Set
    End Property

End Class

''' <summary>
''' Specifies the amendment details on a direct debit mandate being amended and the creditor scheme identification to which 
''' the corresponding direct debit mandates and collection relate.
''' </summary>
<System.Serializable>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 Global.System.Xml.Serialization.XmlTypeAttribute("AmendmentInformationDetails13", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class AmendmentInformationDetails13

    ''' <summary>
    ''' Every Orgnl member here is optional. A reference left as Nothing writes no element, so only
    ''' the details that were set appear in the XML.
    ''' </summary>
    Private _OrgnlMndtId As String

    Private _OrgnlCdtrSchmeId As PartyIdentification135

    Private _OrgnlCdtrAgt As BranchAndFinancialInstitutionIdentification6

    Private _OrgnlCdtrAgtAcct As CashAccount38

    Private _OrgnlDbtr As PartyIdentification135

    Private _OrgnlDbtrAcct As CashAccount38

    Private _OrgnlDbtrAgt As BranchAndFinancialInstitutionIdentification6

    Private _OrgnlDbtrAgtAcct As CashAccount38

    ''' <summary>
    ''' DataType "date" writes only the calendar part of the value. Any time of day is dropped on
    ''' writing, and a value read back carries midnight.
    ''' </summary>
    Private _OrgnlFnlColltnDt As Date

    ''' <summary>
    ''' The same flag rule as CdSpecified applies. OrgnlFnlColltnDt is written only while this is
    ''' True, and Date's default value is never emitted by accident.
    ''' </summary>
    Private _OrgnlFnlColltnDtSpecified As Boolean

    Private _OrgnlFrqcy As Frequency36Choice

    Private _OrgnlRsn As MandateSetupReason1Choice

    ''' <summary>
    ''' This is kept as a String so a leading zero survives. "05" passes, while "5" and "123" fail.
    ''' Nothing skips the pattern check and writes no element.
    ''' </summary>
    Private _OrgnlTrckgDays As String

    ''' <summary>
    ''' Unique identification, as assigned by the creditor, of the original mandate.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <Xml.Serialization.XmlElementAttribute("OrgnlMndtId")>
    Public Property OrgnlMndtId() As String
        Get
            Return Me._OrgnlMndtId
        End Get
        Set(ByVal value As String)
            Me._OrgnlMndtId = value
        End Set
    End Property

    ''' <summary>
    ''' Original creditor scheme identifier.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgnlCdtrSchmeId")>
    Public Property OrgnlCdtrSchmeId() As PartyIdentification135
        Get
            Return Me._OrgnlCdtrSchmeId
        End Get
        Set(ByVal value As PartyIdentification135)
            Me._OrgnlCdtrSchmeId = value
        End Set
    End Property

    ''' <summary>
    ''' Original creditor agent.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgnlCdtrAgt")>
    Public Property OrgnlCdtrAgt() As BranchAndFinancialInstitutionIdentification6
        Get
            Return Me._OrgnlCdtrAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification6)
            Me._OrgnlCdtrAgt = value
        End Set
    End Property

    ''' <summary>
    ''' Original creditor agent account.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgnlCdtrAgtAcct")>
    Public Property OrgnlCdtrAgtAcct() As CashAccount38
        Get
            Return Me._OrgnlCdtrAgtAcct
        End Get
        Set(ByVal value As CashAccount38)
            Me._OrgnlCdtrAgtAcct = value
        End Set
    End Property

    ''' <summary>
    ''' Original debtor.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgnlDbtr")>
    Public Property OrgnlDbtr() As PartyIdentification135
        Get
            Return Me._OrgnlDbtr
        End Get
        Set(ByVal value As PartyIdentification135)
            Me._OrgnlDbtr = value
        End Set
    End Property

    ''' <summary>
    ''' Original debtor account.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgnlDbtrAcct")>
    Public Property OrgnlDbtrAcct() As CashAccount38
        Get
            Return Me._OrgnlDbtrAcct
        End Get
        Set(ByVal value As CashAccount38)
            Me._OrgnlDbtrAcct = value
        End Set
    End Property

    ''' <summary>
    ''' Original debtor agent.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgnlDbtrAgt")>
    Public Property OrgnlDbtrAgt() As BranchAndFinancialInstitutionIdentification6
        Get
            Return Me._OrgnlDbtrAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification6)
            Me._OrgnlDbtrAgt = value
        End Set
    End Property

    ''' <summary>
    ''' Original debtor agent account.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgnlDbtrAgtAcct")>
    Public Property OrgnlDbtrAgtAcct() As CashAccount38
        Get
            Return Me._OrgnlDbtrAgtAcct
        End Get
        Set(ByVal value As CashAccount38)
            Me._OrgnlDbtrAgtAcct = value
        End Set
    End Property

    ''' <summary>
    ''' Original final collection date.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgnlFnlColltnDt", DataType:="date")>
    Public Property OrgnlFnlColltnDt() As Date
        Get
            Return Me._OrgnlFnlColltnDt
        End Get
        Set(ByVal value As Date)
            Me._OrgnlFnlColltnDt = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag out of the XML. The serializer still reads it to decide on
    ''' OrgnlFnlColltnDt, and sets it on reading that element.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()>
    Public Property OrgnlFnlColltnDtSpecified() As Boolean
        Get
            Return Me._OrgnlFnlColltnDtSpecified
        End Get
        Set(ByVal value As Boolean)
            Me._OrgnlFnlColltnDtSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Original frequency of collections.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgnlFrqcy")>
    Public Property OrgnlFrqcy() As Frequency36Choice
        Get
            Return Me._OrgnlFrqcy
        End Get
        Set(ByVal value As Frequency36Choice)
            Me._OrgnlFrqcy = value
        End Set
    End Property

    ''' <summary>
    ''' Original specific reason why transactions are to be processed according to this direct debit mandate.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgnlRsn")>
    Public Property OrgnlRsn() As MandateSetupReason1Choice
        Get
            Return Me._OrgnlRsn
        End Get
        Set(ByVal value As MandateSetupReason1Choice)
            Me._OrgnlRsn = value
        End Set
    End Property

    ''' <summary>
    ''' Original number of tracking days.
    ''' </summary>
    <DataAnnotations.RegularExpression("[0-9]{2}")>
    <Xml.Serialization.XmlElementAttribute("OrgnlTrckgDays")>
    Public Property OrgnlTrckgDays() As String
        Get
            Return Me._OrgnlTrckgDays
        End Get
        Set(ByVal value As String)
            Me._OrgnlTrckgDays = value
        End Set
    End Property

End Class

''' <summary>Information that locates and identifies a specific party.
''' </summary>
<System.Serializable>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 Global.System.Xml.Serialization.XmlTypeAttribute("PartyIdentification135", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class PartyIdentification135

    ''' <summary>
    ''' Nm allows 1 to 140 characters, the longest text limit in these classes. Nothing is allowed
    ''' and omits the element.
    ''' </summary>
    Private _Nm As String

    Private _PstlAdr As PostalAddress24

    Private _Id As Party38Choice

    ''' <summary>
    ''' CtryOfRes must be exactly two uppercase letters, for example "DE". Lowercase or three-letter
    ''' values fail validation.
    ''' </summary>
    Private _CtryOfRes As String

    Private _CtctDtls As Contact4

    ''' <summary>Name by which a party is known and which is usually used to identify that party.</summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(140)>
    <Xml.Serialization.XmlElementAttribute("Nm")>
    Public Property Nm() As String
        Get
            Return Me._Nm
        End Get
        Set(ByVal value As String)
            Me._Nm = value
        End Set
    End Property

    ''' <summary>Information that locates and identifies a specific address, as defined by postal services or in free format text.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("PstlAdr")>
    Public Property PstlAdr() As PostalAddress24
        Get
            Return Me._PstlAdr
        End Get
        Set(ByVal value As PostalAddress24)
            Me._PstlAdr = value
        End Set
    End Property

    ''' <summary>Unique and unambiguous identification of a party.</summary>
    <Xml.Serialization.XmlElementAttribute("Id")>
    Public Property Id() As Party38Choice
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Party38Choice)
            Me._Id = value
        End Set
    End Property

    ''' <summary>Country in which a person resides (in the sense of where this person has his/her home).
    ''' </summary>
    <DataAnnotations.RegularExpression("[A-Z]{2,2}")>
    <Xml.Serialization.XmlElementAttribute("CtryOfRes")>
    Public Property CtryOfRes() As String
        Get
            Return Me._CtryOfRes
        End Get
        Set(ByVal value As String)
            Me._CtryOfRes = value
        End Set
    End Property

    ''' <summary>Set of elements used to indicate how to contact the party.</summary>
    <Xml.Serialization.XmlElementAttribute("CtctDtls")>
    Public Property CtctDtls() As Contact4
        Get
            Return Me._CtctDtls
        End Get
        Set(ByVal value As Contact4)
            Me._CtctDtls = value
        End Set
    End Property

End Class

''' <summary>
''' Information that locates and identifies a specific address, as defined by postal services or in free format text.
''' </summary>
<System.Serializable>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 Global.System.Xml.Serialization.XmlTypeAttribute("PostalAddress24", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class PostalAddress24

    ''' <summary>
    ''' XmlSerializer writes elements in the order the properties are declared. Moving a property in
    ''' this class changes the position of its element in the output.
    ''' </summary>
    Private _AdrTp As AddressType3Choice

    Private _Dept As String

    Private _SubDept As String

    Private _StrtNm As String

    Private _BldgNb As String

    Private _BldgNm As String

    Private _Flr As String

    Private _PstBx As String

    Private _Room As String

    Private _PstCd As String

    Private _TwnNm As String

    Private _TwnLctnNm As String

    Private _DstrctNm As String

    Private _CtrySubDvsn As String

    ''' <summary>
    ''' Ctry follows the same two-uppercase-letter rule as CtryOfRes.
    ''' </summary>
    Private _Ctry As String

    ''' <summary>
    ''' The AdrLine elements come from the public AdrLine property. XmlSerializer reads and writes
    ''' only public members, so this field never appears in the XML directly.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()>
    Private _adrLine As Collection(Of String)

    ''' <summary>
    ''' Identifies the type of address.
    ''' ISO20022
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("AdrTp")>
    Public Property AdrTp() As AddressType3Choice
        Get
            Return Me._AdrTp
        End Get
        Set(ByVal value As AddressType3Choice)
            Me._AdrTp = value
        End Set
    End Property

    ''' <summary>
    ''' Identification of a division of a large organisation or building.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(70)>
    <Xml.Serialization.XmlElementAttribute("Dept")>
    Public Property Dept() As String
        Get
            Return Me._Dept
        End Get
        Set(ByVal value As String)
            Me._Dept = value
        End Set
    End Property

    ''' <summary>Identification of a sub-division of a large organisation or building.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(70)>
    <Xml.Serialization.XmlElementAttribute("SubDept")>
    Public Property SubDept() As String
        Get
            Return Me._SubDept
        End Get
        Set(ByVal value As String)
            Me._SubDept = value
        End Set
    End Property

    ''' <summary>Name of a street or thoroughfare.</summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(70)>
    <Xml.Serialization.XmlElementAttribute("StrtNm")>
    Public Property StrtNm() As String
        Get
            Return Me._StrtNm
        End Get
        Set(ByVal value As String)
            Me._StrtNm = value
        End Set
    End Property

    ''' <summary>
    ''' Number that identifies the position of a building on a street.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(16)>
    <Xml.Serialization.XmlElementAttribute("BldgNb")>
    Public Property BldgNb() As String
        Get
            Return Me._BldgNb
        End Get
        Set(ByVal value As String)
            Me._BldgNb = value
        End Set
    End Property

    ''' <summary>Name of the building or house.</summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <Xml.Serialization.XmlElementAttribute("BldgNm")>
    Public Property BldgNm() As String
        Get
            Return Me._BldgNm
        End Get
        Set(ByVal value As String)
            Me._BldgNm = value
        End Set
    End Property

    ''' <summary>Floor or storey within a building.</summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(70)>
    <Xml.Serialization.XmlElementAttribute("Flr")>
    Public Property Flr() As String
        Get
            Return Me._Flr
        End Get
        Set(ByVal value As String)
            Me._Flr = value
        End Set
    End Property

    ''' <summary>
    ''' A post box number is limited to 16 characters, the same limit as BldgNb and PstCd.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(16)>
    <Xml.Serialization.XmlElementAttribute("PstBx")>
    Public Property PstBx() As String
        Get
            Return Me._PstBx
        End Get
        Set(ByVal value As String)
            Me._PstBx = value
        End Set
    End Property

    ''' <summary>Building room number.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(70)>
    <Xml.Serialization.XmlElementAttribute("Room")>
    Public Property Room() As String
        Get
            Return Me._Room
        End Get
        Set(ByVal value As String)
            Me._Room = value
        End Set
    End Property

    ''' <summary>Identifier consisting of a group of letters and/or numbers that is
    ''' added to a postal address to assist the sorting of mail.</summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(16)>
    <Xml.Serialization.XmlElementAttribute("PstCd")>
    Public Property PstCd() As String
        Get
            Return Me._PstCd
        End Get
        Set(ByVal value As String)
            Me._PstCd = value
        End Set
    End Property

    ''' <summary>Name of a built-up area, with defined boundaries, and a local government.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <Xml.Serialization.XmlElementAttribute("TwnNm")>
    Public Property TwnNm() As String
        Get
            Return Me._TwnNm
        End Get
        Set(ByVal value As String)
            Me._TwnNm = value
        End Set
    End Property

    ''' <summary>Specific location name within the town.</summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <Xml.Serialization.XmlElementAttribute("TwnLctnNm")>
    Public Property TwnLctnNm() As String
        Get
            Return Me._TwnLctnNm
        End Get
        Set(ByVal value As String)
            Me._TwnLctnNm = value
        End Set
    End Property

    ''' <summary>Name of a district, a subdivision within a country sub-division.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <Xml.Serialization.XmlElementAttribute("DstrctNm")>
    Public Property DstrctNm() As String
        Get
            Return Me._DstrctNm
        End Get
        Set(ByVal value As String)
            Me._DstrctNm = value
        End Set
    End Property

    ''' <summary>Identifies a subdivision of a country such as state, region, county.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <Xml.Serialization.XmlElementAttribute("CtrySubDvsn")>
    Public Property CtrySubDvsn() As String
        Get
            Return Me._CtrySubDvsn
        End Get
        Set(ByVal value As String)
            Me._CtrySubDvsn = value
        End Set
    End Property

    ''' <summary>Nation with its own government.</summary>
    <DataAnnotations.RegularExpression("[A-Z]{2,2}")>
    <Xml.Serialization.XmlElementAttribute("Ctry")>
    Public Property Ctry() As String
        Get
            Return Me._Ctry
        End Get
        Set(ByVal value As String)
            Me._Ctry = value
        End Set
    End Property

    ''' <summary>
    ''' Information that locates and identifies a specific address, as defined by postal services, that is presented in free format text.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("AdrLine")>
    Public Property AdrLine() As Collection(Of String)
        Get
            Return Me._adrLine
        End Get
        Private Set(ByVal value As Collection(Of String))
            ' With only a private setter the serializer treats AdrLine as read-only. On reading,
            ' it adds the elements to the collection returned by the getter, the one created in
            ' the constructor.
            Me._adrLine = value
        End Set
    End Property

    ''' <summary>
    ''' When this is False, no AdrLine element is written at all. Otherwise each entry becomes its
    ''' own repeated AdrLine element, so two entries give two AdrLine elements in collection order.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AdrLineSpecified() As Boolean
        Get
            ' Count is read without a Nothing check. This relies on _adrLine being created in the
            ' constructor, and nothing in this class assigns Nothing to it.
            Return Me.AdrLine.Count <> 0
        End Get
    End Property

    Public Sub New()
        ' The empty collection lets callers Add lines at once. It also keeps AdrLineSpecified from
        ' failing on a new instance.
        Me._adrLine = New Collection(Of String)
    End Sub

End Class

''' <summary>Nested choice of identification.</summary>
<System.Serializable>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 Global.System.Xml.Serialization.XmlTypeAttribute("Party38Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class Party38Choice

    ''' <summary>
    ''' Unique and unambiguous way of identifying an organisation.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("OrgId")>
    Public Property OrgId() As OrganisationIdentification29

    ''' <summary>
    ''' Unique and unambiguous way of identifying a person.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("PrvtId")>
    Public Property PrvtId() As PersonIdentification13

End Class

''' <summary>
''' Unique and unambiguous way of identifying an organisation.
''' </summary>
<System.Serializable>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 Global.System.Xml.Serialization.XmlTypeAttribute("OrganisationIdentification29", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class OrganisationIdentification29

    ''' <summary>
    ''' As with AdrLine, the Othr elements come from the public Othr property, not from this private
    ''' field.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()>
    Private _othr As Collection(Of GenericOrganisationIdentification1)

    ''' <summary>
    ''' Organisation's identification using a Business identifier code (BIC).
    ''' </summary>
    <DataAnnotations.RegularExpression("[A-Z0-9]{4,4}[A-Z]{2,2}[A-Z0-9]{2,2}([A-Z0-9]{3,3}){0,1}")>
    <Xml.Serialization.XmlElementAttribute("AnyBIC")>
    Public Property AnyBic() As String

    ''' <summary>
    ''' Lei must be exactly 20 characters: 18 uppercase letters or digits, then 2 digits. AnyBic
    ''' above accepts 8 or 11 characters. Those are 4 uppercase letters or digits, 2 uppercase
    ''' letters, 2 uppercase letters or digits, and an optional block of 3 more, so "ABCDDEFF" and
    ''' "ABCDDEFFXXX" pass and a 9-character value fails.
    ''' </summary>
    <DataAnnotations.RegularExpression("[A-Z0-9]{18,18}[0-9]{2,2}")>
    <Xml.Serialization.XmlElementAttribute("LEI")>
    Public Property Lei() As String

    ''' <summary>
    ''' Unique identification of an organisation, as assigned by an institution, using an identification scheme.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("Othr")>
    Public Property Othr() As Collection(Of GenericOrganisationIdentification1)
        Get
            Return Me._othr
        End Get
        Private Set(ByVal value As Collection(Of GenericOrganisationIdentification1))
            Me._othr = value
        End Set
    End Property

    <Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property OthrSpecified() As Boolean
        Get
            ' Othr is never Nothing, because the constructor creates it. An empty collection
            ' writes no Othr element, and each entry writes one Othr element.
            Return Me.Othr.Count <> 0
        End Get
    End Property

    Public Sub New()
        ' The collection exists before any caller or the serializer touches Othr. That lets
        ' OthrSpecified read Count safely.
        Me._othr = New Collection(Of GenericOrganisationIdentification1)
    End Sub

End Class

''' <summary>
''' Information related to an organisation's identification, using an identification scheme.
''' </summary>
<System.Serializable>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 Global.System.Xml.Serialization.XmlTypeAttribute("GenericOrganisationIdentification1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08"),
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class GenericOrganisationIdentification1

    ''' <summary>
    ''' Required and MinLength(1) together mean that neither Nothing nor "" validates. Id needs 1 to
    ''' 35 characters.
    ''' </summary>
    Private _Id As String

    Private _SchmeNm As OrganisationIdentificationSchemeName1Choice

    Private _Issr As String

    ''' <summary> Identification assigned by an institution. </summary>
    ''' <example>ABCDE123</example>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <DataAnnotations.Required(AllowEmptyStrings:=True)>
    <Xml.Serialization.XmlElementAttribute("Id")>
    Public Property Id() As String
        Get
            Return Me._Id
        End Get
        Set(ByVal value As String)
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the identification scheme.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("SchmeNm")>
    Public Property SchmeNm() As OrganisationIdentificationSchemeName1Choice
        Get
            Return Me._SchmeNm
        End Get
        Set(ByVal value As OrganisationIdentificationSchemeName1Choice)
            Me._SchmeNm = value
        End Set
    End Property

    ''' <summary>
    ''' Entity that assigns the identification.
    ''' </summary>
    <DataAnnotations.MinLength(1)>
    <DataAnnotations.MaxLength(35)>
    <Xml.Serialization.XmlElementAttribute("Issr")>
    Public Property Issr() As String
        Get
            Return Me._Issr
        End Get
        Set(ByVal value As String)
            Me._Issr = value
        End Set
    End Property

End Class

End Namespace
