' Holds a date or time as raw text in XML, with an optional format attribute that says how that
' text is to be read. Nothing is parsed or converted, so the value round-trips exactly as written,
' and callers interpret it using the format themselves. Unlike the other core types, it registers
' no subclasses through XmlInclude.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable()>
<Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000008</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">CCT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Date Time. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A particular point in the progression of time together with the relevant supplementary information.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Date Time</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType> <ccts:UsageRule xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Can be used for a date and/or time.</ccts:UsageRule>")>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("DateTimeType", [Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
<XmlRoot("DateTimeType", [Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2")>
Public Class DateTimeType
    ''' <summary>
    ''' A String rather than DateTime, so malformed or partial values are accepted and written back
    ''' unchanged. Time-zone and culture rules never alter them.
    ''' </summary>
    Private _Value As String

    ''' <summary>
    ''' Free text. A null value omits the format attribute, so the document then gives no rule for
    ''' reading the value.
    ''' </summary>
    Private _Format As String

    ''' <summary>
    ''' XmlText puts the string in the element content; a null value produces an element with no
    ''' text.
    ''' </summary>
    <XmlText()>
    Public Property Value As String
        Get
            Return _Value
        End Get
        Set(value As String)
            _Value = value
        End Set
    End Property

    <Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000008-SC1</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Date Time. Format. Text</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The format of the date time content</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Date Time</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Format</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Text</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>
    <XmlAttribute("format")>
    Public Property Format As String
        Get
            Return _Format
        End Get
        Set(value As String)
            ' Changing the format does not rewrite Value; callers must keep the two consistent.
            _Format = value
        End Set
    End Property
End Class
