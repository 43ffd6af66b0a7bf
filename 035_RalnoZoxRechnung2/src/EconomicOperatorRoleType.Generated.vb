' Maps a UBL economic operator role for XmlSerializer: one optional role code plus any number of
' role descriptions. The XmlRoot attribute lets it also act as a root element named
' EconomicOperatorRole.
Option Strict Off
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization



<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("EconomicOperatorRoleType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("EconomicOperatorRole", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class EconomicOperatorRoleType
	
	Private _RoleCode As RoleCodeType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _roleDescription As Collection(Of RoleDescriptionType)
	
	<System.Xml.Serialization.XmlElementAttribute("RoleCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property RoleCode() As RoleCodeType
		Get
			Return Me._RoleCode
		End Get
		Set
			Me._RoleCode = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("RoleDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property RoleDescription() As Collection(Of RoleDescriptionType)
		Get
			Return Me._roleDescription
		End Get
		Private Set
			Me._roleDescription = value
		End Set
	End Property
	
	''' <summary>
	''' This flag returns False for an empty description list, which tells the serializer to write
	''' no RoleDescription element. It depends on the constructor having created the collection,
	''' since Count on Nothing would throw.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property RoleDescriptionSpecified() As Boolean
		Get
			Return Me.RoleDescription.Count <> 0
		End Get
	End Property
	
	''' <summary>
	''' The constructor is where the collection is created. Because its setter is private, callers
	''' can add to it but cannot replace it, and the serializer appends each RoleDescription it
	''' reads. RoleCode is left Nothing.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._roleDescription = New Collection(Of RoleDescriptionType)()
	End Sub
End Class
