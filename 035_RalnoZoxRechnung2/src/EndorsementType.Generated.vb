' Maps a UBL endorsement for XmlSerializer. It has a document ID, an approval status and an
' endorser party, all marked Required, plus repeating remarks and signatures. XmlInclude registers
' EmbassyEndorsement, Endorsement, InsuranceEndorsement and IssuerEndorsement, so any of them can
' appear where this type is declared, tagged with xsi:type. The constructor creates the two
' collections, and their Specified flags omit them from output when empty.
Option Strict Off
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization



<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute("EndorsementType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EmbassyEndorsement)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Endorsement)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InsuranceEndorsement)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(IssuerEndorsement))>  _
Public Class EndorsementType
	
	Private _DocumentId As DocumentIdType
	
	Private _ApprovalStatus As ApprovalStatusType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _remarks As Collection(Of RemarksType)
	
	Private _EndorserParty As EndorserPartyType
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Private _signature As Collection(Of SignatureType)
	
	''' <summary>
	''' Only DataAnnotations validation enforces Required. XmlSerializer writes no DocumentID
	''' element when this is Nothing. It also reads a document that lacks the element without
	''' raising an error, leaving the property Nothing.
	''' </summary>
	<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
	 System.Xml.Serialization.XmlElementAttribute("DocumentID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property DocumentId() As DocumentIdType
		Get
			Return Me._DocumentId
		End Get
		Set
			Me._DocumentId = value
		End Set
	End Property
	
	<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
	 System.Xml.Serialization.XmlElementAttribute("ApprovalStatus", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property ApprovalStatus() As ApprovalStatusType
		Get
			Return Me._ApprovalStatus
		End Get
		Set
			Me._ApprovalStatus = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("Remarks", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
	Public Property Remarks() As Collection(Of RemarksType)
		Get
			Return Me._remarks
		End Get
		Private Set
			Me._remarks = value
		End Set
	End Property
	
	''' <summary>
	''' RemarksSpecified returns False for zero remarks, which keeps the Remarks element out of the
	''' XML.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property RemarksSpecified() As Boolean
		Get
			Return Me.Remarks.Count <> 0
		End Get
	End Property
	
	''' <summary>
	''' The constructor creates both collections here. This is what lets RemarksSpecified and
	''' SignatureSpecified call Count safely and lets the serializer append items while reading.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._remarks = New Collection(Of RemarksType)()
		Me._signature = New Collection(Of SignatureType)()
	End Sub
	
	''' <summary>
	''' EndorserParty takes the aggregate namespace from the class attribute, unlike DocumentID and
	''' ApprovalStatus, which name the basic-components namespace.
	''' </summary>
	<System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
	 System.Xml.Serialization.XmlElementAttribute("EndorserParty")>  _
	Public Property EndorserParty() As EndorserPartyType
		Get
			Return Me._EndorserParty
		End Get
		Set
			Me._EndorserParty = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("Signature")>  _
	Public Property Signature() As Collection(Of SignatureType)
		Get
			Return Me._signature
		End Get
		Private Set
			Me._signature = value
		End Set
	End Property
	
	''' <summary>
	''' When no signature has been added, this flag is False and no Signature element is written.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public ReadOnly Property SignatureSpecified() As Boolean
		Get
			Return Me.Signature.Count <> 0
		End Get
	End Property
End Class
