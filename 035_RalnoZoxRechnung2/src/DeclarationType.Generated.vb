' Maps a UBL Declaration aggregate for XmlSerializer. The XmlRoot attribute also lets it be
' serialized on its own as a Declaration document element. It holds one optional type code and
' three repeating parts: names, descriptions and supplied evidence. Each repeating part is a
' constructor-created collection with a private setter and a ...Specified flag that suppresses the
' element when the collection is empty.
Option Strict Off
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization



<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("DeclarationType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Declaration", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class DeclarationType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _name As Collection(Of NameType)
	
	Private _DeclarationTypeCode As DeclarationTypeCodeType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _description As Collection(Of DescriptionType)
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _evidenceSupplied As Collection(Of EvidenceSuppliedType)
	
	''' <summary>
	''' Name elements go in the basic-components namespace. Each one read from XML is added to this
	''' collection through the getter, in document order.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("Name", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property Name() As Collection(Of NameType)
		Get
			Return Me._name
		End Get
		Private Set
			Me._name = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property NameSpecified() As Boolean
		Get
			Return Me.Name.Count <> 0
		End Get
	End Property
	
	''' <summary>
	''' The constructor must create all three collections. The Specified flags call Count directly,
	''' and the serializer needs an existing instance to add items into. DeclarationTypeCode is left
	''' Nothing.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._name = New Collection(Of NameType)()
		Me._description = New Collection(Of DescriptionType)()
		Me._evidenceSupplied = New Collection(Of EvidenceSuppliedType)()
	End Sub
	
	''' <summary>
	''' DeclarationTypeCode is single and optional. While it is Nothing, no element is written.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("DeclarationTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property DeclarationTypeCode() As DeclarationTypeCodeType
		Get
			Return Me._DeclarationTypeCode
		End Get
		Set
			Me._DeclarationTypeCode = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property Description() As Collection(Of DescriptionType)
		Get
			Return Me._description
		End Get
		Private Set
			Me._description = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property DescriptionSpecified() As Boolean
		Get
			Return Me.Description.Count <> 0
		End Get
	End Property
	
	''' <summary>
	''' EvidenceSupplied gives no Namespace argument, so it is written in the aggregate namespace
	''' from the class attribute, unlike Name and Description.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("EvidenceSupplied")>  _
	Public Property EvidenceSupplied() As Collection(Of EvidenceSuppliedType)
		Get
			Return Me._evidenceSupplied
		End Get
		Private Set
			Me._evidenceSupplied = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property EvidenceSuppliedSpecified() As Boolean
		Get
			Return Me.EvidenceSupplied.Count <> 0
		End Get
	End Property
End Class
