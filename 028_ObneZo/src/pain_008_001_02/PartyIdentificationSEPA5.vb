' Describes a party by name and optional postal address for XML serialization;
' PaymentInstructionInformationSdd uses it for Cdtr.
Namespace pain_008_001_02
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("PartyIdentificationSEPA5", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class PartyIdentificationSepa5
    Private _Nm As String

    Private _PstlAdr As PostalAddressSepa

    ''' <summary>
    ''' Under validation a name of 70 characters passes and one of 71 fails. An empty string fails
    ''' MinLength(1) although Required would accept it. Nothing in this class truncates a longer
    ''' name.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("‘Name’ is limited to 70 characters in length.")>
    <System.ComponentModel.DataAnnotations.MinLength(1)>
    <System.ComponentModel.DataAnnotations.MaxLength(70)>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("Nm")>
    Public Property Nm() As String
        Get
            Return Me._Nm
        End Get
        Set(ByVal value As String)
            Me._Nm = value
        End Set
    End Property

    ''' <summary>
    ''' Optional. A new PostalAddressSepa creates its own empty address-line collection, so an
    ''' address with only Ctry set writes no AdrLine elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PstlAdr")>
    Public Property PstlAdr() As PostalAddressSepa
        Get
            Return Me._PstlAdr
        End Get
        Set(ByVal value As PostalAddressSepa)
            Me._PstlAdr = value
        End Set
    End Property
End Class
End Namespace
