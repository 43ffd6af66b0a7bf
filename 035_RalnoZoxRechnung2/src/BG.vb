' Maps a set of UBL tendering elements (tenderer qualification request, tenderer requirement,
' subcontract terms, tender preparation, project reference and work phase reference) to classes
' that XmlSerializer reads and writes. Each repeatable element is a Collection with a private
' setter, created in the constructor, so callers add items to the existing instance instead of
' replacing it. Each collection has a companion read-only Specified flag that tells the serializer
' to omit the element when the collection is empty. Single-valued elements are plain
' auto-properties that stay Nothing until set, and the serializer leaves them out while they are
' Nothing.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' The XmlRoot attribute lets this type be serialized as a document root element, not only nested
''' inside a parent. DebuggerStepThrough makes the debugger step over these accessors.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TendererQualificationRequestType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("TendererQualificationRequest", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class TendererQualificationRequestType

  ''' <summary>
  ''' Backing fields carry XmlIgnore so that the serializer only sees the public properties wrapping
  ''' them, which avoids each element being mapped twice.
  ''' </summary>
  <XmlIgnore>
  Private _personalSituation As Collection(Of PersonalSituationType)

  <XmlIgnore>
  Private _description As Collection(Of DescriptionType)

  <XmlIgnore>
  Private _requiredBusinessClassificationScheme As Collection(Of ClassificationSchemeType)

  <XmlIgnore>
  Private _technicalEvaluationCriterion As Collection(Of EvaluationCriterionType)

  <XmlIgnore>
  Private _financialEvaluationCriterion As Collection(Of EvaluationCriterionType)

  <XmlIgnore>
  Private _specificTendererRequirement As Collection(Of TendererRequirementType)

  <XmlIgnore>
  Private _economicOperatorRole As Collection(Of EconomicOperatorRoleType)

  ''' <summary>
  ''' Basic, leaf-valued elements name the CommonBasicComponents-2 namespace explicitly, while
  ''' aggregate children further down give no namespace and so fall under this type's
  ''' CommonAggregateComponents-2 namespace.
  ''' </summary>
  <XmlElement("CompanyLegalFormCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property CompanyLegalFormCode As CompanyLegalFormCodeType

  <XmlElement("CompanyLegalForm", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property CompanyLegalForm As CompanyLegalFormType

  ''' <summary>
  ''' XmlElement on a collection writes each item as a repeated sibling PersonalSituation element
  ''' with no wrapper. With two items, two PersonalSituation elements are written in collection
  ''' order.
  ''' </summary>
  <XmlElement("PersonalSituation", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property PersonalSituation As Collection(Of PersonalSituationType)
    Get
      Return _personalSituation
    End Get
    Private Set(value As Collection(Of PersonalSituationType))
      _personalSituation = value
    End Set
  End Property

  ''' <summary>
  ''' XmlSerializer checks a Boolean member named after the property plus Specified before writing
  ''' it. This one is XmlIgnore so that it never appears in the XML itself.
  ''' </summary>
  <XmlIgnore>
  Public ReadOnly Property PersonalSituationSpecified As Boolean
    Get
      ' Count cannot fail here because the constructor always assigns the field and only this
      ' class can replace it. Zero items gives False, and then no PersonalSituation element is
      ' written.
      Return PersonalSituation.Count > 0
    End Get
  End Property

  ''' <summary>
  ''' The serializer creates instances through this parameterless constructor. On reading, it adds
  ''' parsed items into these pre-created collections through the getters, because the private
  ''' setters are not available to it.
  ''' </summary>
  Public Sub New()
    _personalSituation = New Collection(Of PersonalSituationType)
    _description = New Collection(Of DescriptionType)
    _requiredBusinessClassificationScheme = New Collection(Of ClassificationSchemeType)
    _technicalEvaluationCriterion = New Collection(Of EvaluationCriterionType)
    _financialEvaluationCriterion = New Collection(Of EvaluationCriterionType)
    _specificTendererRequirement = New Collection(Of TendererRequirementType)
    _economicOperatorRole = New Collection(Of EconomicOperatorRoleType)
  End Sub

  ''' <summary>
  ''' OperatingYearsQuantity and EmployeeQuantity are single optional elements with no Specified
  ''' flag; leaving them Nothing is what omits them.
  ''' </summary>
  <XmlElement("OperatingYearsQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property OperatingYearsQuantity As OperatingYearsQuantityType

  <XmlElement("EmployeeQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property EmployeeQuantity As EmployeeQuantityType

  <XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Description As Collection(Of DescriptionType)
    Get
      Return _description
    End Get
    Private Set(value As Collection(Of DescriptionType))
      _description = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property DescriptionSpecified As Boolean
    Get
      Return Description.Count > 0
    End Get
  End Property

  ''' <summary>
  ''' No Namespace is given, so this aggregate element is qualified with the type's
  ''' CommonAggregateComponents-2 namespace, unlike Description just above.
  ''' </summary>
  <XmlElement("RequiredBusinessClassificationScheme")>
  Public Property RequiredBusinessClassificationScheme As Collection(Of ClassificationSchemeType)
    Get
      Return _requiredBusinessClassificationScheme
    End Get
    Private Set(value As Collection(Of ClassificationSchemeType))
      _requiredBusinessClassificationScheme = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property RequiredBusinessClassificationSchemeSpecified As Boolean
    Get
      ' Same empty-check rule as the other Specified flags. Adding one ClassificationSchemeType
      ' makes this True and emits one RequiredBusinessClassificationScheme element.
      Return Me.RequiredBusinessClassificationScheme.Count > 0
    End Get
  End Property

  <XmlElement("TechnicalEvaluationCriterion")>
  Public Property TechnicalEvaluationCriterion As Collection(Of EvaluationCriterionType)
    Get
      Return _technicalEvaluationCriterion
    End Get
    Private Set(value As Collection(Of EvaluationCriterionType))
      _technicalEvaluationCriterion = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property TechnicalEvaluationCriterionSpecified As Boolean
    Get
      Return Me.TechnicalEvaluationCriterion.Count > 0
    End Get
  End Property

  ''' <summary>
  ''' Technical and financial criteria share the element type EvaluationCriterionType but stay in
  ''' separate collections, so the element name written out tells a reader which list an item came
  ''' from.
  ''' </summary>
  <XmlElement("FinancialEvaluationCriterion")>
  Public Property FinancialEvaluationCriterion As Collection(Of EvaluationCriterionType)
    Get
      Return _financialEvaluationCriterion
    End Get
    Private Set(value As Collection(Of EvaluationCriterionType))
      _financialEvaluationCriterion = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property FinancialEvaluationCriterionSpecified As Boolean
    Get
      Return Me.FinancialEvaluationCriterion.Count > 0
    End Get
  End Property

  <XmlElement("SpecificTendererRequirement")>
  Public Property SpecificTendererRequirement As Collection(Of TendererRequirementType)
    Get
      Return _specificTendererRequirement
    End Get
    Private Set(value As Collection(Of TendererRequirementType))
      _specificTendererRequirement = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property SpecificTendererRequirementSpecified As Boolean
    Get
      Return Me.SpecificTendererRequirement.Count > 0
    End Get
  End Property

  <XmlElement("EconomicOperatorRole")>
  Public Property EconomicOperatorRole As Collection(Of EconomicOperatorRoleType)
    Get
      Return _economicOperatorRole
    End Get
    Private Set(value As Collection(Of EconomicOperatorRoleType))
      _economicOperatorRole = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property EconomicOperatorRoleSpecified As Boolean
    Get
      Return EconomicOperatorRole.Count > 0
    End Get
  End Property

End Class

''' <summary>
''' XmlInclude registers the two derived classes so that a property declared as
''' TendererRequirementType can hold either of them. The serializer then marks the runtime type with
''' xsi:type when writing and recreates it when reading.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TendererRequirementType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlInclude(GetType(SpecificTendererRequirement))>
<XmlInclude(GetType(TendererRequirement))>
Public Class TendererRequirementType

  ''' <summary>
  ''' Name, Description and SuggestedEvidence each allow several values, so each is kept as its own
  ''' collection.
  ''' </summary>
  <XmlIgnore>
  Private _name As Collection(Of NameType)

  <XmlIgnore>
  Private _description As Collection(Of DescriptionType)

  <XmlIgnore>
  Private _suggestedEvidence As Collection(Of EvidenceType)

  <XmlElement("Name", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Name As Collection(Of NameType)
    Get
      Return _name
    End Get
    Private Set(value As Collection(Of NameType))
      _name = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property NameSpecified As Boolean
    Get
      Return Name.Count > 0
    End Get
  End Property

  ''' <summary>
  ''' The collections must exist before deserialization, since the serializer fills them through the
  ''' getters rather than assigning new instances.
  ''' </summary>
  Public Sub New()
    _name = New Collection(Of NameType)
    _description = New Collection(Of DescriptionType)
    _suggestedEvidence = New Collection(Of EvidenceType)
  End Sub

  ''' <summary>
  ''' Single code element. When it is Nothing, it is omitted from the output.
  ''' </summary>
  <XmlElement("TendererRequirementTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property TendererRequirementTypeCode As TendererRequirementTypeCodeType

  <XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Description As Collection(Of DescriptionType)
    Get
      Return _description
    End Get
    Private Set(value As Collection(Of DescriptionType))
      _description = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property DescriptionSpecified As Boolean
    Get
      Return Description.Count > 0
    End Get
  End Property

  <XmlElement("LegalReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property LegalReference As LegalReferenceType

  ''' <summary>
  ''' SuggestedEvidence lives in the aggregate namespace, whereas Name, Description and
  ''' LegalReference are basic components.
  ''' </summary>
  <XmlElement("SuggestedEvidence")>
  Public Property SuggestedEvidence As Collection(Of EvidenceType)
    Get
      Return _suggestedEvidence
    End Get
    Private Set(value As Collection(Of EvidenceType))
      _suggestedEvidence = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property SuggestedEvidenceSpecified As Boolean
    Get
      ' An empty SuggestedEvidence collection yields False, so no SuggestedEvidence element is
      ' emitted.
      Return Me.SuggestedEvidence.Count > 0
    End Get
  End Property

End Class

''' <summary>
''' There is no XmlRoot here, so this type appears only as a child element or through the two
''' derived classes included below.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("SubcontractTermsType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlInclude(GetType(AllowedSubcontractTerms))>
<XmlInclude(GetType(SubcontractTerms))>
Public Class SubcontractTermsType

  <XmlIgnore>
  Private _description As Collection(Of DescriptionType)

  ''' <summary>
  ''' Rate, UnknownPriceIndicator, Amount, the conditions code and the two percentages are
  ''' independent optional values. Nothing in the class enforces that MinimumPercent is not above
  ''' MaximumPercent.
  ''' </summary>
  <XmlElement("Rate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Rate As RateType

  <XmlElement("UnknownPriceIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property UnknownPriceIndicator As UnknownPriceIndicatorType

  <XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Description As Collection(Of DescriptionType)
    Get
      Return _description
    End Get
    Private Set(value As Collection(Of DescriptionType))
      _description = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property DescriptionSpecified As Boolean
    Get
      Return Description.Count > 0
    End Get
  End Property

  ''' <summary>
  ''' Only Description is repeatable in this type, so it is the only collection that needs creating.
  ''' </summary>
  Public Sub New()
    _description = New Collection(Of DescriptionType)
  End Sub

  <XmlElement("Amount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Amount As AmountType

  <XmlElement("SubcontractingConditionsCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property SubcontractingConditionsCode As SubcontractingConditionsCodeType

  <XmlElement("MaximumPercent", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property MaximumPercent As MaximumPercentType

  <XmlElement("MinimumPercent", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property MinimumPercent As MinimumPercentType

End Class

<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TenderPreparationType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("TenderPreparation", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class TenderPreparationType

  <XmlIgnore>
  Private _description As Collection(Of DescriptionType)

  <XmlIgnore>
  Private _procurementProjectLot As Collection(Of ProcurementProjectLotType)

  <XmlIgnore>
  Private _documentTenderRequirement As Collection(Of TenderRequirementType)

  ''' <summary>
  ''' Required with AllowEmptyStrings set to True is read only by DataAnnotations validation, which
  ''' reports a missing TenderEnvelopeId but accepts an empty value. XmlSerializer ignores the
  ''' attribute and still omits the element when it is Nothing.
  ''' </summary>
  <Required(AllowEmptyStrings:=True)>
  <XmlElement("TenderEnvelopeID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property TenderEnvelopeId As TenderEnvelopeIdType

  <XmlElement("TenderEnvelopeTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property TenderEnvelopeTypeCode As TenderEnvelopeTypeCodeType

  <XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Description As Collection(Of DescriptionType)
    Get
      Return _description
    End Get
    Private Set(value As Collection(Of DescriptionType))
      _description = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property DescriptionSpecified As Boolean
    Get
      Return Description.Count > 0
    End Get
  End Property

  ''' <summary>
  ''' Three collections are created here: Description, ProcurementProjectLot and
  ''' DocumentTenderRequirement. The serializer depends on them being non-Nothing when it appends
  ''' parsed items.
  ''' </summary>
  Public Sub New()
    _description = New Collection(Of DescriptionType)
    _procurementProjectLot = New Collection(Of ProcurementProjectLotType)
    _documentTenderRequirement = New Collection(Of TenderRequirementType)
  End Sub

  <XmlElement("OpenTenderID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property OpenTenderId As OpenTenderIdType

  ''' <summary>
  ''' Each lot becomes a separate ProcurementProjectLot element in the aggregate namespace. Three
  ''' lots give three sibling elements.
  ''' </summary>
  <XmlElement("ProcurementProjectLot")>
  Public Property ProcurementProjectLot As Collection(Of ProcurementProjectLotType)
    Get
      Return _procurementProjectLot
    End Get
    Private Set(value As Collection(Of ProcurementProjectLotType))
      _procurementProjectLot = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property ProcurementProjectLotSpecified As Boolean
    Get
      Return Me.ProcurementProjectLot.Count > 0
    End Get
  End Property

  ''' <summary>
  ''' The property name differs from its element type name, so each item is written as
  ''' DocumentTenderRequirement even though the class is TenderRequirementType.
  ''' </summary>
  <XmlElement("DocumentTenderRequirement")>
  Public Property DocumentTenderRequirement As Collection(Of TenderRequirementType)
    Get
      Return _documentTenderRequirement
    End Get
    Private Set(value As Collection(Of TenderRequirementType))
      _documentTenderRequirement = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property DocumentTenderRequirementSpecified As Boolean
    Get
      Return Me.DocumentTenderRequirement.Count > 0
    End Get
  End Property

End Class

<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("ProjectReferenceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("ProjectReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ProjectReferenceType

  <XmlIgnore>
  Private _workPhaseReference As Collection(Of WorkPhaseReferenceType)

  ''' <summary>
  ''' ID is flagged Required for DataAnnotations validation. UUID and IssueDate are optional and are
  ''' written only when set.
  ''' </summary>
  <Required(AllowEmptyStrings:=True)>
  <XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Id As IdType

  <XmlElement("UUID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Uuid As UuidType

  <XmlElement("IssueDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property IssueDate As IssueDateType

  ''' <summary>
  ''' The project's work phases nest here, and each WorkPhaseReferenceType can in turn carry its own
  ''' work-order document references.
  ''' </summary>
  <XmlElement("WorkPhaseReference")>
  Public Property WorkPhaseReference As Collection(Of WorkPhaseReferenceType)
    Get
      Return _workPhaseReference
    End Get
    Private Set(value As Collection(Of WorkPhaseReferenceType))
      _workPhaseReference = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property WorkPhaseReferenceSpecified As Boolean
    Get
      Return WorkPhaseReference.Count > 0
    End Get
  End Property

  ''' <summary>
  ''' WorkPhaseReference is the only repeatable member of ProjectReferenceType, so it is the only
  ''' collection created.
  ''' </summary>
  Public Sub New()
    _workPhaseReference = New Collection(Of WorkPhaseReferenceType)
  End Sub

End Class

<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("WorkPhaseReferenceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("WorkPhaseReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class WorkPhaseReferenceType

  <XmlIgnore>
  Private _workPhase As Collection(Of WorkPhaseType)

  <XmlIgnore>
  Private _workOrderDocumentReference As Collection(Of DocumentReferenceType)

  ''' <summary>
  ''' Unlike ProjectReferenceType, ID here carries no Required attribute, so validation accepts a
  ''' work phase reference without one.
  ''' </summary>
  <XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Id As IdType

  <XmlElement("WorkPhaseCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property WorkPhaseCode As WorkPhaseCodeType

  ''' <summary>
  ''' WorkPhase is a repeatable basic-component element, so several phase texts can accompany the
  ''' single WorkPhaseCode.
  ''' </summary>
  <XmlElement("WorkPhase", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property WorkPhase As Collection(Of WorkPhaseType)
    Get
      Return _workPhase
    End Get
    Private Set(value As Collection(Of WorkPhaseType))
      _workPhase = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property WorkPhaseSpecified As Boolean
    Get
      Return WorkPhase.Count > 0
    End Get
  End Property

  ''' <summary>
  ''' Both repeatable children are created up front, which keeps the Count calls in the Specified
  ''' flags from failing.
  ''' </summary>
  Public Sub New()
    _workPhase = New Collection(Of WorkPhaseType)
    _workOrderDocumentReference = New Collection(Of DocumentReferenceType)
  End Sub

  ''' <summary>
  ''' ProgressPercent, StartDate and EndDate are independent optional elements. No check in the
  ''' class ties StartDate to come before EndDate.
  ''' </summary>
  <XmlElement("ProgressPercent", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property ProgressPercent As ProgressPercentType

  <XmlElement("StartDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property StartDate As StartDateType

  <XmlElement("EndDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property EndDate As EndDateType

  ''' <summary>
  ''' Work-order references reuse DocumentReferenceType but are written under the
  ''' WorkOrderDocumentReference element name.
  ''' </summary>
  <XmlElement("WorkOrderDocumentReference")>
  Public Property WorkOrderDocumentReference As Collection(Of DocumentReferenceType)
    Get
      Return _workOrderDocumentReference
    End Get
    Private Set(value As Collection(Of DocumentReferenceType))
      _workOrderDocumentReference = value
    End Set
  End Property

  <XmlIgnore>
  Public ReadOnly Property WorkOrderDocumentReferenceSpecified As Boolean
    Get
      ' With no references this returns False and the element is skipped. Two references give True
      ' and two WorkOrderDocumentReference elements.
      Return Me.WorkOrderDocumentReference.Count > 0
    End Get
  End Property

End Class
