' Maps a UBL line response for XmlSerializer: a reference to one line plus the responses given for
' it. The XmlRoot attribute lets it also serve as a root LineResponse element.
Option Strict Off
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization



<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("LineResponseType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("LineResponse", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class LineResponseType
	
	Private _LineReference As LineReferenceType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _response As Collection(Of ResponseType)
	
	''' <summary>
	''' LineReference is a single Required object. Only a DataAnnotations validator rejects it being
	''' Nothing, and the serializer simply omits the element.
	''' </summary>
	<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
	 System.Xml.Serialization.XmlElementAttribute("LineReference")>  _
	Public Property LineReference() As LineReferenceType
		Get
			Return Me._LineReference
		End Get
		Set
			Me._LineReference = value
		End Set
	End Property
	
	''' <summary>
	''' Response repeats here and has no Specified flag. The constructor always creates it, so
	''' Required validation, which tests only for Nothing, passes even when the collection is empty.
	''' </summary>
	<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
	 System.Xml.Serialization.XmlElementAttribute("Response")>  _
	Public Property Response() As Collection(Of ResponseType)
		Get
			Return Me._response
		End Get
		Private Set
			Me._response = value
		End Set
	End Property
	
	''' <summary>
	''' Creating the collection here lets the serializer append each Response element it reads.
	''' LineReference is left Nothing.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._response = New Collection(Of ResponseType)()
	End Sub
End Class
