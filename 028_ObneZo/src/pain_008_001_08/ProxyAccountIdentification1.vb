' Identifies an account through a proxy for XML serialization, with an optional proxy type and a
' required identifier of 1 to 2048 characters.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("ProxyAccountIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class ProxyAccountIdentification1
	Private _Tp As ProxyAccountType1Choice
	Private _Id As String
	<XmlElement("Tp")>
	Public Property Tp() As ProxyAccountType1Choice
		Get
			Return Me._Tp
		End Get
		Set
			Me._Tp = Value
		End Set
	End Property
	''' <summary>
	''' Required with AllowEmptyStrings True rejects only Nothing, but "" then fails MinLength(1),
	''' so a valid Id has at least one character.
	''' </summary>
	<MinLength(1)>
	<MaxLength(2048)>
	<Required(AllowEmptyStrings := True)>
	<XmlElement("Id")>
	Public Property Id() As String
		Get
			Return Me._Id
		End Get
		Set
			Me._Id = Value
		End Set
	End Property
End Class
End Namespace
