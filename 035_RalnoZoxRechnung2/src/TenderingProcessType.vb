' Describes a tendering process as an XML-serializable object in the UBL
' CommonAggregateComponents-2 namespace, mixing single-valued members with six repeatable lists.
' Identifiers, descriptions, codes and indicators are written into the CommonBasicComponents-2
' namespace. Periods, document references, events and other aggregates stay in the class's own
' namespace. The constructor creates every list, and each list has a read-only Specified flag that
' tells the XML serializer whether to write it. Single-valued members stay Nothing until assigned
' and are omitted while empty.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel
Imports System.Diagnostics


''' <summary>
''' XmlType sets the name and namespace used when this class appears as a member of another type.
''' XmlRoot applies only when an instance is serialized as the top element, which then produces a
''' TenderingProcess element.
''' </summary>
<Serializable(),  _
 DebuggerStepThrough(),  _
 DesignerCategory("code"),  _
 XmlType("TenderingProcessType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 XmlRoot("TenderingProcess", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>  _
Public Class TenderingProcessType

''' <summary>
''' Single-valued members start as Nothing. The XML serializer writes no element for a null
''' reference here, because none of these elements is marked nullable.
''' </summary>
Private _Id As IdType

Private _OriginalContractingSystemId As OriginalContractingSystemIdType

<XmlIgnore()>  _
Private _description As Collection(Of DescriptionType)

<XmlIgnore()>  _
Private _negotiationDescription As Collection(Of NegotiationDescriptionType)

Private _ProcedureCode As ProcedureCodeType

Private _UrgencyCode As UrgencyCodeType

Private _ExpenseCode As ExpenseCodeType

Private _PartPresentationCode As PartPresentationCodeType

Private _ContractingSystemCode As ContractingSystemCodeType

Private _SubmissionMethodCode As SubmissionMethodCodeType

Private _CandidateReductionConstraintIndicator As CandidateReductionConstraintIndicatorType

Private _GovernmentAgreementConstraintIndicator As GovernmentAgreementConstraintIndicatorType

Private _DocumentAvailabilityPeriod As PeriodType

Private _TenderSubmissionDeadlinePeriod As PeriodType

Private _InvitationSubmissionPeriod As PeriodType

Private _ParticipationRequestReceptionPeriod As PeriodType

<XmlIgnore()>  _
Private _noticeDocumentReference As Collection(Of DocumentReferenceType)

<XmlIgnore()>  _
Private _additionalDocumentReference As Collection(Of DocumentReferenceType)

<XmlIgnore()>  _
Private _processJustification As Collection(Of ProcessJustificationType)

Private _EconomicOperatorShortList As EconomicOperatorShortListType

<XmlIgnore()>  _
Private _openTenderEvent As Collection(Of EventType)

Private _AuctionTerms As AuctionTermsType

Private _FrameworkAgreement As FrameworkAgreementType

''' <summary>
''' The explicit namespace overrides the class namespace, so the element is matched as ID in
''' CommonBasicComponents-2. An ID element in the aggregate namespace is not bound here, and the
''' property stays Nothing.
''' </summary>
<XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property Id() As IdType
Get
Return Me._Id
End Get
Set
Me._Id = value
End Set
End Property

<XmlElement("OriginalContractingSystemID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property OriginalContractingSystemId() As OriginalContractingSystemIdType
Get
Return Me._OriginalContractingSystemId
End Get
Set
Me._OriginalContractingSystemId = value
End Set
End Property

''' <summary>
''' Each DescriptionType in the list becomes its own Description element with no wrapper. Because
''' the setter is private, callers add or clear items on the instance returned here instead of
''' replacing the list.
''' </summary>
<XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property Description() As Collection(Of DescriptionType)
Get
Return Me._description
End Get
Private set
Me._description = value
End Set
End Property

''' <summary>
''' An empty list returns False, so no Description element is emitted. For example, one added item
''' gives True and one element. The constructor guarantees the list exists, so Count never runs on
''' Nothing.
''' </summary>
<XmlIgnore()>  _
Public ReadOnly Property DescriptionSpecified() As Boolean
Get
Return ((Me.Description.Count <> 0))
End Get
End Property

''' <summary>
''' All six lists are created up front. The Specified getters dereference them, and reading XML into
''' a private-setter list property depends on adding into the existing instance. Leaving any of
''' these out would break both writing and reading.
''' </summary>
Public Sub New
MyBase.New
Me._description = New Collection(Of DescriptionType)
Me._negotiationDescription = New Collection(Of NegotiationDescriptionType)
Me._noticeDocumentReference = New Collection(Of DocumentReferenceType)
Me._additionalDocumentReference = New Collection(Of DocumentReferenceType)
Me._processJustification = New Collection(Of ProcessJustificationType)
Me._openTenderEvent = New Collection(Of EventType)
End Sub

<XmlElement("NegotiationDescription", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property NegotiationDescription() As Collection(Of NegotiationDescriptionType)
Get
Return Me._negotiationDescription
End Get
Private set
Me._negotiationDescription = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property NegotiationDescriptionSpecified() As Boolean
Get
Return ((Me.NegotiationDescription.Count <> 0))
End Get
End Property

''' <summary>
''' The four Code properties and two Indicator properties below share the CommonBasicComponents-2
''' namespace and have no Specified flag. Each one is omitted on output only when it is set to
''' Nothing.
''' </summary>
<XmlElement("ProcedureCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property ProcedureCode() As ProcedureCodeType
Get
Return Me._ProcedureCode
End Get
Set
Me._ProcedureCode = value
End Set
End Property

<XmlElement("UrgencyCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property UrgencyCode() As UrgencyCodeType
Get
Return Me._UrgencyCode
End Get
Set
Me._UrgencyCode = value
End Set
End Property

<XmlElement("ExpenseCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property ExpenseCode() As ExpenseCodeType
Get
Return Me._ExpenseCode
End Get
Set
Me._ExpenseCode = value
End Set
End Property

<XmlElement("PartPresentationCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property PartPresentationCode() As PartPresentationCodeType
Get
Return Me._PartPresentationCode
End Get
Set
Me._PartPresentationCode = value
End Set
End Property

<XmlElement("ContractingSystemCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property ContractingSystemCode() As ContractingSystemCodeType
Get
Return Me._ContractingSystemCode
End Get
Set
Me._ContractingSystemCode = value
End Set
End Property

<XmlElement("SubmissionMethodCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property SubmissionMethodCode() As SubmissionMethodCodeType
Get
Return Me._SubmissionMethodCode
End Get
Set
Me._SubmissionMethodCode = value
End Set
End Property

<XmlElement("CandidateReductionConstraintIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property CandidateReductionConstraintIndicator() As CandidateReductionConstraintIndicatorType
Get
Return Me._CandidateReductionConstraintIndicator
End Get
Set
Me._CandidateReductionConstraintIndicator = value
End Set
End Property

<XmlElement("GovernmentAgreementConstraintIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property GovernmentAgreementConstraintIndicator() As GovernmentAgreementConstraintIndicatorType
Get
Return Me._GovernmentAgreementConstraintIndicator
End Get
Set
Me._GovernmentAgreementConstraintIndicator = value
End Set
End Property

''' <summary>
''' No namespace is given here, so the element takes CommonAggregateComponents-2 from the class. The
''' four period properties share PeriodType and differ only in element name, so swapping those names
''' would silently move values between periods.
''' </summary>
<XmlElement("DocumentAvailabilityPeriod")>  _
Public Property DocumentAvailabilityPeriod() As PeriodType
Get
Return Me._DocumentAvailabilityPeriod
End Get
Set
Me._DocumentAvailabilityPeriod = value
End Set
End Property

<XmlElement("TenderSubmissionDeadlinePeriod")>  _
Public Property TenderSubmissionDeadlinePeriod() As PeriodType
Get
Return Me._TenderSubmissionDeadlinePeriod
End Get
Set
Me._TenderSubmissionDeadlinePeriod = value
End Set
End Property

<XmlElement("InvitationSubmissionPeriod")>  _
Public Property InvitationSubmissionPeriod() As PeriodType
Get
Return Me._InvitationSubmissionPeriod
End Get
Set
Me._InvitationSubmissionPeriod = value
End Set
End Property

<XmlElement("ParticipationRequestReceptionPeriod")>  _
Public Property ParticipationRequestReceptionPeriod() As PeriodType
Get
Return Me._ParticipationRequestReceptionPeriod
End Get
Set
Me._ParticipationRequestReceptionPeriod = value
End Set
End Property

''' <summary>
''' NoticeDocumentReference and AdditionalDocumentReference hold the same item type. The element
''' name alone decides which list an incoming item lands in.
''' </summary>
<XmlElement("NoticeDocumentReference")>  _
Public Property NoticeDocumentReference() As Collection(Of DocumentReferenceType)
Get
Return Me._noticeDocumentReference
End Get
Private set
Me._noticeDocumentReference = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property NoticeDocumentReferenceSpecified() As Boolean
Get
Return ((Me.NoticeDocumentReference.Count <> 0))
End Get
End Property

<XmlElement("AdditionalDocumentReference")>  _
Public Property AdditionalDocumentReference() As Collection(Of DocumentReferenceType)
Get
Return Me._additionalDocumentReference
End Get
Private set
Me._additionalDocumentReference = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property AdditionalDocumentReferenceSpecified() As Boolean
Get
Return ((Me.AdditionalDocumentReference.Count <> 0))
End Get
End Property

''' <summary>
''' As with the other lists, ProcessJustificationSpecified is the only switch that decides whether
''' these elements are written. An empty list produces nothing.
''' </summary>
<XmlElement("ProcessJustification")>  _
Public Property ProcessJustification() As Collection(Of ProcessJustificationType)
Get
Return Me._processJustification
End Get
Private set
Me._processJustification = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property ProcessJustificationSpecified() As Boolean
Get
Return ((Me.ProcessJustification.Count <> 0))
End Get
End Property

''' <summary>
''' Unlike the lists around it, this is a single optional aggregate with no Specified flag.
''' Assigning Nothing removes it from the output.
''' </summary>
<XmlElement("EconomicOperatorShortList")>  _
Public Property EconomicOperatorShortList() As EconomicOperatorShortListType
Get
Return Me._EconomicOperatorShortList
End Get
Set
Me._EconomicOperatorShortList = value
End Set
End Property

''' <summary>
''' Only the element name OpenTenderEvent ties these EventType items to this property when XML is
''' read.
''' </summary>
<XmlElement("OpenTenderEvent")>  _
Public Property OpenTenderEvent() As Collection(Of EventType)
Get
Return Me._openTenderEvent
End Get
Private set
Me._openTenderEvent = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property OpenTenderEventSpecified() As Boolean
Get
Return ((Me.OpenTenderEvent.Count <> 0))
End Get
End Property

''' <summary>
''' AuctionTerms and FrameworkAgreement follow the same single optional pattern as
''' EconomicOperatorShortList.
''' </summary>
<XmlElement("AuctionTerms")>  _
Public Property AuctionTerms() As AuctionTermsType
Get
Return Me._AuctionTerms
End Get
Set
Me._AuctionTerms = value
End Set
End Property

<XmlElement("FrameworkAgreement")>  _
Public Property FrameworkAgreement() As FrameworkAgreementType
Get
Return Me._FrameworkAgreement
End Get
Set
Me._FrameworkAgreement = value
End Set
End Property
End Class
