' Describes how an account is identified for XmlSerializer. An AccountIdentification4Choice
' carries either an IBAN-pattern string or a GenericAccountIdentification1. That generic
' identifier holds an Id, an optional issuer and an AccountSchemeName1Choice naming its scheme by
' code or proprietary text. The properties only read or write their fields, and DataAnnotations
' limits apply only when a validator runs.
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel

Namespace pain_001_001_03_004

    ''' <summary>
    ''' XmlInclude lets the Cdtr and Dbtr subclasses of this type be written and read via xsi:type
    ''' wherever AccountIdentification4Choice is declared.
    ''' </summary>
    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AccountIdentification4Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code"),
    XmlInclude(GetType(AtAccountIdentification4ChoiceCdtr)),
    XmlInclude(GetType(AtAccountIdentification4ChoiceDbtr))>
    Public Class AccountIdentification4Choice

        Private _Iban As String

        Private _Othr As GenericAccountIdentification1

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The pattern checks shape only: two uppercase letters, two digits, then 1 to 30 letters
        ''' or digits, so 5 to 34 characters in all. "AB12C" passes, "ab12C" fails, and Nothing or
        ''' "" pass because RegularExpressionAttribute skips them.
        ''' </summary>
        <XmlElement(ElementName:="IBAN"),
        RegularExpression("[A-Z]{2,2}[0-9]{2,2}[a-zA-Z0-9]{1,30}")>
        Public Property Iban() As String
            Get
                Return Me._Iban
            End Get
            Set(value As String)
                Me._Iban = value
            End Set
        End Property

        ''' <summary>
        ''' Iban and Othr may both be set. Each non-Nothing one becomes its own element.
        ''' </summary>
        <XmlElement(ElementName:="Othr")>
        Public Property Othr() As GenericAccountIdentification1
            Get
                Return Me._Othr
            End Get
            Set(value As GenericAccountIdentification1)
                Me._Othr = value
            End Set
        End Property
    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("GenericAccountIdentification1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class GenericAccountIdentification1

        Private _Id As String

        Private _SchmeNm As AccountSchemeName1Choice

        Private _Issr As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Nothing fails Required, and "" fails MinLength, so a valid Id has 1 to 34 characters.
        ''' </summary>
        <XmlElement(ElementName:="Id"),
        MinLengthAttribute(1),
        MaxLengthAttribute(34),
        Required(AllowEmptyStrings:=True)>
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set(value As String)
                Me._Id = value
            End Set
        End Property

        <XmlElement(ElementName:="SchmeNm")>
        Public Property SchmeNm() As AccountSchemeName1Choice
            Get
                Return Me._SchmeNm
            End Get
            Set(value As AccountSchemeName1Choice)
                Me._SchmeNm = value
            End Set
        End Property

        <XmlElement(ElementName:="Issr"),
        MinLengthAttribute(1),
        MaxLengthAttribute(35)>
        Public Property Issr() As String
            Get
                Return Me._Issr
            End Get
            Set(value As String)
                Me._Issr = value
            End Set
        End Property
    End Class

    <Serializable(), GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    XmlTypeAttribute("AccountSchemeName1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004"),
    DebuggerStepThrough(), System.ComponentModel.DesignerCategory("code")>
    Public Class AccountSchemeName1Choice

        Private _Cd As String

        Private _Prtry As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' MaxLength is the same attribute as MaxLengthAttribute, so Cd allows 1 to 4 characters,
        ''' against 35 for Prtry.
        ''' </summary>
        <XmlElement(ElementName:="Cd"),
        MinLengthAttribute(1),
        MaxLength(4)>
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
