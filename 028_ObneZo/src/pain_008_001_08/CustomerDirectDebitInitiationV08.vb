' Forms the root content of a direct debit initiation message for XML serialization: a group
' header, a list of payment instructions and an optional list of supplementary data. The
' constructor creates both lists, and because their setters are private, callers and XmlSerializer
' add items to these same lists rather than replacing them. Each list item is written as its own
' sibling element.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel

Namespace pain_008_001_08
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("CustomerDirectDebitInitiationV08", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
Public Class CustomerDirectDebitInitiationV08
	Private _GrpHdr As GroupHeader83
	<XmlIgnore()>
	Private _pmtInf As Collection(Of PaymentInstruction29)
	<XmlIgnore()>
	Private _splmtryData As Collection(Of SupplementaryData1)
	<Required(AllowEmptyStrings := True)>
	<XmlElement("GrpHdr")>
	Public Property GrpHdr() As GroupHeader83
		Get
			Return Me._GrpHdr
		End Get
		Set
			Me._GrpHdr = Value
		End Set
	End Property
	<Required(AllowEmptyStrings := True)>
	<XmlElement("PmtInf")>
	Public Property PmtInf() As Collection(Of PaymentInstruction29)
		Get
			Return Me._pmtInf
		End Get
		Private Set
			Me._pmtInf = Value
		End Set
	End Property
	Public Sub New()
		MyBase.New()
		Me._pmtInf = New Collection(Of PaymentInstruction29)()
		Me._splmtryData = New Collection(Of SupplementaryData1)()
	End Sub
	<XmlElement("SplmtryData")>
	Public Property SplmtryData() As Collection(Of SupplementaryData1)
		Get
			Return Me._splmtryData
		End Get
		Private Set
			Me._splmtryData = Value
		End Set
	End Property
	<XmlIgnore()>
	Public ReadOnly Property SplmtryDataSpecified() As Boolean
		Get
			' Derived from the list count: an empty list leaves out every SplmtryData element, and
			' a list of three items writes three SplmtryData elements.
			Return Me.SplmtryData.Count <> 0
		End Get
	End Property
End Class
End Namespace
