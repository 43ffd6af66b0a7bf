' Holds the header of a direct debit initiation for XML serialization: message id, creation time,
' authorisations, transaction count, control sum, initiating party and an optional forwarding
' agent. The authorisation list is written only when it has items, and the decimal control sum
' only when CtrlSumSpecified is True. The constructor creates the list, and its private setter
' keeps it from being replaced, so AuthstnSpecified reads Count with no Nothing check.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel

Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("GroupHeader83", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class GroupHeader83
	Private _MsgId As String
	Private _CreDtTm As DateTime
	<XmlIgnore()>
	Private _authstn As Collection(Of Authorisation1Choice)
	Private _NbOfTxs As String
	Private _CtrlSum As Decimal
	''' <summary>
	''' A Decimal can't be Nothing, so this flag alone decides whether CtrlSum is written; reading
	''' sets it True when a CtrlSum element is present.
	''' </summary>
	Private _ctrlSumSpecified As Boolean
	Private _InitgPty As PartyIdentification135
	Private _FwdgAgt As BranchAndFinancialInstitutionIdentification6
	<MinLength(1)>
	<MaxLength(35)>
	<Required(AllowEmptyStrings := True)>
	<XmlElement("MsgId")>
	Public Property MsgId() As String
		Get
			Return Me._MsgId
		End Get
		Set
			Me._MsgId = Value
		End Set
	End Property
	''' <summary>
	''' Written as xs:dateTime; the value's DateTimeKind decides whether the text ends with an
	''' offset, with Z, or with neither.
	''' </summary>
	<Required(AllowEmptyStrings := True)>
	<XmlElement("CreDtTm", DataType := "dateTime")>
	Public Property CreDtTm() As DateTime
		Get
			Return Me._CreDtTm
		End Get
		Set
			Me._CreDtTm = Value
		End Set
	End Property
	<XmlElement("Authstn")>
	Public Property Authstn() As Collection(Of Authorisation1Choice)
		Get
			Return Me._authstn
		End Get
		Private Set
			Me._authstn = Value
		End Set
	End Property
	<XmlIgnore()>
	Public ReadOnly Property AuthstnSpecified() As Boolean
		Get
			Return Me.Authstn.Count <> 0
		End Get
	End Property
	Public Sub New()
		MyBase.New()
		Me._authstn = New Collection(Of Authorisation1Choice)()
	End Sub
	''' <summary>
	''' The count is kept as a digit string of 1 to 15 characters, such as "250"; the pattern must
	''' cover the whole value, so "2 5" or "-1" fail validation.
	''' </summary>
	<RegularExpression("[0-9]{1,15}")>
	<Required(AllowEmptyStrings := True)>
	<XmlElement("NbOfTxs")>
	Public Property NbOfTxs() As String
		Get
			Return Me._NbOfTxs
		End Get
		Set
			Me._NbOfTxs = Value
		End Set
	End Property
	<XmlElement("CtrlSum")>
	Public Property CtrlSum() As Decimal
		Get
			Return Me._CtrlSum
		End Get
		Set
			Me._CtrlSum = Value
		End Set
	End Property
	<XmlIgnore()>
	Public Property CtrlSumSpecified() As Boolean
		Get
			Return Me._ctrlSumSpecified
		End Get
		Set
			Me._ctrlSumSpecified = Value
		End Set
	End Property
	<Required(AllowEmptyStrings := True)>
	<XmlElement("InitgPty")>
	Public Property InitgPty() As PartyIdentification135
		Get
			Return Me._InitgPty
		End Get
		Set
			Me._InitgPty = Value
		End Set
	End Property
	<XmlElement("FwdgAgt")>
	Public Property FwdgAgt() As BranchAndFinancialInstitutionIdentification6
		Get
			Return Me._FwdgAgt
		End Get
		Set
			Me._FwdgAgt = Value
		End Set
	End Property
End Class
End Namespace
