' Holds the kind of creditor reference for XML serialization, either as a DocumentType3Code value
' or as proprietary text of 1 to 35 characters.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Imports ObneZo.pain_001_001_03_003
Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("CreditorReferenceType1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class CreditorReferenceType1Choice
	Private _Cd As DocumentType3Code
	''' <summary>
	''' Cd, a value type, always holds a value, so XmlSerializer uses this flag to decide whether to
	''' write Cd. Set it True together with Cd; reading sets it when a Cd element is present.
	''' </summary>
	Private _cdSpecified As Boolean
	Private _Prtry As String
	<XmlElement("Cd")>
	Public Property Cd() As DocumentType3Code
		Get
			Return Me._Cd
		End Get
		Set
			Me._Cd = Value
		End Set
	End Property
	<XmlIgnore()>
	Public Property CdSpecified() As Boolean
		Get
			Return Me._cdSpecified
		End Get
		Set
			Me._cdSpecified = Value
		End Set
	End Property
	<MinLength(1)>
	<MaxLength(35)>
	<XmlElement("Prtry")>
	Public Property Prtry() As String
		Get
			Return Me._Prtry
		End Get
		Set
			Me._Prtry = Value
		End Set
	End Property
End Class
End Namespace
