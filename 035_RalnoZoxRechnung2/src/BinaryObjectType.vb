' Carries binary content in XML: the bytes are written as the element's base64 text, and optional
' string attributes describe them. Every member is a plain field behind a pass-through property,
' so the serializer alone decides the wire form. Nothing ties the describing attributes to the
' bytes or to each other; for example, a MIME code is never compared with the actual content.
' Listed subclasses such as the embedded-document and picture types can stand in for this type
' wherever it is referenced, inherit the same members, and are marked with xsi:type.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
'''A set of finite-length sequences of binary octets.
''' </summary>
<Serializable()>
<Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000002</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">CCT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A set of finite-length sequences of binary octets.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">binary</ccts:PrimitiveType>")>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("BinaryObjectType", [Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
<XmlRoot("BinaryObjectType", [Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2")>
<XmlInclude(GetType(BinaryObjectType))>
<XmlInclude(GetType(EmbeddedDocumentBinaryObjectType))>
<XmlInclude(GetType(GraphicType))>
<XmlInclude(GetType(PictureType))>
<XmlInclude(GetType(SoundType))>
<XmlInclude(GetType(VideoType))>
Public Class BinaryObjectType
    ''' <summary>
    ''' Serialized as base64, so the XML holds four characters for each started group of three
    ''' bytes. A 1000-byte array becomes 1336 characters, and a 2-byte array becomes 4 characters
    ''' ending in one padding sign.
    ''' </summary>
    Private _Value() As Byte
    ''' <summary>
    ''' Free text describing the content, kept apart from the MIME code; the two are never compared.
    ''' </summary>
    Private _Format As String
    ''' <summary>
    ''' This field and the string fields after it default to null. A null value leaves its attribute
    ''' out of the output, so an object with only bytes set produces a bare element holding base64
    ''' text.
    ''' </summary>
    Private _MimeCode As String
    Private _EncodingCode As String
    Private _CharacterSetCode As String
    ''' <summary>
    ''' Holds the location as a plain string rather than System.Uri, so relative or malformed values
    ''' pass through unparsed.
    ''' </summary>
    Private _Uri As String
    Private _Filename As String

    ''' <summary>
    ''' The base64Binary data type makes the serializer encode the bytes on write and decode them on
    ''' read. Incoming text that is not valid base64 makes deserialization throw.
    ''' </summary>
    <XmlText(DataType:="base64Binary")>
    Public Property Value() As Byte()
        Get
            ' Returns the stored array itself, not a copy, so a caller that edits the returned
            ' bytes changes what this object will serialize next.
            Return Me._Value
        End Get
        Set(value As Byte())
            ' Keeps the caller's array reference, so later changes the caller makes to that array
            ' show up here too. Assigning Nothing leaves the element with no text content on
            ' output.
            Me._Value = value
        End Set
    End Property

    <Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000002-SC2</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object. Format. Text</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The format of the binary content.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Format</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Text</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>
    <XmlAttribute("format")>
    Public Property Format() As String
        Get
            Return Me._Format
        End Get
        Set(value As String)
            Me._Format = value
        End Set
    End Property

    ''' <summary>
    ''' Any string is accepted. The class does not require the character-set code or the format to
    ''' be set alongside it.
    ''' </summary>
    <Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000002-SC3</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object. Mime. Code</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The mime type of the binary object.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Mime</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>
    <XmlAttribute("mimeCode")>
    Public Property MimeCode() As String
        Get
            Return Me._MimeCode
        End Get
        Set(value As String)
            Me._MimeCode = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from the base64 handling in Value. Setting this attribute does not change how the
    ''' bytes are encoded in the XML; it is only written out as text.
    ''' </summary>
    <Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000002-SC4</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object. Encoding. Code</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Specifies the decoding algorithm of the binary object.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Encoding</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>
    <XmlAttribute("encodingCode")>
    Public Property EncodingCode() As String
        Get
            Return Me._EncodingCode
        End Get
        Set(value As String)
            Me._EncodingCode = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing enforces the condition in the description. The value may be set for non-text MIME
    ''' codes or left null for text ones, and it is written exactly as given.
    ''' </summary>
    <Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000002-SC5</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object. Character Set. Code</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The character set of the binary object if the mime type is text.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Character Set</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>
    <XmlAttribute("characterSetCode")>
    Public Property CharacterSetCode() As String
        Get
            Return Me._CharacterSetCode
        End Get
        Set(value As String)
            Me._CharacterSetCode = value
        End Set
    End Property

    ''' <summary>
    ''' Value and this location may both be set, both be null, or be set alone. The class records
    ''' whichever is given and serializes both when present.
    ''' </summary>
    <Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000002-SC6</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object. Uniform Resource. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The Uniform Resource Identifier that identifies where the binary object is located.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Uniform Resource Identifier</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>
    <XmlAttribute("uri")>
    Public Property Uri() As String
        Get
            Return Me._Uri
        End Get
        Set(value As String)
            Me._Uri = value
        End Set
    End Property

    ''' <summary>
    ''' Written verbatim as an attribute. Path separators and other characters are not stripped, so
    ''' readers receive the name exactly as stored.
    ''' </summary>
    <Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000002-SC7</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object. Filename.Text</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The filename of the binary object.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Binary Object</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Filename</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Text</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>
    <XmlAttribute("filename")>
    Public Property Filename() As String
        Get
            Return Me._Filename
        End Get
        Set(value As String)
            ' As with the other strings, a null here omits the attribute, and a missing attribute
            ' reads back as null.
            Me._Filename = value
        End Set
    End Property
End Class
