' Describes a cash account for XML serialization: a required identification choice plus an
' optional type, currency, name and proxy, where unset references and strings are left out of the
' written XML.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Imports ObneZo.pain_001_001_03_003
Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("CashAccount38", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class CashAccount38
	Private _Id As AccountIdentification4Choice
	Private _Tp As CashAccountType2Choice
	Private _Ccy As String
	Private _Nm As String
	Private _Prxy As ProxyAccountIdentification1
	''' <summary>
	''' Required rejects Nothing only when a DataAnnotations validator runs; XmlSerializer itself
	''' writes an account with no Id element.
	''' </summary>
	<Required(AllowEmptyStrings := True)>
	<XmlElement("Id")>
	Public Property Id() As AccountIdentification4Choice
		Get
			Return Me._Id
		End Get
		Set
			Me._Id = Value
		End Set
	End Property
	<XmlElement("Tp")>
	Public Property Tp() As CashAccountType2Choice
		Get
			Return Me._Tp
		End Get
		Set
			Me._Tp = Value
		End Set
	End Property
	''' <summary>
	''' The whole value must be three uppercase letters, so "EUR" passes while "eur" or "EU" fail;
	''' an empty or Nothing value passes this check.
	''' </summary>
	<RegularExpression("[A-Z]{3,3}")>
	<XmlElement("Ccy")>
	Public Property Ccy() As String
		Get
			Return Me._Ccy
		End Get
		Set
			Me._Ccy = Value
		End Set
	End Property
	<MinLength(1)>
	<MaxLength(70)>
	<XmlElement("Nm")>
	Public Property Nm() As String
		Get
			Return Me._Nm
		End Get
		Set
			Me._Nm = Value
		End Set
	End Property
	<XmlElement("Prxy")>
	Public Property Prxy() As ProxyAccountIdentification1
		Get
			Return Me._Prxy
		End Get
		Set
			Me._Prxy = Value
		End Set
	End Property
End Class
End Namespace
