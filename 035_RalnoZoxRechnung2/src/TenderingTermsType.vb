' Maps one UBL TenderingTerms block onto a .NET object that XmlSerializer can read and write, with
' every XML child element exposed as a public property. Single-valued children are plain get/set
' properties over private fields. Repeating children are Collection(Of T) properties that the
' constructor creates up front, which callers and the deserializer fill through the getter. Each
' collection has a read-only companion property ending in "Specified" that reports whether the
' collection holds any items, so empty lists produce no elements. Element names and namespaces
' come from the attributes on each property.
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.CodeDom.Compiler
Imports System.Xml

''' <summary>
''' Serializable allows runtime serialization. DebuggerStepThrough makes the debugger step over
''' these accessors. DesignerCategory("code") keeps Visual Studio from opening the class in a
''' designer view.
''' </summary>
<System.Serializable()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("TenderingTermsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("TenderingTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class TenderingTermsType

    ''' <summary>
    ''' Single-valued backing fields start at their type's default value and change only through
    ''' their public setters. None of them has a Specified companion, so whether each one is written
    ''' depends only on its own value.
    ''' </summary>
    Private _AwardingMethodTypeCode As AwardingMethodTypeCodeType

    Private _PriceEvaluationCode As PriceEvaluationCodeType

    Private _MaximumVariantQuantity As MaximumVariantQuantityType

    Private _VariantConstraintIndicator As VariantConstraintIndicatorType

    ''' <summary>
    ''' The serializer works through the public properties, not this field. It is marked ignored
    ''' like every other collection backing field in the class, and the constructor assigns it so
    ''' the property getter never returns Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _acceptedVariantsDescription As System.Collections.ObjectModel.Collection(Of AcceptedVariantsDescriptionType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _priceRevisionFormulaDescription As System.Collections.ObjectModel.Collection(Of PriceRevisionFormulaDescriptionType)

    Private _FundingProgramCode As FundingProgramCodeType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _fundingProgram As System.Collections.ObjectModel.Collection(Of FundingProgramType)

    Private _MaximumAdvertisementAmount As MaximumAdvertisementAmountType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As System.Collections.ObjectModel.Collection(Of NoteType)

    Private _PaymentFrequencyCode As PaymentFrequencyCodeType

    Private _EconomicOperatorRegistryUri As EconomicOperatorRegistryUriType

    Private _RequiredCurriculaIndicator As RequiredCurriculaIndicatorType

    Private _OtherConditionsIndicator As OtherConditionsIndicatorType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _additionalConditions As System.Collections.ObjectModel.Collection(Of AdditionalConditionsType)

    Private _LatestSecurityClearanceDate As LatestSecurityClearanceDateType

    Private _DocumentationFeeAmount As DocumentationFeeAmountType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _penaltyClause As System.Collections.ObjectModel.Collection(Of ClauseType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _requiredFinancialGuarantee As System.Collections.ObjectModel.Collection(Of FinancialGuaranteeType)

    ''' <summary>
    ''' Four legislation references share the DocumentReferenceType type. CallForTenders,
    ''' ReplacedNotice and the ContractualDocumentReference items use it too. Only the element name
    ''' on each property decides which field an incoming element is routed into.
    ''' </summary>
    Private _ProcurementLegislationDocumentReference As DocumentReferenceType

    Private _FiscalLegislationDocumentReference As DocumentReferenceType

    Private _EnvironmentalLegislationDocumentReference As DocumentReferenceType

    Private _EmploymentLegislationDocumentReference As DocumentReferenceType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _contractualDocumentReference As System.Collections.ObjectModel.Collection(Of DocumentReferenceType)

    Private _CallForTendersDocumentReference As DocumentReferenceType

    ''' <summary>
    ''' WarrantyValidityPeriod, TenderValidityPeriod and ContractAcceptancePeriod all hold
    ''' PeriodType values, so a value assigned to one of them is serialized only under that
    ''' property's element name.
    ''' </summary>
    Private _WarrantyValidityPeriod As PeriodType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _paymentTerms As System.Collections.ObjectModel.Collection(Of PaymentTermsType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _tendererQualificationRequest As System.Collections.ObjectModel.Collection(Of TendererQualificationRequestType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _allowedSubcontractTerms As System.Collections.ObjectModel.Collection(Of SubcontractTermsType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _tenderPreparation As System.Collections.ObjectModel.Collection(Of TenderPreparationType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _contractExecutionRequirement As System.Collections.ObjectModel.Collection(Of ContractExecutionRequirementType)

    Private _AwardingTerms As AwardingTermsType

    ''' <summary>
    ''' Four single party roles share PartyType with the TenderEvaluationParty collection. Each role
    ''' is a separate field, so assigning the same PartyType instance to two roles writes it under
    ''' both element names.
    ''' </summary>
    Private _AdditionalInformationParty As PartyType

    Private _DocumentProviderParty As PartyType

    Private _TenderRecipientParty As PartyType

    Private _ContractResponsibleParty As PartyType

    ''' <summary>
    ''' Unlike the four single party fields above, this role allows any number of parties, each
    ''' written as its own TenderEvaluationParty element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _tenderEvaluationParty As System.Collections.ObjectModel.Collection(Of PartyType)

    Private _TenderValidityPeriod As PeriodType

    Private _ContractAcceptancePeriod As PeriodType

    Private _AppealTerms As AppealTermsType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _language As System.Collections.ObjectModel.Collection(Of LanguageType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _budgetAccountLine As System.Collections.ObjectModel.Collection(Of BudgetAccountLineType)

    Private _ReplacedNoticeDocumentReference As DocumentReferenceType

    ''' <summary>
    ''' Basic-component properties such as this one are written in the CommonBasicComponents-2
    ''' namespace, not the aggregate namespace of the class. Changing the Namespace argument would
    ''' make existing documents fail to bind to this property on read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AwardingMethodTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AwardingMethodTypeCode As AwardingMethodTypeCodeType
        Get
            Return Me._AwardingMethodTypeCode
        End Get
        Set(value As AwardingMethodTypeCodeType)
            Me._AwardingMethodTypeCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PriceEvaluationCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PriceEvaluationCode As PriceEvaluationCodeType
        Get
            Return Me._PriceEvaluationCode
        End Get
        Set(value As PriceEvaluationCodeType)
            Me._PriceEvaluationCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("MaximumVariantQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MaximumVariantQuantity As MaximumVariantQuantityType
        Get
            Return Me._MaximumVariantQuantity
        End Get
        Set(value As MaximumVariantQuantityType)
            Me._MaximumVariantQuantity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("VariantConstraintIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property VariantConstraintIndicator As VariantConstraintIndicatorType
        Get
            Return Me._VariantConstraintIndicator
        End Get
        Set(value As VariantConstraintIndicatorType)
            Me._VariantConstraintIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' The collection is flattened: each item becomes its own AcceptedVariantsDescription element
    ''' directly under TenderingTerms, with no wrapper element. On deserialization XmlSerializer
    ''' takes the collection from the getter and calls Add once per matching element, so three such
    ''' elements in the input give a Count of 3.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AcceptedVariantsDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AcceptedVariantsDescription As System.Collections.ObjectModel.Collection(Of AcceptedVariantsDescriptionType)
        Get
            Return Me._acceptedVariantsDescription
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of AcceptedVariantsDescriptionType))
            Me._acceptedVariantsDescription = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer looks for a public Boolean named after a member plus "Specified" and writes
    ''' that member only when it returns True. Being read-only and ignored, this property only
    ''' steers output and is never set or emitted itself.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AcceptedVariantsDescriptionSpecified As Boolean
        Get
            ' The result is derived purely from the item count. An empty list gives False and the
            ' element is omitted. Adding two descriptions gives Count 2, which returns True and
            ' writes two elements. Count would throw if the field were Nothing, but the
            ' constructor prevents that.
            Return (Me.AcceptedVariantsDescription.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor to create instances before it
    ''' fills them. Creating all sixteen collections here keeps every collection getter and every
    ''' Specified check usable at once, both for a new object and during deserialization.
    ''' </summary>
    Public Sub New()
        ' These assignments must stay in the constructor. Moving them out would leave the matching
        ' getter returning Nothing, and its Specified property would then fail during
        ' serialization.
        Me._acceptedVariantsDescription = New System.Collections.ObjectModel.Collection(Of AcceptedVariantsDescriptionType)()
        Me._priceRevisionFormulaDescription = New System.Collections.ObjectModel.Collection(Of PriceRevisionFormulaDescriptionType)()
        Me._fundingProgram = New System.Collections.ObjectModel.Collection(Of FundingProgramType)()
        Me._note = New System.Collections.ObjectModel.Collection(Of NoteType)()
        Me._additionalConditions = New System.Collections.ObjectModel.Collection(Of AdditionalConditionsType)()
        Me._penaltyClause = New System.Collections.ObjectModel.Collection(Of ClauseType)()
        Me._requiredFinancialGuarantee = New System.Collections.ObjectModel.Collection(Of FinancialGuaranteeType)()
        Me._contractualDocumentReference = New System.Collections.ObjectModel.Collection(Of DocumentReferenceType)()
        Me._paymentTerms = New System.Collections.ObjectModel.Collection(Of PaymentTermsType)()
        Me._tendererQualificationRequest = New System.Collections.ObjectModel.Collection(Of TendererQualificationRequestType)()
        Me._allowedSubcontractTerms = New System.Collections.ObjectModel.Collection(Of SubcontractTermsType)()
        Me._tenderPreparation = New System.Collections.ObjectModel.Collection(Of TenderPreparationType)()
        Me._contractExecutionRequirement = New System.Collections.ObjectModel.Collection(Of ContractExecutionRequirementType)()
        Me._tenderEvaluationParty = New System.Collections.ObjectModel.Collection(Of PartyType)()
        Me._language = New System.Collections.ObjectModel.Collection(Of LanguageType)()
        Me._budgetAccountLine = New System.Collections.ObjectModel.Collection(Of BudgetAccountLineType)()
    End Sub

    ''' <summary>
    ''' This property is declared after the constructor but is otherwise handled like the other
    ''' collections. XmlSerializer takes element order from the reflected property order, so moving
    ''' declarations can change the sequence of written elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PriceRevisionFormulaDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PriceRevisionFormulaDescription As System.Collections.ObjectModel.Collection(Of PriceRevisionFormulaDescriptionType)
        Get
            Return Me._priceRevisionFormulaDescription
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of PriceRevisionFormulaDescriptionType))
            Me._priceRevisionFormulaDescription = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PriceRevisionFormulaDescriptionSpecified As Boolean
        Get
            Return (Me.PriceRevisionFormulaDescription.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' This is a single code value, separate from the FundingProgram collection below. The two are
    ''' written as independent elements, and nothing in this class keeps them consistent with each
    ''' other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FundingProgramCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FundingProgramCode As FundingProgramCodeType
        Get
            Return Me._FundingProgramCode
        End Get
        Set(value As FundingProgramCodeType)
            Me._FundingProgramCode = value
        End Set
    End Property

    ''' <summary>
    ''' Each FundingProgramType item becomes one FundingProgram element in the basic-components
    ''' namespace. An empty collection is skipped through FundingProgramSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FundingProgram", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FundingProgram As System.Collections.ObjectModel.Collection(Of FundingProgramType)
        Get
            Return Me._fundingProgram
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of FundingProgramType))
            Me._fundingProgram = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property FundingProgramSpecified As Boolean
        Get
            Return (Me.FundingProgram.Count <> 0)
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("MaximumAdvertisementAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MaximumAdvertisementAmount As MaximumAdvertisementAmountType
        Get
            Return Me._MaximumAdvertisementAmount
        End Get
        Set(value As MaximumAdvertisementAmountType)
            Me._MaximumAdvertisementAmount = value
        End Set
    End Property

    ''' <summary>
    ''' Notes can repeat, and each item becomes a Note element. Calling Clear on the returned
    ''' collection drops Count to zero, so NoteSpecified turns False and no Note element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note As System.Collections.ObjectModel.Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of NoteType))
            Me._note = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            Return (Me.Note.Count <> 0)
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PaymentFrequencyCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PaymentFrequencyCode As PaymentFrequencyCodeType
        Get
            Return Me._PaymentFrequencyCode
        End Get
        Set(value As PaymentFrequencyCodeType)
            Me._PaymentFrequencyCode = value
        End Set
    End Property

    ''' <summary>
    ''' The XML element name ends in "URI" in capitals, while the property uses "Uri". Renaming the
    ''' property leaves the XML unchanged, but editing the attribute string breaks matching with
    ''' existing documents.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("EconomicOperatorRegistryURI", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EconomicOperatorRegistryUri As EconomicOperatorRegistryUriType
        Get
            Return Me._EconomicOperatorRegistryUri
        End Get
        Set(value As EconomicOperatorRegistryUriType)
            Me._EconomicOperatorRegistryUri = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("RequiredCurriculaIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RequiredCurriculaIndicator As RequiredCurriculaIndicatorType
        Get
            Return Me._RequiredCurriculaIndicator
        End Get
        Set(value As RequiredCurriculaIndicatorType)
            Me._RequiredCurriculaIndicator = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OtherConditionsIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OtherConditionsIndicator As OtherConditionsIndicatorType
        Get
            Return Me._OtherConditionsIndicator
        End Get
        Set(value As OtherConditionsIndicatorType)
            Me._OtherConditionsIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' This collection pairs with the OtherConditionsIndicator property above, but the class does
    ''' not check that they agree. The indicator and the list are serialized independently of each
    ''' other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalConditions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AdditionalConditions As System.Collections.ObjectModel.Collection(Of AdditionalConditionsType)
        Get
            Return Me._additionalConditions
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of AdditionalConditionsType))
            Me._additionalConditions = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AdditionalConditionsSpecified As Boolean
        Get
            Return (Me.AdditionalConditions.Count <> 0)
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LatestSecurityClearanceDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LatestSecurityClearanceDate As LatestSecurityClearanceDateType
        Get
            Return Me._LatestSecurityClearanceDate
        End Get
        Set(value As LatestSecurityClearanceDateType)
            Me._LatestSecurityClearanceDate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DocumentationFeeAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DocumentationFeeAmount As DocumentationFeeAmountType
        Get
            Return Me._DocumentationFeeAmount
        End Get
        Set(value As DocumentationFeeAmountType)
            Me._DocumentationFeeAmount = value
        End Set
    End Property

    ''' <summary>
    ''' From here on the element attributes give no namespace, so these aggregate elements are
    ''' written in the class's CommonAggregateComponents-2 namespace. The element name
    ''' PenaltyClause, not the item type name ClauseType, is what appears in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PenaltyClause")>
    Public Property PenaltyClause As System.Collections.ObjectModel.Collection(Of ClauseType)
        Get
            Return Me._penaltyClause
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of ClauseType))
            Me._penaltyClause = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PenaltyClauseSpecified As Boolean
        Get
            ' With no penalty clauses the check returns False and the serializer emits nothing for
            ' this member.
            Return (Me.PenaltyClause.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' Each FinancialGuaranteeType item is written as a RequiredFinancialGuarantee element in the
    ''' aggregate namespace. The element name, not the type name, is what ties the XML to this
    ''' collection.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RequiredFinancialGuarantee")>
    Public Property RequiredFinancialGuarantee As System.Collections.ObjectModel.Collection(Of FinancialGuaranteeType)
        Get
            Return Me._requiredFinancialGuarantee
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of FinancialGuaranteeType))
            Me._requiredFinancialGuarantee = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property RequiredFinancialGuaranteeSpecified As Boolean
        Get
            Return (Me.RequiredFinancialGuarantee.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' This is a single reference, in contrast to the ContractualDocumentReference list. Only one
    ''' ProcurementLegislationDocumentReference value is held at a time, and a new assignment
    ''' replaces the previous one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ProcurementLegislationDocumentReference")>
    Public Property ProcurementLegislationDocumentReference As DocumentReferenceType
        Get
            Return Me._ProcurementLegislationDocumentReference
        End Get
        Set(value As DocumentReferenceType)
            Me._ProcurementLegislationDocumentReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("FiscalLegislationDocumentReference")>
    Public Property FiscalLegislationDocumentReference As DocumentReferenceType
        Get
            Return Me._FiscalLegislationDocumentReference
        End Get
        Set(value As DocumentReferenceType)
            Me._FiscalLegislationDocumentReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("EnvironmentalLegislationDocumentReference")>
    Public Property EnvironmentalLegislationDocumentReference As DocumentReferenceType
        Get
            Return Me._EnvironmentalLegislationDocumentReference
        End Get
        Set(value As DocumentReferenceType)
            Me._EnvironmentalLegislationDocumentReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("EmploymentLegislationDocumentReference")>
    Public Property EmploymentLegislationDocumentReference As DocumentReferenceType
        Get
            Return Me._EmploymentLegislationDocumentReference
        End Get
        Set(value As DocumentReferenceType)
            Me._EmploymentLegislationDocumentReference = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only document reference property that repeats. Items are added through the
    ''' getter, and ContractualDocumentReferenceSpecified goes True as soon as one is present.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContractualDocumentReference")>
    Public Property ContractualDocumentReference As System.Collections.ObjectModel.Collection(Of DocumentReferenceType)
        Get
            Return Me._contractualDocumentReference
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of DocumentReferenceType))
            Me._contractualDocumentReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ContractualDocumentReferenceSpecified As Boolean
        Get
            Return (Me.ContractualDocumentReference.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' This reference sits beside the contractual list but is single-valued. It is written under
    ''' its own element name even though the item type is the same DocumentReferenceType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CallForTendersDocumentReference")>
    Public Property CallForTendersDocumentReference As DocumentReferenceType
        Get
            Return Me._CallForTendersDocumentReference
        End Get
        Set(value As DocumentReferenceType)
            Me._CallForTendersDocumentReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("WarrantyValidityPeriod")>
    Public Property WarrantyValidityPeriod As PeriodType
        Get
            Return Me._WarrantyValidityPeriod
        End Get
        Set(value As PeriodType)
            Me._WarrantyValidityPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' Payment terms can repeat and are written as one PaymentTerms element per item. They are
    ''' independent of the PaymentFrequencyCode property above.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PaymentTerms")>
    Public Property PaymentTerms As System.Collections.ObjectModel.Collection(Of PaymentTermsType)
        Get
            Return Me._paymentTerms
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of PaymentTermsType))
            Me._paymentTerms = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PaymentTermsSpecified As Boolean
        Get
            Return (Me.PaymentTerms.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' Each qualification request item becomes one TendererQualificationRequest element. The
    ''' element is omitted entirely when the list is empty.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TendererQualificationRequest")>
    Public Property TendererQualificationRequest As System.Collections.ObjectModel.Collection(Of TendererQualificationRequestType)
        Get
            Return Me._tendererQualificationRequest
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of TendererQualificationRequestType))
            Me._tendererQualificationRequest = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property TendererQualificationRequestSpecified As Boolean
        Get
            Return (Me.TendererQualificationRequest.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' This collection holds SubcontractTermsType items under the element name
    ''' AllowedSubcontractTerms. An empty list writes nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AllowedSubcontractTerms")>
    Public Property AllowedSubcontractTerms As System.Collections.ObjectModel.Collection(Of SubcontractTermsType)
        Get
            Return Me._allowedSubcontractTerms
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of SubcontractTermsType))
            Me._allowedSubcontractTerms = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AllowedSubcontractTermsSpecified As Boolean
        Get
            Return (Me.AllowedSubcontractTerms.Count <> 0)
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TenderPreparation")>
    Public Property TenderPreparation As System.Collections.ObjectModel.Collection(Of TenderPreparationType)
        Get
            Return Me._tenderPreparation
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of TenderPreparationType))
            Me._tenderPreparation = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property TenderPreparationSpecified As Boolean
        Get
            Return (Me.TenderPreparation.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' Each requirement item becomes one ContractExecutionRequirement element. The element is
    ''' omitted entirely when the list is empty.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContractExecutionRequirement")>
    Public Property ContractExecutionRequirement As System.Collections.ObjectModel.Collection(Of ContractExecutionRequirementType)
        Get
            Return Me._contractExecutionRequirement
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of ContractExecutionRequirementType))
            Me._contractExecutionRequirement = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ContractExecutionRequirementSpecified As Boolean
        Get
            Return (Me.ContractExecutionRequirement.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' This is a single nested aggregate. Its contents are serialized by AwardingTermsType itself,
    ''' nested under one AwardingTerms element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AwardingTerms")>
    Public Property AwardingTerms As AwardingTermsType
        Get
            Return Me._AwardingTerms
        End Get
        Set(value As AwardingTermsType)
            Me._AwardingTerms = value
        End Set
    End Property

    ''' <summary>
    ''' This is a single party role. Unlike TenderEvaluationParty, assigning a new party replaces
    ''' the previous one rather than adding to a list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalInformationParty")>
    Public Property AdditionalInformationParty As PartyType
        Get
            Return Me._AdditionalInformationParty
        End Get
        Set(value As PartyType)
            Me._AdditionalInformationParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DocumentProviderParty")>
    Public Property DocumentProviderParty As PartyType
        Get
            Return Me._DocumentProviderParty
        End Get
        Set(value As PartyType)
            Me._DocumentProviderParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TenderRecipientParty")>
    Public Property TenderRecipientParty As PartyType
        Get
            Return Me._TenderRecipientParty
        End Get
        Set(value As PartyType)
            Me._TenderRecipientParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ContractResponsibleParty")>
    Public Property ContractResponsibleParty As PartyType
        Get
            Return Me._ContractResponsibleParty
        End Get
        Set(value As PartyType)
            Me._ContractResponsibleParty = value
        End Set
    End Property

    ''' <summary>
    ''' Evaluation parties are the only party role that repeats. The items are added to the
    ''' constructor-created list, and each is written as one TenderEvaluationParty element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TenderEvaluationParty")>
    Public Property TenderEvaluationParty As System.Collections.ObjectModel.Collection(Of PartyType)
        Get
            Return Me._tenderEvaluationParty
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of PartyType))
            Me._tenderEvaluationParty = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True once at least one evaluation party has been added. For example, after a single
    ''' Add the Count is 1 and the element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property TenderEvaluationPartySpecified As Boolean
        Get
            Return (Me.TenderEvaluationParty.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' This period is independent of ContractAcceptancePeriod below. The class stores the two
    ''' without comparing or validating them against each other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TenderValidityPeriod")>
    Public Property TenderValidityPeriod As PeriodType
        Get
            Return Me._TenderValidityPeriod
        End Get
        Set(value As PeriodType)
            Me._TenderValidityPeriod = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ContractAcceptancePeriod")>
    Public Property ContractAcceptancePeriod As PeriodType
        Get
            Return Me._ContractAcceptancePeriod
        End Get
        Set(value As PeriodType)
            Me._ContractAcceptancePeriod = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("AppealTerms")>
    Public Property AppealTerms As AppealTermsType
        Get
            Return Me._AppealTerms
        End Get
        Set(value As AppealTermsType)
            Me._AppealTerms = value
        End Set
    End Property

    ''' <summary>
    ''' The collection is of LanguageType items. Each item becomes a Language element in the
    ''' aggregate namespace, and none is written while Count is zero.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Language")>
    Public Property Language As System.Collections.ObjectModel.Collection(Of LanguageType)
        Get
            Return Me._language
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of LanguageType))
            Me._language = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property LanguageSpecified As Boolean
        Get
            Return (Me.Language.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' Each budget line is written as its own BudgetAccountLine element. This is the last of the
    ''' sixteen collections created in the constructor.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BudgetAccountLine")>
    Public Property BudgetAccountLine As System.Collections.ObjectModel.Collection(Of BudgetAccountLineType)
        Get
            Return Me._budgetAccountLine
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of BudgetAccountLineType))
            Me._budgetAccountLine = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property BudgetAccountLineSpecified As Boolean
        Get
            ' As with the other Specified checks, an empty list returns False, so no
            ' BudgetAccountLine element appears in the output.
            Return (Me.BudgetAccountLine.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' This is the last property. With the element order taken from property declaration order, a
    ''' ReplacedNoticeDocumentReference element is written after all the other children of
    ''' TenderingTerms.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ReplacedNoticeDocumentReference")>
    Public Property ReplacedNoticeDocumentReference As DocumentReferenceType
        Get
            Return Me._ReplacedNoticeDocumentReference
        End Get
        Set(value As DocumentReferenceType)
            Me._ReplacedNoticeDocumentReference = value
        End Set
    End Property
End Class
