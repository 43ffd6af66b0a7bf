' Maps the UBL extension block to classes for XmlSerializer. UblExtensionsType holds a collection
' of UblExtensionType items, and each item carries descriptive metadata plus one
' ExtensionContentType whose XmlElement keeps the extension payload as raw XML. During
' deserialization the serializer fills the UBLExtension children through the getter of the
' collection that already exists, and an element inside ExtensionContent is captured untyped
' rather than mapped to a class. The small classes at the end add no members; they only give
' IdentifierType, TextType and CodeType the type and root names of this namespace.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' Wraps the extension payload, and its XmlType and XmlRoot names put it in
''' CommonExtensionComponents-2, so it can be read nested in UblExtensionType or on its own as a
''' document root.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("ExtensionContentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"), XmlRootAttribute("ExtensionContent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2")>
Public Class ExtensionContentType

    ''' <summary>
    ''' Backing store for Any; it stays Nothing until the serializer finds a matching element or a
    ''' caller assigns one.
    ''' </summary>
    Private _Any As System.Xml.XmlElement
    ''' <summary>
    ''' XmlAnyElement with no name makes the serializer put an unmapped child element here as an
    ''' XmlElement, with its namespace and markup kept as they are; the property is a single
    ''' XmlElement, not an array, so it holds one element. Required fails DataAnnotations validation
    ''' only when the value is Nothing, because AllowEmptyStrings has no bearing on a value that is
    ''' not a string, and XmlSerializer itself ignores both annotations.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute(),
        System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True),
        Description(
            "Any element in any namespace other than the UBL extension namespace is allowed to be the apex element of an extension. " _
            & "Only those elements found in the UBL schemas " _
            & "and in the trees of schemas imported in this module are validated. Any element for which there is no schema declaration " _
            & "in any of the trees of schemas passes validation and is not treated as a schema constraint violation."
        )>
    Public Property [Any]() As System.Xml.XmlElement
        Get
            Return Me._Any
        End Get

        Set(value As System.Xml.XmlElement)
            Me._Any = value
        End Set

    End Property
End Class

''' <summary>
''' Root container for the extensions. The property uses XmlElement rather than XmlArray, so each
''' item is written as its own UBLExtension element directly under UBLExtensions, with no wrapper
''' element in between.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("UBLExtensionsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"), XmlRootAttribute("UBLExtensions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"),
Description("A container for all extensions present in the document. A container for all extensions present in the document.")>
Public Class UblExtensionsType
    ''' <summary>
    ''' Created together with the object so the getter never returns Nothing, which the serializer
    ''' needs: with no public setter, it can only add deserialized items to the collection that
    ''' already exists.
    ''' </summary>
    <XmlIgnore>
    Private _ublExtension As New Collection(Of UblExtensionType)

    ''' <summary>
    ''' An empty collection writes no UBLExtension elements, which leaves an empty UBLExtensions
    ''' element; Required passes for an empty but non-null collection, so it does not enforce at
    ''' least one extension. Callers add items through the getter, for example UblExtension.Add(New
    ''' UblExtensionType()).
    ''' </summary>
    <XmlElement("UBLExtension"),
    Description("A single extension for private use."),
    System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    Public Property UblExtension() As Collection(Of UblExtensionType)
        Get
            Return Me._ublExtension
        End Get

        Private Set(value As Collection(Of UblExtensionType))
            ' Only code inside this class can replace the collection; code outside it changes the
            ' existing instance instead.
            Me._ublExtension = value
        End Set

    End Property
End Class

''' <summary>
''' One extension. Its descriptive fields are left Nothing unless they are set, and XmlSerializer
''' omits an element whose value is Nothing, so only the assigned fields appear in the output.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("UBLExtensionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"), XmlRootAttribute("UBLExtension", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"),
Description("A single extension for private use. A single extension for private use.")>
Public Class UblExtensionType

    Private _Id As IdType
    ''' <summary>
    ''' ID and Name set the CommonBasicComponents-2 namespace explicitly. The other elements pass no
    ''' namespace and so take CommonExtensionComponents-2 from this class's XmlType; if either
    ''' namespace changes, existing documents no longer bind to these properties.
    ''' </summary>
    <XmlElement("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
     Description("An identifier for the Extension assigned by the creator of the extension.")>
    Public Property [Id]() As IdType
        Get
            Return Me._Id
        End Get

        Set(value As IdType)
            Me._Id = value
        End Set

    End Property

    Private _Name As NameType
    <XmlElement("Name", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
     Description("A name for the Extension assigned by the creator of the extension.")>
    Public Property [Name]() As NameType
        Get
            Return Me._Name
        End Get

        Set(value As NameType)
            Me._Name = value
        End Set

    End Property

    Private _ExtensionAgencyId As ExtensionAgencyIdType
    <XmlElement("ExtensionAgencyID"),
     Description("An agency that maintains one or more Extensions.")>
    Public Property [ExtensionAgencyId]() As ExtensionAgencyIdType
        Get
            Return Me._ExtensionAgencyId
        End Get

        Set(value As ExtensionAgencyIdType)
            Me._ExtensionAgencyId = value
        End Set

    End Property

    Private _ExtensionAgencyName As ExtensionAgencyNameType
    <XmlElement("ExtensionAgencyName"),
     Description("The name of the agency that maintains the Extension.")>
    Public Property [ExtensionAgencyName]() As ExtensionAgencyNameType
        Get
            Return Me._ExtensionAgencyName
        End Get

        Set(value As ExtensionAgencyNameType)
            Me._ExtensionAgencyName = value
        End Set

    End Property

    Private _ExtensionVersionId As ExtensionVersionIdType
    <XmlElement("ExtensionVersionID"),
     Description("The version of the Extension.")>
    Public Property [ExtensionVersionId]() As ExtensionVersionIdType
        Get
            Return Me._ExtensionVersionId
        End Get

        Set(value As ExtensionVersionIdType)
            Me._ExtensionVersionId = value
        End Set

    End Property

    Private _ExtensionAgencyUri As ExtensionAgencyUriType
    <XmlElement("ExtensionAgencyURI"),
     Description("A URI for the Agency that maintains the Extension.")>
    Public Property [ExtensionAgencyUri]() As ExtensionAgencyUriType
        Get
            Return Me._ExtensionAgencyUri
        End Get

        Set(value As ExtensionAgencyUriType)
            Me._ExtensionAgencyUri = value
        End Set

    End Property

    Private _ExtensionUri As ExtensionUriType
    <XmlElement("ExtensionURI"),
     Description("A URI for the Extension.")>
    Public Property [ExtensionUri]() As ExtensionUriType
        Get
            Return Me._ExtensionUri
        End Get

        Set(value As ExtensionUriType)
            Me._ExtensionUri = value
        End Set

    End Property

    Private _ExtensionReasonCode As ExtensionReasonCodeType
    <XmlElement("ExtensionReasonCode"),
     Description("A code for reason the Extension is being included.")>
    Public Property [ExtensionReasonCode]() As ExtensionReasonCodeType
        Get
            Return Me._ExtensionReasonCode
        End Get

        Set(value As ExtensionReasonCodeType)
            Me._ExtensionReasonCode = value
        End Set

    End Property

    Private _ExtensionReason As ExtensionReasonType
    <XmlElement("ExtensionReason"),
     Description("A description of the reason for the Extension.")>
    Public Property [ExtensionReason]() As ExtensionReasonType
        Get
            Return Me._ExtensionReason
        End Get

        Set(value As ExtensionReasonType)
            Me._ExtensionReason = value
        End Set

    End Property

    Private _ExtensionContent As ExtensionContentType
    ''' <summary>
    ''' ExtensionContent is the only member of this class marked Required, so DataAnnotations
    ''' validation reports an extension without content even when every metadata field is set.
    ''' </summary>
    <XmlElement("ExtensionContent"),
     Description("The definition of the extension content."),
     System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    Public Property [ExtensionContent]() As ExtensionContentType
        Get
            Return Me._ExtensionContent
        End Get

        Set(value As ExtensionContentType)
            Me._ExtensionContent = value
        End Set

    End Property
End Class

''' <summary>
''' Adds no members to IdentifierType; the serializer uses the spelling ExtensionAgencyIDType from
''' the attribute, not the class name, as the XML type name.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("ExtensionAgencyIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"), XmlRootAttribute("ExtensionAgencyID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2")>
Public Class ExtensionAgencyIdType
    Inherits IdentifierType


End Class

''' <summary>
''' Adds no members to TextType; it only gives the agency name its own type and root names in
''' CommonExtensionComponents-2.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("ExtensionAgencyNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"), XmlRootAttribute("ExtensionAgencyName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2")>
Public Class ExtensionAgencyNameType
    Inherits TextType


End Class

''' <summary>
''' Adds no members to IdentifierType; the XML type name ExtensionVersionIDType comes from the
''' attribute and differs in capitalization from the class name.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("ExtensionVersionIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"), XmlRootAttribute("ExtensionVersionID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2")>
Public Class ExtensionVersionIdType
    Inherits IdentifierType


End Class

''' <summary>
''' Adds no members to IdentifierType; the attribute spells the XML type name
''' ExtensionAgencyURIType, and that name, not the class name, is the one written.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("ExtensionAgencyURIType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"), XmlRootAttribute("ExtensionAgencyURI", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2")>
Public Class ExtensionAgencyUriType
    Inherits IdentifierType


End Class

''' <summary>
''' Adds no members to IdentifierType; the serializer uses ExtensionURIType from the attribute as
''' the type name.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("ExtensionURIType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"), XmlRootAttribute("ExtensionURI", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2")>
Public Class ExtensionUriType
    Inherits IdentifierType


End Class

''' <summary>
''' Adds no members to CodeType; it only places the reason code under its own type and root names in
''' this namespace.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("ExtensionReasonCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"), XmlRootAttribute("ExtensionReasonCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2")>
Public Class ExtensionReasonCodeType
    Inherits CodeType


End Class

''' <summary>
''' Adds no members to TextType; it only places the reason text under its own type and root names in
''' this namespace.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute(), DesignerCategoryAttribute("code"), XmlTypeAttribute("ExtensionReasonType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"), XmlRootAttribute("ExtensionReason", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2")>
Public Class ExtensionReasonType
    Inherits TextType


End Class
