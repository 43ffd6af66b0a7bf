' Maps a UBL economic operator short list for XmlSerializer. It holds repeated limitation
' descriptions, three optional quantities (expected, maximum, minimum) and a list of preselected
' parties. Both collections are created in the constructor, exposed with private setters and
' paired with ...Specified flags that omit them when empty. The quantities stay Nothing, and are
' omitted, until set. XmlRoot lets the type be serialized as its own EconomicOperatorShortList
' element.
Option Strict Off
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization



<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("EconomicOperatorShortListType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("EconomicOperatorShortList", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class EconomicOperatorShortListType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _limitationDescription As Collection(Of LimitationDescriptionType)
	
	''' <summary>
	''' The three quantities are independent fields. No code in this class compares them, for
	''' example checking that MinimumQuantity does not exceed MaximumQuantity, so any such rule is
	''' left to callers.
	''' </summary>
	Private _ExpectedQuantity As ExpectedQuantityType
	
	Private _MaximumQuantity As MaximumQuantityType
	
	Private _MinimumQuantity As MinimumQuantityType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _preSelectedParty As Collection(Of PartyType)
	
	<System.Xml.Serialization.XmlElementAttribute("LimitationDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property LimitationDescription() As Collection(Of LimitationDescriptionType)
		Get
			Return Me._limitationDescription
		End Get
		Private Set
			Me._limitationDescription = value
		End Set
	End Property
	
	''' <summary>
	''' This flag is False while no limitation description has been added, so the serializer omits
	''' the LimitationDescription element.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property LimitationDescriptionSpecified() As Boolean
		Get
			Return Me.LimitationDescription.Count <> 0
		End Get
	End Property
	
	''' <summary>
	''' Both collections must exist before the Specified flags or the serializer touch them. The
	''' quantity fields are left Nothing.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._limitationDescription = New Collection(Of LimitationDescriptionType)()
		Me._preSelectedParty = New Collection(Of PartyType)()
	End Sub
	
	<System.Xml.Serialization.XmlElementAttribute("ExpectedQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property ExpectedQuantity() As ExpectedQuantityType
		Get
			Return Me._ExpectedQuantity
		End Get
		Set
			Me._ExpectedQuantity = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("MaximumQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property MaximumQuantity() As MaximumQuantityType
		Get
			Return Me._MaximumQuantity
		End Get
		Set
			Me._MaximumQuantity = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("MinimumQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property MinimumQuantity() As MinimumQuantityType
		Get
			Return Me._MinimumQuantity
		End Get
		Set
			Me._MinimumQuantity = value
		End Set
	End Property
	
	''' <summary>
	''' PreSelectedParty gives no Namespace, so it is written in the aggregate namespace. Each
	''' element read becomes one PartyType added to this collection in document order.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("PreSelectedParty")>  _
	Public Property PreSelectedParty() As Collection(Of PartyType)
		Get
			Return Me._preSelectedParty
		End Get
		Private Set
			Me._preSelectedParty = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property PreSelectedPartySpecified() As Boolean
		Get
			Return Me.PreSelectedParty.Count <> 0
		End Get
	End Property
End Class
