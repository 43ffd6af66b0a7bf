' Maps a customs declaration to and from UBL XML through XmlSerializer: the object serializes as a
' CustomsDeclaration root element, its identifier as a basic-components ID element and its issuer
' as an IssuerParty element in the class's own aggregate-components namespace.
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.ComponentModel.DataAnnotations
<System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("CustomsDeclarationType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("CustomsDeclaration", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class CustomsDeclarationType

    Private _Id As IdType

    Private _IssuerParty As PartyType

    ''' <summary>
    ''' RequiredAttribute here fails only for Nothing, because AllowEmptyStrings affects string
    ''' values and IdType is not a string; DataAnnotations validators enforce it, while
    ''' XmlSerializer ignores it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), Required(AllowEmptyStrings:=True)>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("IssuerParty")>
    Public Property IssuerParty() As PartyType
        Get
            Return Me._IssuerParty
        End Get
        Set(ByVal value As PartyType)
            Me._IssuerParty = value
        End Set
    End Property
End Class
