' Defines amount, authorisation, clearing-system and financial-institution types in the ":004"
' namespace as property bags for XmlSerializer. Each property only reads or writes its private
' field. The XML shape comes from XmlElement, XmlAttribute and XmlText. The DataAnnotations
' attributes take effect only when a caller runs a validator such as Validator.TryValidateObject,
' not while serializing. Objects nest: AmountType3Choice holds an
' ActiveOrHistoricCurrencyAndAmount directly or through EquivalentAmount2.
' BranchAndFinancialInstitutionIdentification4 holds a FinancialInstitutionIdentification7, whose
' ClearingSystemMemberIdentification2 in turn holds a ClearingSystemIdentification2Choice.
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations


Namespace pain_001_001_03_004

    ''' <summary>
    ''' XmlInclude registers AtActiveOrHistoricCurrencyAndAmount, so an instance of it can stand
    ''' wherever this type is declared. It is then written and read with an xsi:type naming the
    ''' subclass.
    ''' </summary>
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("ActiveOrHistoricCurrencyAndAmount", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code"),
    XmlInclude(GetType(AtActiveOrHistoricCurrencyAndAmount))>
    Public Class ActiveOrHistoricCurrencyAndAmount

        ''' <summary>
        ''' After construction _Value is 0 and _Ccy is Nothing. A fresh object therefore serializes
        ''' as an amount of 0 with no Ccy attribute, and fails the Required check on Ccy until a
        ''' code is set.
        ''' </summary>
        Private _Value As Decimal

        Private _Ccy As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' XmlText puts the decimal in the element body. With Value 12.5 and Ccy "EUR", the element
        ''' reads &lt;InstdAmt Ccy="EUR"&gt;12.5&lt;/InstdAmt&gt;, and XmlSerializer formats the
        ''' number culture-independently with a dot.
        ''' </summary>
        <XmlText()>
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set(value As Decimal)

                Me._Value = value
            End Set
        End Property

        ''' <summary>
        ''' The pattern must match the whole value: "EUR" passes, while "eur" or "EURO" fail.
        ''' RegularExpressionAttribute accepts Nothing and empty, so only Required catches a missing
        ''' code. AllowEmptyStrings:=True lets an empty string pass both.
        ''' </summary>
        <XmlAttribute("Ccy"),
        RegularExpression("[A-Z]{3,3}"),
        Required(AllowEmptyStrings:=True)>
        Public Property Ccy() As String
            Get
                Return Me._Ccy
            End Get
            Set(value As String)
                Me._Ccy = value
            End Set
        End Property
    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AmountType3Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code"),
    XmlInclude(GetType(AtAmountType3Choice))>
    Public Class AmountType3Choice

        ''' <summary>
        ''' Both members may be set at once. Each non-Nothing one is written as its own element, and
        ''' one left as Nothing is omitted, so the caller alone decides which appears.
        ''' </summary>
        Private _InstdAmt As ActiveOrHistoricCurrencyAndAmount

        Private _EqvtAmt As EquivalentAmount2

        Public Sub New()
            MyBase.New()
        End Sub

        <XmlElement("InstdAmt")>
        Public Property InstdAmt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._InstdAmt
            End Get
            Set(value As ActiveOrHistoricCurrencyAndAmount)
                Me._InstdAmt = value
            End Set
        End Property

        <XmlElement(ElementName:="EqvtAmt")>
        Public Property EqvtAmt() As EquivalentAmount2
            Get
                Return Me._EqvtAmt
            End Get
            Set(value As EquivalentAmount2)
                Me._EqvtAmt = value
            End Set
        End Property

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("EquivalentAmount2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class EquivalentAmount2

        ''' <summary>
        ''' Required on a class-typed property only rejects Nothing, and AllowEmptyStrings has no
        ''' effect because the value is not a string. The nested amount's own attributes are checked
        ''' only if the validator is pointed at that object too.
        ''' </summary>
        Private _Amt As ActiveOrHistoricCurrencyAndAmount

        Private _CcyOfTrf As String

        Public Sub New()
            MyBase.New()
        End Sub

        <XmlElement(ElementName:="Amt"),
        Required(AllowEmptyStrings:=True)>
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
            Get
                Return Me._Amt
            End Get
            Set(value As ActiveOrHistoricCurrencyAndAmount)
                Me._Amt = value
            End Set
        End Property

        ''' <summary>
        ''' Here the three-letter code is a child element, whereas Ccy on the amount is an
        ''' attribute. The same whole-value pattern and empty-string rules apply.
        ''' </summary>
        <XmlElement(ElementName:="CcyOfTrf"),
        RegularExpression("[A-Z]{3,3}"),
        Required(AllowEmptyStrings:=True)>
        Public Property CcyOfTrf() As String
            Get
                Return Me._CcyOfTrf
            End Get
            Set(value As String)
                Me._CcyOfTrf = value
            End Set
        End Property
    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("Authorisation1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class Authorisation1Choice

        ''' <summary>
        ''' _Cd reaches the XML only through the CdSpecified flag below. A new object has both
        ''' fields at their defaults, with the flag False.
        ''' </summary>
        Private _Cd As Authorisation1Code

        Private _CdSpecified As Boolean

        Private _Prtry As String

        Public Sub New()
            MyBase.New()
        End Sub

        <XmlElement(ElementName:="Cd")>
        Public Property Cd() As Authorisation1Code
            Get
                Return Me._Cd
            End Get
            Set(value As Authorisation1Code)
                Me._Cd = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer recognises a Boolean named after a member plus "Specified". On writing, Cd
        ''' is emitted only when this is True, and on reading a document that contains Cd it is set
        ''' to True. Assigning Cd without setting this flag therefore writes nothing for Cd.
        ''' </summary>
        <XmlIgnore()>
        Public Property CdSpecified() As Boolean
            Get
                Return Me._CdSpecified
            End Get
            Set(value As Boolean)
                Me._CdSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' MinLength and MaxLength count the string's characters, so 1 to 128 passes and "" fails
        ''' MinLength. Nothing passes both, because neither attribute rejects a missing value.
        ''' </summary>
        <XmlElement(ElementName:="Prtry"),
        MinLengthAttribute(1),
        MaxLengthAttribute(128)>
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
    ''' Both XmlInclude entries let the serializer accept and produce the Cdtr and Dbtr subclasses,
    ''' identified by xsi:type, where this base type is declared.
    ''' </summary>
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("BranchAndFinancialInstitutionIdentification4", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code"),
    XmlInclude(GetType(AtBranchAndFinancialInstitutionIdentification4Cdtr)),
    XmlInclude(GetType(AtBranchAndFinancialInstitutionIdentification4Dbtr))>
    Public Class BranchAndFinancialInstitutionIdentification4

        Private _FinInstnId As FinancialInstitutionIdentification7

        Private _BrnchId As BranchData2

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Only a Nothing FinInstnId fails validation. Its inner fields such as Bic or Nm are not
        ''' checked by validating this object alone.
        ''' </summary>
        <XmlElement(ElementName:="FinInstnId"),
        Required(AllowEmptyStrings:=True)>
        Public Property FinInstnId() As FinancialInstitutionIdentification7
            Get
                Return Me._FinInstnId
            End Get
            Set(value As FinancialInstitutionIdentification7)
                Me._FinInstnId = value
            End Set
        End Property

        <XmlElement(ElementName:="BrnchId")>
        Public Property BrnchId() As BranchData2
            Get
                Return Me._BrnchId
            End Get
            Set(value As BranchData2)
                Me._BrnchId = value
            End Set
        End Property

    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("FinancialInstitutionIdentification7", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code"),
    XmlInclude(GetType(AtFinancialInstitutionIdentification7CdtrAgt)),
    XmlInclude(GetType(AtFinancialInstitutionIdentification7DbtrAgt))>
    Public Class FinancialInstitutionIdentification7

        Private _Bic As String

        Private _ClrSysMmbId As ClearingSystemMemberIdentification2

        Private _Nm As String

        Private _PstlAdr As PostalAddress6

        Private _Othr As GenericFinancialIdentification1

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The value must be exactly 8 or 11 characters: six letters, one of A-Z or 2-9, then one
        ''' of A-Z except O or 0-9, plus optionally three alphanumerics. "ABCDEFGH" passes,
        ''' "ABCDEF1H" fails on the 1, and a 10-character value fails.
        ''' </summary>
        <XmlElement(ElementName:="BIC"),
        RegularExpression("[A-Z]{6,6}[A-Z2-9][A-NP-Z0-9]([A-Z0-9]{3,3}){0,1}")>
        Public Property Bic() As String
            Get
                Return Me._Bic
            End Get
            Set(value As String)
                Me._Bic = value
            End Set
        End Property


        <XmlElement("ClrSysMmbId")>
        Public Property ClrSysMmbId() As ClearingSystemMemberIdentification2
            Get
                Return Me._ClrSysMmbId
            End Get
            Set(value As ClearingSystemMemberIdentification2)
                Me._ClrSysMmbId = value
            End Set
        End Property


        ''' <summary>
        ''' The name must be 1 to 140 characters when present. Nothing is accepted, and the element
        ''' is then left out.
        ''' </summary>
        <XmlElement(ElementName:="Nm"),
        MinLengthAttribute(1),
        MaxLengthAttribute(140)>
        Public Property Nm() As String
            Get
                Return Me._Nm
            End Get
            Set(value As String)
                Me._Nm = value
            End Set
        End Property

        <XmlElement("PstlAdr")>
        Public Property PstlAdr() As PostalAddress6
            Get
                Return Me._PstlAdr
            End Get
            Set(value As PostalAddress6)
                Me._PstlAdr = value
            End Set
        End Property


        <XmlElement(ElementName:="Othr")>
        Public Property Othr() As GenericFinancialIdentification1
            Get
                Return Me._Othr
            End Get
            Set(value As GenericFinancialIdentification1)
                Me._Othr = value
            End Set
        End Property
    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("ClearingSystemMemberIdentification2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class ClearingSystemMemberIdentification2

        Private _ClrSysId As ClearingSystemIdentification2Choice

        Private _MmbId As String

        Public Sub New()
            MyBase.New()
        End Sub

        <XmlElement(ElementName:="ClrSysId")>
        Public Property ClrSysId() As ClearingSystemIdentification2Choice
            Get
                Return Me._ClrSysId
            End Get
            Set(value As ClearingSystemIdentification2Choice)
                Me._ClrSysId = value
            End Set
        End Property


        ''' <summary>
        ''' Required combines with MinLength(1) here. Nothing fails Required, and "" passes Required
        ''' through AllowEmptyStrings but fails MinLength, so a valid value holds 1 to 35
        ''' characters.
        ''' </summary>
        <XmlElement(ElementName:="MmbId"),
        MinLengthAttribute(1),
        MaxLengthAttribute(35),
        Required(AllowEmptyStrings:=True)>
        Public Property MmbId() As String
            Get
                Return Me._MmbId
            End Get
            Set(value As String)
                Me._MmbId = value
            End Set
        End Property
    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("ClearingSystemIdentification2Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class ClearingSystemIdentification2Choice

        Private _Cd As String

        Private _Prtry As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The code is limited to 1 to 5 characters, while Prtry below allows up to 35. Both may be
        ''' set, and each non-Nothing one is written.
        ''' </summary>
        <XmlElement(ElementName:="Cd"),
        MinLengthAttribute(1),
        MaxLengthAttribute(5)>
        Public Property Cd() As String
            Get
                Return Me._Cd
            End Get
            Set(value As String)
                Me._Cd = value
            End Set
        End Property


        <XmlElement(ElementName:="Prtry"),
        MinLengthAttribute(1),
        MaxLengthAttribute(35)>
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
