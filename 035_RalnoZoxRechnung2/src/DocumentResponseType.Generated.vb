' Maps a UBL document response for XmlSerializer. It pairs one Response with the document
' references it concerns, optional issuer and recipient parties, and any number of line responses.
' The XmlInclude entries register AdditionalDocumentResponse and DocumentResponse so they can
' stand in for this type with an xsi:type marker. The two collections are created in the
' constructor and filled by the serializer through their getters.
Option Strict Off
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization



<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("DocumentResponseType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AdditionalDocumentResponse)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentResponse))>  _
Public Class DocumentResponseType
	
	Private _Response As ResponseType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _documentReference As Collection(Of DocumentReferenceType)
	
	''' <summary>
	''' IssuerParty and RecipientParty share PartyType. Only the element name tells them apart when
	''' reading.
	''' </summary>
	Private _IssuerParty As PartyType
	
	Private _RecipientParty As PartyType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _lineResponse As Collection(Of LineResponseType)
	
	''' <summary>
	''' Response is a single ResponseType here, unlike in LineResponseType, where it repeats.
	''' Required is checked only by DataAnnotations validation.
	''' </summary>
	<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
	 System.Xml.Serialization.XmlElementAttribute("Response")>  _
	Public Property Response() As ResponseType
		Get
			Return Me._Response
		End Get
		Set
			Me._Response = value
		End Set
	End Property
	
	''' <summary>
	''' Required tests only for Nothing. The constructor always creates this collection, so
	''' validation passes even with no document references. This collection has no Specified flag.
	''' When it is empty, XmlSerializer writes no DocumentReference elements anyway.
	''' </summary>
	<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
	 System.Xml.Serialization.XmlElementAttribute("DocumentReference")>  _
	Public Property DocumentReference() As Collection(Of DocumentReferenceType)
		Get
			Return Me._documentReference
		End Get
		Private Set
			Me._documentReference = value
		End Set
	End Property
	
	Public Sub New()
		MyBase.New
		Me._documentReference = New Collection(Of DocumentReferenceType)()
		Me._lineResponse = New Collection(Of LineResponseType)()
	End Sub
	
	<System.Xml.Serialization.XmlElementAttribute("IssuerParty")>  _
	Public Property IssuerParty() As PartyType
		Get
			Return Me._IssuerParty
		End Get
		Set
			Me._IssuerParty = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("RecipientParty")>  _
	Public Property RecipientParty() As PartyType
		Get
			Return Me._RecipientParty
		End Get
		Set
			Me._RecipientParty = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("LineResponse")>  _
	Public Property LineResponse() As Collection(Of LineResponseType)
		Get
			Return Me._lineResponse
		End Get
		Private Set
			Me._lineResponse = value
		End Set
	End Property
	
	''' <summary>
	''' This flag returns False when there are no line responses, so the serializer writes no
	''' LineResponse element.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property LineResponseSpecified() As Boolean
		Get
			Return Me.LineResponse.Count <> 0
		End Get
	End Property
End Class
