' Maps an indicator XML element onto an object for XmlSerializer, with the element text in Value
' and an optional format attribute in Format. Both are plain strings held in private fields, and
' nothing is validated.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Uses the same namespace as IdentifierType but has no XmlInclude list. Through a reference typed
''' IndicatorType, the serializer therefore expects exactly this type.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000012</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">CCT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Indicator. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A list of two mutually exclusive Boolean values that express the only possible states of a Property.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Indicator</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>"),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("IndicatorType", [Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 XmlRootAttribute("IndicatorType", [Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2")>  _
Public Class IndicatorType
    
    ''' <summary>
    ''' Starts as Nothing; the implicit parameterless constructor sets nothing.
    ''' </summary>
    Private _Value As String
    
    ''' <summary>
    ''' Nothing here means the format attribute is omitted on writing.
    ''' </summary>
    Private _Format As String
    
    ''' <summary>
    ''' Value is a String, not a Boolean, so text such as "true", "1" or "false" is kept as written
    ''' and never converted or checked.
    ''' </summary>
    <XmlTextAttribute()>  _
    Public Property Value As String
        Get
            ' Returns the raw indicator text.
            Return Me._Value
        End Get
        Set
            ' Stores any text, even text that is not a valid indicator.
            Me._Value = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to the unqualified format attribute. The class does not compare Format against Value.
    ''' </summary>
    <XmlAttributeAttribute("format"),  _
     Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000012-SC2</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Indicator. Format. Text</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Whether the indicator is numeric, textual or binary.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Indicator</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Format</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Text</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    Public Property Format As String
        Get
            ' Returns Nothing when the attribute was absent.
            Return Me._Format
        End Get
        Set
            ' Stores the format text unchecked.
            Me._Format = value
        End Set
    End Property
End Class
