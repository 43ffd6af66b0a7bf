' Maps one XML namespace of a payment-initiation message onto plain classes that XmlSerializer
' reads and writes. Each class is bound to a schema type name and namespace, and each property to
' one child element. Objects nest: a BranchData2 or a NameAndAddress10 holds a PostalAddress6, a
' Cheque6 holds NameAndAddress10 and ChequeDeliveryMethod1Choice, and a CashAccount16 holds a
' CashAccountType2. Enum and Date members are written only when a paired Specified flag is true,
' and repeating elements live in collections that each constructor creates. The length and pattern
' attributes are checked only when a DataAnnotations validator is run, never by the setters or the
' serializer.
Imports System.Xml.Serialization

Imports ObneZo.pain_001_001_03_003
Namespace pain_001_001_03_004


    ''' <summary>
    ''' Postal address type. The XmlInclude lets a property typed PostalAddress6 hold an
    ''' AtPostalAddress6 instance; the serializer then writes that element with an xsi:type naming
    ''' the derived type. Reading one back gives the derived type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.Serializable()>
    <System.Diagnostics.DebuggerStepThroughAttribute()>
    <System.ComponentModel.DesignerCategoryAttribute("code")>
    <System.Xml.Serialization.XmlTypeAttribute("PostalAddress6", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPostalAddress6))>
    Public Class PostalAddress6

        ''' <summary>
        ''' Enum field that starts at the enum's zero value, so an unset address type still holds a
        ''' real member.
        ''' </summary>
        Private _AdrTp As AddressType2Code

        ''' <summary>
        ''' Backing flag for AdrTpSpecified; it stays False until code or the serializer sets it.
        ''' </summary>
        Private _AdrTpSpecified As Boolean

        Private _Dept As String

        Private _SubDept As String

        Private _StrtNm As String

        Private _BldgNb As String

        Private _PstCd As String

        Private _TwnNm As String

        Private _CtrySubDvsn As String

        Private _Ctry As String

        ''' <summary>
        ''' Backing list for AdrLine; the constructor creates it, so it is never null on a new
        ''' object.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Private _adrLine As System.Collections.ObjectModel.Collection(Of String)

        ''' <summary>
        ''' A value type can't be null, so the serializer decides whether to write this element from
        ''' AdrTpSpecified. Setting AdrTp alone leaves AdrTp out of the output; AdrTpSpecified must
        ''' also be set to True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AdrTp")>
        Public Property AdrTp() As AddressType2Code
            Get
                Return Me._AdrTp
            End Get
            Set(value As AddressType2Code)
                Me._AdrTp = value
            End Set
        End Property

        ''' <summary>
        ''' The serializer pairs this with AdrTp by its name suffix. On writing it reads the flag;
        ''' on reading it sets the flag to True when an AdrTp element is present. XmlIgnore keeps
        ''' the flag from being written as an element of its own.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property AdrTpSpecified() As Boolean
            Get
                Return Me._AdrTpSpecified
            End Get
            Set(value As Boolean)
                Me._AdrTpSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Limits of 1 to 70 characters apply only when validated. A null value passes because the
        ''' element is then omitted. An empty string fails MinLength(1), but the serializer would
        ''' still write it as an empty Dept element.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(70)>
        <System.Xml.Serialization.XmlElementAttribute("Dept")>
        Public Property Dept() As String
            Get
                Return Me._Dept
            End Get
            Set(value As String)
                Me._Dept = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(70)>
        <System.Xml.Serialization.XmlElementAttribute("SubDept")>
        Public Property SubDept() As String
            Get
                Return Me._SubDept
            End Get
            Set(value As String)
                Me._SubDept = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(70)>
        <System.Xml.Serialization.XmlElementAttribute("StrtNm")>
        Public Property StrtNm() As String
            Get
                Return Me._StrtNm
            End Get
            Set(value As String)
                Me._StrtNm = value
            End Set
        End Property

        ''' <summary>
        ''' The limit here is 16 characters, shorter than the street and department fields. For
        ''' example, a 17-character building number passes the setter but fails validation.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(16)>
        <System.Xml.Serialization.XmlElementAttribute("BldgNb")>
        Public Property BldgNb() As String
            Get
                Return Me._BldgNb
            End Get
            Set(value As String)
                Me._BldgNb = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(16)>
        <System.Xml.Serialization.XmlElementAttribute("PstCd")>
        Public Property PstCd() As String
            Get
                Return Me._PstCd
            End Get
            Set(value As String)
                Me._PstCd = value
            End Set
        End Property

        ''' <summary>
        ''' TwnNm allows 35 characters, half the limit of StrtNm.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("TwnNm")>
        Public Property TwnNm() As String
            Get
                Return Me._TwnNm
            End Get
            Set(value As String)
                Me._TwnNm = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("CtrySubDvsn")>
        Public Property CtrySubDvsn() As String
            Get
                Return Me._CtrySubDvsn
            End Get
            Set(value As String)
                Me._CtrySubDvsn = value
            End Set
        End Property

        ''' <summary>
        ''' RegularExpressionAttribute must match the whole value. "AT" passes, while "at", "A" or
        ''' "AUT" fail. A null value counts as valid and the element is omitted.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{2,2}")>
        <System.Xml.Serialization.XmlElementAttribute("Ctry")>
        Public Property Ctry() As String
            Get
                Return Me._Ctry
            End Get
            Set(value As String)
                Me._Ctry = value
            End Set
        End Property

        ''' <summary>
        ''' Each string becomes its own AdrLine element with no wrapping element. The setter is
        ''' private, so on reading the serializer takes the list from the getter and adds to it.
        ''' Because of that, the list created in the constructor must exist before deserialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AdrLine")>
        Public Property AdrLine() As System.Collections.ObjectModel.Collection(Of String)
            Get
                Return Me._adrLine
            End Get
            Private Set(value As System.Collections.ObjectModel.Collection(Of String))
                Me._adrLine = value
            End Set
        End Property

        ''' <summary>
        ''' Computed from the list count rather than stored. With no lines it is False and no
        ''' AdrLine is written. It has no setter, so the serializer only reads it. It depends on the
        ''' constructor having created the list.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public ReadOnly Property AdrLineSpecified() As Boolean
            Get
                Return Me.AdrLine.Count <> 0
            End Get
        End Property

        ''' <summary>
        ''' Creates the AdrLine list. The private setter is the only other way it can be replaced,
        ''' and both AdrLine and AdrLineSpecified fail on a null list.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me._adrLine = New System.Collections.ObjectModel.Collection(Of String)()
        End Sub

    End Class


    ''' <summary>
    ''' Generic identification made of an id, an optional scheme name and an optional issuer. The
    ''' XmlInclude allows an AtGenericFinancialIdentification1 instance to appear where this type is
    ''' expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.Serializable()>
    <System.Diagnostics.DebuggerStepThroughAttribute()>
    <System.ComponentModel.DesignerCategoryAttribute("code")>
    <System.Xml.Serialization.XmlTypeAttribute("GenericFinancialIdentification1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(AtGenericFinancialIdentification1))>
    Public Class GenericFinancialIdentification1

        Private _Id As String

        Private _SchmeNm As FinancialIdentificationSchemeName1Choice

        Private _Issr As String

        ''' <summary>
        ''' Required with AllowEmptyStrings rejects only null. MinLength(1) then rejects "", so a
        ''' validated Id needs 1 to 35 characters. For example, null fails Required, "" fails
        ''' MinLength, and "ABC" passes.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)>
        <System.Xml.Serialization.XmlElementAttribute("Id")>
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set(value As String)
                Me._Id = value
            End Set
        End Property

        ''' <summary>
        ''' A reference type, so a null value simply leaves out SchmeNm and no Specified flag is
        ''' needed.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SchmeNm")>
        Public Property SchmeNm() As FinancialIdentificationSchemeName1Choice
            Get
                Return Me._SchmeNm
            End Get
            Set(value As FinancialIdentificationSchemeName1Choice)
                Me._SchmeNm = value
            End Set
        End Property

        ''' <summary>
        ''' Optional issuer, 1 to 35 characters when present and validated. It is omitted when null.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("Issr")>
        Public Property Issr() As String
            Get
                Return Me._Issr
            End Get
            Set(value As String)
                Me._Issr = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Scheme name choice holding a short code and a free-text proprietary value. Nothing in the
    ''' class keeps only one of them set. Each non-null property is written, Cd before Prtry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.Serializable()>
    <System.Diagnostics.DebuggerStepThroughAttribute()>
    <System.ComponentModel.DesignerCategoryAttribute("code")>
    <System.Xml.Serialization.XmlTypeAttribute("FinancialIdentificationSchemeName1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Class FinancialIdentificationSchemeName1Choice

        Private _Cd As String

        Private _Prtry As String

        ''' <summary>
        ''' Cd allows at most 4 characters, while Prtry allows 35. A five-letter value belongs in
        ''' Prtry to pass validation.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(4)>
        <System.Xml.Serialization.XmlElementAttribute("Cd")>
        Public Property Cd() As String
            Get
                Return Me._Cd
            End Get
            Set(value As String)
                Me._Cd = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("Prtry")>
        Public Property Prtry() As String
            Get
                Return Me._Prtry
            End Get
            Set(value As String)
                Me._Prtry = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Branch data with an optional id, name and postal address. Each one is written only when it
    ''' is non-null.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.Serializable()>
    <System.Diagnostics.DebuggerStepThroughAttribute()>
    <System.ComponentModel.DesignerCategoryAttribute("code")>
    <System.Xml.Serialization.XmlTypeAttribute("BranchData2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Class BranchData2

        Private _Id As String

        Private _Nm As String

        Private _PstlAdr As PostalAddress6

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("Id")>
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set(value As String)
                Me._Id = value
            End Set
        End Property

        ''' <summary>
        ''' Nm allows up to 140 characters, twice the limit of the address name fields.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(140)>
        <System.Xml.Serialization.XmlElementAttribute("Nm")>
        Public Property Nm() As String
            Get
                Return Me._Nm
            End Get
            Set(value As String)
                Me._Nm = value
            End Set
        End Property

        ''' <summary>
        ''' Nested address. It is serialized with the rules of PostalAddress6, including its
        ''' Specified flags and AdrLine list, inside a PstlAdr element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PstlAdr")>
        Public Property PstlAdr() As PostalAddress6
            Get
                Return Me._PstlAdr
            End Get
            Set(value As PostalAddress6)
                Me._PstlAdr = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Cash account. The two XmlInclude attributes let a CashAccount16 property carry either
    ''' derived type, which is then written with the matching xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.Serializable()>
    <System.Diagnostics.DebuggerStepThroughAttribute()>
    <System.ComponentModel.DesignerCategoryAttribute("code")>
    <System.Xml.Serialization.XmlTypeAttribute("CashAccount16", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCashAccount16Cdtr))>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCashAccount16Dbtr))>
    Public Class CashAccount16

        Private _Id As AccountIdentification4Choice

        Private _Tp As CashAccountType2

        Private _Ccy As String

        Private _Nm As String

        ''' <summary>
        ''' Required on an object only checks for null. AllowEmptyStrings has no effect on this
        ''' non-string type. The serializer writes nothing for a null Id.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)>
        <System.Xml.Serialization.XmlElementAttribute("Id")>
        Public Property Id() As AccountIdentification4Choice
            Get
                Return Me._Id
            End Get
            Set(value As AccountIdentification4Choice)
                Me._Id = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("Tp")>
        Public Property Tp() As CashAccountType2
            Get
                Return Me._Tp
            End Get
            Set(value As CashAccountType2)
                Me._Tp = value
            End Set
        End Property

        ''' <summary>
        ''' Exactly three uppercase letters when validated. For example, "EUR" passes, while "eur"
        ''' or "EURO" fail.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{3,3}")>
        <System.Xml.Serialization.XmlElementAttribute("Ccy")>
        Public Property Ccy() As String
            Get
                Return Me._Ccy
            End Get
            Set(value As String)
                Me._Ccy = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(70)>
        <System.Xml.Serialization.XmlElementAttribute("Nm")>
        Public Property Nm() As String
            Get
                Return Me._Nm
            End Get
            Set(value As String)
                Me._Nm = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Account type choice. Cd is an enum controlled by CdSpecified, and Prtry is a string
    ''' controlled by null. Either, both or neither may be written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.Serializable()>
    <System.Diagnostics.DebuggerStepThroughAttribute()>
    <System.ComponentModel.DesignerCategoryAttribute("code")>
    <System.Xml.Serialization.XmlTypeAttribute("CashAccountType2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Class CashAccountType2

        Private _Cd As CashAccountType4Code

        Private _CdSpecified As Boolean

        Private _Prtry As String

        ''' <summary>
        ''' Written only when CdSpecified is True. Otherwise the enum's default value is ignored on
        ''' output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Cd")>
        Public Property Cd() As CashAccountType4Code
            Get
                Return Me._Cd
            End Get
            Set(value As CashAccountType4Code)
                Me._Cd = value
            End Set
        End Property

        ''' <summary>
        ''' Set to True by the serializer when a Cd element is read. Code that builds an object must
        ''' set it itself.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property CdSpecified() As Boolean
            Get
                Return Me._CdSpecified
            End Get
            Set(value As Boolean)
                Me._CdSpecified = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("Prtry")>
        Public Property Prtry() As String
            Get
                Return Me._Prtry
            End Get
            Set(value As String)
                Me._Prtry = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Category purpose choice with the same Cd/Prtry layout as the scheme-name choice. The derived
    ''' AtCategoryPurpose1Choice and AtCategoryPurpose1ChoiceBatch types are allowed through
    ''' XmlInclude.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.Serializable()>
    <System.Diagnostics.DebuggerStepThroughAttribute()>
    <System.ComponentModel.DesignerCategoryAttribute("code")>
    <System.Xml.Serialization.XmlTypeAttribute("CategoryPurpose1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCategoryPurpose1Choice))>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCategoryPurpose1ChoiceBatch))>
    Public Class CategoryPurpose1Choice

        Private _Cd As String

        Private _Prtry As String

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(4)>
        <System.Xml.Serialization.XmlElementAttribute("Cd")>
        Public Property Cd() As String
            Get
                Return Me._Cd
            End Get
            Set(value As String)
                Me._Cd = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("Prtry")>
        Public Property Prtry() As String
            Get
                Return Me._Prtry
            End Get
            Set(value As String)
                Me._Prtry = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Cheque details. Three value-type members (ChqTp, InstrPrty, ChqMtrtyDt) each have a
    ''' Specified flag. MemoFld is a repeating list made in the constructor. The remaining reference
    ''' members are written only when non-null.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.Serializable()>
    <System.Diagnostics.DebuggerStepThroughAttribute()>
    <System.ComponentModel.DesignerCategoryAttribute("code")>
    <System.Xml.Serialization.XmlTypeAttribute("Cheque6", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Class Cheque6

        Private _ChqTp As ChequeType2Code

        Private _ChqTpSpecified As Boolean

        Private _ChqNb As String

        Private _ChqFr As NameAndAddress10

        Private _DlvryMtd As ChequeDeliveryMethod1Choice

        Private _DlvrTo As NameAndAddress10

        Private _InstrPrty As Priority2Code

        Private _InstrPrtySpecified As Boolean

        ''' <summary>
        ''' Starts as Date.MinValue. That value is not written unless ChqMtrtyDtSpecified is set.
        ''' </summary>
        Private _ChqMtrtyDt As Date

        Private _ChqMtrtyDtSpecified As Boolean

        Private _FrmsCd As String

        ''' <summary>
        ''' Backing list for MemoFld. It is created in the constructor so that the getter never
        ''' returns null.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Private _memoFld As System.Collections.ObjectModel.Collection(Of String)

        Private _RgnlClrZone As String

        Private _PrtLctn As String

        <System.Xml.Serialization.XmlElementAttribute("ChqTp")>
        Public Property ChqTp() As ChequeType2Code
            Get
                Return Me._ChqTp
            End Get
            Set(value As ChequeType2Code)
                Me._ChqTp = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property ChqTpSpecified() As Boolean
            Get
                Return Me._ChqTpSpecified
            End Get
            Set(value As Boolean)
                Me._ChqTpSpecified = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("ChqNb")>
        Public Property ChqNb() As String
            Get
                Return Me._ChqNb
            End Get
            Set(value As String)
                Me._ChqNb = value
            End Set
        End Property

        ''' <summary>
        ''' Issuer name and address. NameAndAddress10 marks both its members as required, so a ChqFr
        ''' that is set must carry a name and an address to validate.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ChqFr")>
        Public Property ChqFr() As NameAndAddress10
            Get
                Return Me._ChqFr
            End Get
            Set(value As NameAndAddress10)
                Me._ChqFr = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("DlvryMtd")>
        Public Property DlvryMtd() As ChequeDeliveryMethod1Choice
            Get
                Return Me._DlvryMtd
            End Get
            Set(value As ChequeDeliveryMethod1Choice)
                Me._DlvryMtd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("DlvrTo")>
        Public Property DlvrTo() As NameAndAddress10
            Get
                Return Me._DlvrTo
            End Get
            Set(value As NameAndAddress10)
                Me._DlvrTo = value
            End Set
        End Property

        ''' <summary>
        ''' Enum priority, written only when InstrPrtySpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("InstrPrty")>
        Public Property InstrPrty() As Priority2Code
            Get
                Return Me._InstrPrty
            End Get
            Set(value As Priority2Code)
                Me._InstrPrty = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property InstrPrtySpecified() As Boolean
            Get
                Return Me._InstrPrtySpecified
            End Get
            Set(value As Boolean)
                Me._InstrPrtySpecified = value
            End Set
        End Property

        ''' <summary>
        ''' DataType "date" writes only the calendar part in yyyy-MM-dd form. For example, a value
        ''' of 5 March 2024 at 14:30 is written as 2024-03-05, and reading gives midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ChqMtrtyDt", DataType:="date")>
        Public Property ChqMtrtyDt() As Date
            Get
                Return Me._ChqMtrtyDt
            End Get
            Set(value As Date)
                Me._ChqMtrtyDt = value
            End Set
        End Property

        ''' <summary>
        ''' Must be True for ChqMtrtyDt to be written. Reading a ChqMtrtyDt element sets it to True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property ChqMtrtyDtSpecified() As Boolean
            Get
                Return Me._ChqMtrtyDtSpecified
            End Get
            Set(value As Boolean)
                Me._ChqMtrtyDtSpecified = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("FrmsCd")>
        Public Property FrmsCd() As String
            Get
                Return Me._FrmsCd
            End Get
            Set(value As String)
                Me._FrmsCd = value
            End Set
        End Property

        ''' <summary>
        ''' Each memo string becomes a separate MemoFld element. The serializer fills the existing
        ''' list through the getter, because the setter is private.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("MemoFld")>
        Public Property MemoFld() As System.Collections.ObjectModel.Collection(Of String)
            Get
                Return Me._memoFld
            End Get
            Private Set(value As System.Collections.ObjectModel.Collection(Of String))
                Me._memoFld = value
            End Set
        End Property

        ''' <summary>
        ''' True only when the list has entries. An empty list writes no MemoFld elements.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public ReadOnly Property MemoFldSpecified() As Boolean
            Get
                Return Me.MemoFld.Count <> 0
            End Get
        End Property

        ''' <summary>
        ''' Creates the MemoFld list that MemoFld and MemoFldSpecified dereference. Without it, both
        ''' would throw on a new object.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me._memoFld = New System.Collections.ObjectModel.Collection(Of String)()
        End Sub

        ''' <summary>
        ''' Its position after the constructor does not matter to the serializer, which looks only
        ''' at the properties.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("RgnlClrZone")>
        Public Property RgnlClrZone() As String
            Get
                Return Me._RgnlClrZone
            End Get
            Set(value As String)
                Me._RgnlClrZone = value
            End Set
        End Property

        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("PrtLctn")>
        Public Property PrtLctn() As String
            Get
                Return Me._PrtLctn
            End Get
            Set(value As String)
                Me._PrtLctn = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Name paired with a postal address, used by Cheque6 for both the issuer and the delivery
    ''' target.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.Serializable()>
    <System.Diagnostics.DebuggerStepThroughAttribute()>
    <System.ComponentModel.DesignerCategoryAttribute("code")>
    <System.Xml.Serialization.XmlTypeAttribute("NameAndAddress10", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Class NameAndAddress10

        Private _Nm As String

        Private _Adr As PostalAddress6

        ''' <summary>
        ''' Null fails Required, and "" fails MinLength(1). Any name of 1 to 140 characters passes.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(140)>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)>
        <System.Xml.Serialization.XmlElementAttribute("Nm")>
        Public Property Nm() As String
            Get
                Return Me._Nm
            End Get
            Set(value As String)
                Me._Nm = value
            End Set
        End Property

        ''' <summary>
        ''' Only null fails here. The address's own fields are checked only if the validator is
        ''' asked to walk into nested objects.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)>
        <System.Xml.Serialization.XmlElementAttribute("Adr")>
        Public Property Adr() As PostalAddress6
            Get
                Return Me._Adr
            End Get
            Set(value As PostalAddress6)
                Me._Adr = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Delivery method choice. Cd is an enum controlled by CdSpecified, and Prtry is free text
    ''' controlled by null.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <System.Serializable()>
    <System.Diagnostics.DebuggerStepThroughAttribute()>
    <System.ComponentModel.DesignerCategoryAttribute("code")>
    <System.Xml.Serialization.XmlTypeAttribute("ChequeDeliveryMethod1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Class ChequeDeliveryMethod1Choice

        Private _Cd As ChequeDelivery1Code

        Private _CdSpecified As Boolean

        Private _Prtry As String

        ''' <summary>
        ''' This enum default is ignored on output until CdSpecified is set to True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Cd")>
        Public Property Cd() As ChequeDelivery1Code
            Get
                Return Me._Cd
            End Get
            Set(value As ChequeDelivery1Code)
                Me._Cd = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property CdSpecified() As Boolean
            Get
                Return Me._CdSpecified
            End Get
            Set(value As Boolean)
                Me._CdSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Up to 35 characters when validated. It is written whenever it is non-null, regardless of
        ''' CdSpecified.
        ''' </summary>
        <System.ComponentModel.DataAnnotations.MinLengthAttribute(1)>
        <System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)>
        <System.Xml.Serialization.XmlElementAttribute("Prtry")>
        Public Property Prtry() As String
            Get
                Return Me._Prtry
            End Get
            Set(value As String)
                Me._Prtry = value
            End Set
        End Property

    End Class

End Namespace
