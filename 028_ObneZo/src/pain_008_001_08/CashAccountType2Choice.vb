' Gives an account type for XML serialization, either as a code of 1 to 4 characters or as a
' proprietary text of 1 to 35 characters.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("CashAccountType2Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class CashAccountType2Choice
	Private _Cd As String
	Private _Prtry As String
	''' <summary>
	''' The serializer writes every string member that isn't Nothing, so the choice is made by
	''' leaving the unused member Nothing.
	''' </summary>
	<MinLength(1)>
	<MaxLength(4)>
	<XmlElement("Cd")>
	Public Property Cd() As String
		Get
			Return Me._Cd
		End Get
		Set
			Me._Cd = Value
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
