' Carries a creditor reference for XML serialization: an optional type, given as a
' CreditorReferenceType2, and a reference text of 1 to 35 characters.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("CreditorReferenceInformation2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class CreditorReferenceInformation2
	Private _Tp As CreditorReferenceType2
	Private _Ref As String
	<XmlElement("Tp")>
	Public Property Tp() As CreditorReferenceType2
		Get
			Return Me._Tp
		End Get
		Set
			Me._Tp = Value
		End Set
	End Property
	''' <summary>
	''' The length limits are checked only by a DataAnnotations validator; XmlSerializer writes a
	''' 36-character Ref unchanged.
	''' </summary>
	<MinLength(1)>
	<MaxLength(35)>
	<XmlElement("Ref")>
	Public Property Ref() As String
		Get
			Return Me._Ref
		End Get
		Set
			Me._Ref = Value
		End Set
	End Property
End Class
End Namespace
