' RelatedItemType is the XmlSerializer base class for related-item entries, holding an ID, a
' quantity and a list of descriptions. Its XmlInclude list registers seven derived types so that
' XmlSerializer can write and read them wherever a RelatedItemType is expected, marking each with
' xsi:type. The description list follows the same created-in-constructor, private-setter,
' Specified-flag pattern as the catalogue line collections.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' A subclass missing from this list makes XmlSerializer throw when an instance of it is serialized
''' through a RelatedItemType member, such as the related-item collections on CatalogueLineType.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute, DebuggerStepThroughAttribute, DesignerCategoryAttribute("code"),
    XmlTypeAttribute("RelatedItemType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
    XmlIncludeAttribute(GetType(AccessoryRelatedItem)),
    XmlIncludeAttribute(GetType(ComplementaryRelatedItem)),
    XmlIncludeAttribute(GetType(ComponentRelatedItem)),
    XmlIncludeAttribute(GetType(RelatedItem)),
    XmlIncludeAttribute(GetType(ReplacedRelatedItem)),
    XmlIncludeAttribute(GetType(ReplacementRelatedItem)),
    XmlIncludeAttribute(GetType(RequiredRelatedItem))>
Public Class RelatedItemType
#Region "private"
    ''' <summary>
    ''' Unlike Id on the catalogue line classes, this Id carries no Required attribute.
    ''' </summary>
    Private _Id As IdType

    Private _Quantity As QuantityType
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As Collection(Of DescriptionType)

#End Region

#Region "properties"


    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return _Id
        End Get
        Set(value As IdType)
            _Id = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity() As QuantityType
        Get
            Return _Quantity
        End Get
        Set(value As QuantityType)
            _Quantity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return _description
        End Get
        Private Set(value As Collection(Of DescriptionType))
            _description = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As [Boolean]
        Get
            ' An empty Description list makes this False, so no Description element is written.
            ' Two descriptions give two sibling Description elements.
            Return Me.Description.Count <> 0
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Creating the description list here keeps DescriptionSpecified from failing on Count. It also
    ''' gives deserialization an existing collection to add each Description element to.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _description = New Collection(Of DescriptionType)()

    End Sub


End Class
