' Wraps a creditor reference type for XML serialization: the required code-or-proprietary choice
' and an optional issuer name of 1 to 35 characters.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("CreditorReferenceType2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class CreditorReferenceType2
	Private _CdOrPrtry As CreditorReferenceType1Choice
	Private _Issr As String
	''' <summary>
	''' Nests a CreditorReferenceType1Choice, so that object's own CdSpecified flag and Prtry text
	''' decide what appears inside this element.
	''' </summary>
	<Required(AllowEmptyStrings := True)>
	<XmlElement("CdOrPrtry")>
	Public Property CdOrPrtry() As CreditorReferenceType1Choice
		Get
			Return Me._CdOrPrtry
		End Get
		Set
			Me._CdOrPrtry = Value
		End Set
	End Property
	<MinLength(1)>
	<MaxLength(35)>
	<XmlElement("Issr")>
	Public Property Issr() As String
		Get
			Return Me._Issr
		End Get
		Set
			Me._Issr = Value
		End Set
	End Property
End Class
End Namespace
