' Describes a branch for XML serialization with an identifier, a legal entity identifier, a name
' and a postal address, each left out of the output while it is Nothing.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("BranchData3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class BranchData3
	Private _Id As String
	Private _Lei As String
	Private _Nm As String
	Private _PstlAdr As PostalAddress24
	<MinLength(1)>
	<MaxLength(35)>
	<XmlElement("Id")>
	Public Property Id() As String
		Get
			Return Me._Id
		End Get
		Set
			Me._Id = Value
		End Set
	End Property
	''' <summary>
	''' The pattern must match the whole value: 20 characters, the first 18 uppercase letters or
	''' digits and the last two digits, so "ABCDEFGHIJ1234567890" passes and any lowercase letter
	''' fails. Like the length limits, it is checked only by a DataAnnotations validator, not by the
	''' serializer.
	''' </summary>
	<RegularExpression("[A-Z0-9]{18,18}[0-9]{2,2}")>
	<XmlElement("LEI")>
	Public Property Lei() As String
		Get
			Return Me._Lei
		End Get
		Set
			Me._Lei = Value
		End Set
	End Property
	<MinLength(1)>
	<MaxLength(140)>
	<XmlElement("Nm")>
	Public Property Nm() As String
		Get
			Return Me._Nm
		End Get
		Set
			Me._Nm = Value
		End Set
	End Property
	<XmlElement("PstlAdr")>
	Public Property PstlAdr() As PostalAddress24
		Get
			Return Me._PstlAdr
		End Get
		Set
			Me._PstlAdr = Value
		End Set
	End Property
End Class
End Namespace
