' Pairs a Frequency6Code with a two-character point in time for XML serialization, and marks both
' as required.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("FrequencyAndMoment1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class FrequencyAndMoment1
	Private _Tp As Frequency6Code
	Private _PtInTm As String
	<Required(AllowEmptyStrings := True)>
	<XmlElement("Tp")>
	Public Property Tp() As Frequency6Code
		Get
			Return Me._Tp
		End Get
		Set
			Me._Tp = Value
		End Set
	End Property
	''' <summary>
	''' The whole value must be exactly two digits, so "05" passes and "5" or "123" fail; the check
	''' runs only under a DataAnnotations validator.
	''' </summary>
	<RegularExpression("[0-9]{2}")>
	<Required(AllowEmptyStrings := True)>
	<XmlElement("PtInTm")>
	Public Property PtInTm() As String
		Get
			Return Me._PtInTm
		End Get
		Set
			Me._PtInTm = Value
		End Set
	End Property
End Class
End Namespace
