' Pairs a Frequency6Code with a count per period for XML serialization, and marks both as
' required.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("FrequencyPeriod1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class FrequencyPeriod1
	Private _Tp As Frequency6Code
	''' <summary>
	''' With no Specified flag, CntPerPrd is always written, as 0 when it was never set; Required
	''' can't catch that, because a Decimal is never Nothing.
	''' </summary>
	Private _CntPerPrd As Decimal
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
	<Required(AllowEmptyStrings := True)>
	<XmlElement("CntPerPrd")>
	Public Property CntPerPrd() As Decimal
		Get
			Return Me._CntPerPrd
		End Get
		Set
			Me._CntPerPrd = Value
		End Set
	End Property
End Class
End Namespace
