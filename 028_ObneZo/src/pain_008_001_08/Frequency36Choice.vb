' Expresses a frequency for XML serialization in one of three forms: a Frequency6Code type, a
' FrequencyPeriod1 period, or a FrequencyAndMoment1 point in time.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("Frequency36Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class Frequency36Choice
	Private _Tp As Frequency6Code
	''' <summary>
	''' Tp is a value type, so this flag tells XmlSerializer whether to write it and must be set
	''' True along with Tp. Prd and PtInTm are left out simply by being Nothing.
	''' </summary>
	Private _tpSpecified As Boolean
	Private _Prd As FrequencyPeriod1
	Private _PtInTm As FrequencyAndMoment1
	<XmlElement("Tp")>
	Public Property Tp() As Frequency6Code
		Get
			Return Me._Tp
		End Get
		Set
			Me._Tp = Value
		End Set
	End Property
	<XmlIgnore()>
	Public Property TpSpecified() As Boolean
		Get
			Return Me._tpSpecified
		End Get
		Set
			Me._tpSpecified = Value
		End Set
	End Property
	<XmlElement("Prd")>
	Public Property Prd() As FrequencyPeriod1
		Get
			Return Me._Prd
		End Get
		Set
			Me._Prd = Value
		End Set
	End Property
	<XmlElement("PtInTm")>
	Public Property PtInTm() As FrequencyAndMoment1
		Get
			Return Me._PtInTm
		End Get
		Set
			Me._PtInTm = Value
		End Set
	End Property
End Class
End Namespace
