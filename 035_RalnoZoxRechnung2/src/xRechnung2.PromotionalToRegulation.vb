' Defines XML-serializable data classes for seven UBL aggregate components: promotional events,
' their specifications and line items, qualification resolutions, qualifying parties, quotation
' lines and regulations. Each class keeps one private field per element and exposes it through a
' plain property. The property's XmlElement attribute fixes the element name and, for basic
' components, the CommonBasicComponents-2 namespace. Repeating elements are Collection fields
' created at construction with private setters, so callers and XmlSerializer fill them by adding
' items. Most of these collections are paired with a read-only Specified flag that is False while
' the collection is empty. The classes nest by reference; for example, a PromotionalEventType
' holds PromotionalSpecificationType items, which in turn hold PromotionalEventLineItemType items.
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel

''' <summary>
''' XmlType names the schema type, and XmlRoot lets an instance be serialized as a standalone
''' PromotionalEvent document; both use the CommonAggregateComponents-2 namespace.
''' DebuggerStepThrough makes the debugger step over these accessors. Serializable also allows
''' formatter-based serialization, which works on the private fields rather than on these XML
''' attributes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("PromotionalEventType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("PromotionalEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class PromotionalEventType

    ''' <summary>
    ''' Backing field for PromotionalEventTypeCode; it stays Nothing until it is assigned or read
    ''' from XML, and the Required check on the property fails while it is Nothing.
    ''' </summary>
    Private _PromotionalEventTypeCode As PromotionalEventTypeCodeType

    Private _SubmissionDate As SubmissionDateType

    Private _FirstShipmentAvailibilityDate As FirstShipmentAvailibilityDateType

    Private _LatestProposalAcceptanceDate As LatestProposalAcceptanceDateType

    ''' <summary>
    ''' Created at construction, so the getter never hands back Nothing on a fresh instance; the XML
    ''' mapping comes from the public property, not from this field.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _promotionalSpecification As Collection(Of PromotionalSpecificationType) = New Collection(Of PromotionalSpecificationType)

    ''' <summary>
    ''' Required is checked only by a DataAnnotations validator, never by XmlSerializer, and it
    ''' fails when the value is Nothing. AllowEmptyStrings only matters when the value is a String,
    ''' so for this object type the test is purely whether a value is present.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
    System.Xml.Serialization.XmlElementAttribute("PromotionalEventTypeCode",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PromotionalEventTypeCode As PromotionalEventTypeCodeType
        Get
            Return Me._PromotionalEventTypeCode
        End Get
        Set(value As PromotionalEventTypeCodeType)
            Me._PromotionalEventTypeCode = value
        End Set
    End Property

    ''' <summary>
    ''' Optional: while Nothing, XmlSerializer writes no SubmissionDate element, and reading input
    ''' without that element leaves the property Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SubmissionDate",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SubmissionDate As SubmissionDateType
        Get
            Return Me._SubmissionDate
        End Get
        Set(value As SubmissionDateType)
            Me._SubmissionDate = value
        End Set
    End Property

    ''' <summary>
    ''' The element name is matched exactly as written when reading; an element spelled any other
    ''' way is not bound here, and the property stays Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FirstShipmentAvailibilityDate",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FirstShipmentAvailibilityDate As FirstShipmentAvailibilityDateType
        Get
            Return Me._FirstShipmentAvailibilityDate
        End Get
        Set(value As FirstShipmentAvailibilityDateType)
            Me._FirstShipmentAvailibilityDate = value
        End Set
    End Property

    ''' <summary>
    ''' Optional like the two dates above; none of the three date properties is checked against the
    ''' others by this class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("LatestProposalAcceptanceDate",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LatestProposalAcceptanceDate As LatestProposalAcceptanceDateType
        Get
            Return Me._LatestProposalAcceptanceDate
        End Get
        Set(value As LatestProposalAcceptanceDateType)
            Me._LatestProposalAcceptanceDate = value
        End Set
    End Property

    ''' <summary>
    ''' No Namespace is given, so the element takes the aggregate namespace from the class's XmlType
    ''' rather than the basic-components one. Each PromotionalSpecification element maps to one
    ''' item. Required passes whenever the collection object exists, so with the initializer it
    ''' passes even with zero items.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("PromotionalSpecification")>
    Public Property PromotionalSpecification As Collection(Of PromotionalSpecificationType)
        Get
            Return Me._promotionalSpecification
        End Get
        Private Set(value As Collection(Of PromotionalSpecificationType))
            Me._promotionalSpecification = value
        End Set
    End Property
End Class

''' <summary>
''' Mapped the same way as PromotionalEventType: an aggregate-namespace type that can also serve as
''' a document root named PromotionalSpecification.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("PromotionalSpecificationType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("PromotionalSpecification", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class PromotionalSpecificationType

    Private _SpecificationId As SpecificationIdType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _promotionalEventLineItem As Collection(Of PromotionalEventLineItemType) = New Collection(Of PromotionalEventLineItemType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _eventTactic As Collection(Of EventTacticType) = New Collection(Of EventTacticType)

    ''' <summary>
    ''' The XML name is SpecificationID with capital ID while the property is SpecificationId;
    ''' renaming the property leaves the XML unchanged, but editing this string changes which
    ''' element is read and written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SpecificationID",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SpecificationId As SpecificationIdType
        Get
            Return Me._SpecificationId
        End Get
        Set(value As SpecificationIdType)
            Me._SpecificationId = value
        End Set
    End Property

    ''' <summary>
    ''' This list carries Required while EventTactic below does not; neither rule is enforced by the
    ''' serializer, only by a DataAnnotations validator, and either passes with zero items since
    ''' only Nothing fails.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("PromotionalEventLineItem")>
    Public Property PromotionalEventLineItem As Collection(Of PromotionalEventLineItemType)
        Get
            Return Me._promotionalEventLineItem
        End Get
        Private Set(value As Collection(Of PromotionalEventLineItemType))
            Me._promotionalEventLineItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("EventTactic")>
    Public Property EventTactic As Collection(Of EventTacticType)
        Get
            Return Me._eventTactic
        End Get
        Private Set(value As Collection(Of EventTacticType))
            Me._eventTactic = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer looks for a public Boolean named after a member plus Specified and skips that
    ''' member on output when it returns False. This flag is read-only, so it is computed rather
    ''' than stored: an EventTactic list with 0 items gives False, and one with 2 items gives True.
    ''' XmlIgnore keeps the flag itself from becoming an element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property EventTacticSpecified As Boolean
        Get
            ' Relies on the collection never being Nothing, which holds because it starts empty
            ' and only the private setter can replace it.
            Return Me.EventTactic.Count <> 0
        End Get
    End Property
End Class

''' <summary>
''' Same mapping pattern, with PromotionalEventLineItem as the root name when serialized on its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("PromotionalEventLineItemType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("PromotionalEventLineItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class PromotionalEventLineItemType

    ''' <summary>
    ''' Both members of this class are single-valued and Required, so a validated instance pairs
    ''' exactly one amount with exactly one event line item.
    ''' </summary>
    Private _Amount As AmountType

    Private _EventLineItem As EventLineItemType

    ''' <summary>
    ''' Amount is a basic component and so lives in the CommonBasicComponents-2 namespace, while
    ''' EventLineItem below takes the class's aggregate namespace because no Namespace is given
    ''' there.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
    System.Xml.Serialization.XmlElementAttribute("Amount",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Amount As AmountType
        Get
            Return Me._Amount
        End Get
        Set(value As AmountType)
            Me._Amount = value
        End Set
    End Property

    ''' <summary>
    ''' Reading input that lacks EventLineItem leaves this Nothing; only a later validation pass
    ''' reports it as missing.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("EventLineItem")>
    Public Property EventLineItem As EventLineItemType
        Get
            Return Me._EventLineItem
        End Get
        Set(value As EventLineItemType)
            Me._EventLineItem = value
        End Set
    End Property
End Class

''' <summary>
''' Mapped like the promotional classes, with QualificationResolution as the root name when
''' serialized on its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("QualificationResolutionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("QualificationResolution", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class QualificationResolutionType

    ''' <summary>
    ''' AdmissionCode and ResolutionDate are the two Required members; the lists and the other
    ''' single values are optional.
    ''' </summary>
    Private _AdmissionCode As AdmissionCodeType

    ''' <summary>
    ''' Both repeating lists start empty, and their Specified flags keep them out of the output
    ''' until an item is added.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _exclusionReason As Collection(Of ExclusionReasonType) = New Collection(Of ExclusionReasonType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _resolution As Collection(Of ResolutionType) = New Collection(Of ResolutionType)

    Private _ResolutionDate As ResolutionDateType

    Private _ResolutionTime As ResolutionTimeType

    Private _ProcurementProjectLot As ProcurementProjectLotType

    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
    System.Xml.Serialization.XmlElementAttribute("AdmissionCode",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AdmissionCode As AdmissionCodeType
        Get
            Return Me._AdmissionCode
        End Get
        Set(value As AdmissionCodeType)
            Me._AdmissionCode = value
        End Set
    End Property

    ''' <summary>
    ''' Each ExclusionReason item becomes its own element in the basic-components namespace, and on
    ''' reading the serializer adds one item per element found.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ExclusionReason",
     [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ExclusionReason As Collection(Of ExclusionReasonType)
        Get
            Return Me._exclusionReason
        End Get
        Private Set(value As Collection(Of ExclusionReasonType))
            Me._exclusionReason = value
        End Set
    End Property

    ''' <summary>
    ''' Example: after one Add the count is 1, the flag is True and one element is written; after
    ''' Clear the count is 0 and the flag is False again.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ExclusionReasonSpecified As Boolean
        Get
            Return Me.ExclusionReason.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Resolution uses the same private-setter collection pattern, so items are added to the
    ''' existing list rather than assigned as a new one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Resolution",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Resolution As Collection(Of ResolutionType)
        Get
            Return Me._resolution
        End Get
        Private Set(value As Collection(Of ResolutionType))
            Me._resolution = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ResolutionSpecified As Boolean
        Get
            Return Me.Resolution.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' ResolutionDate is Required while ResolutionTime is optional, so validation accepts a date
    ''' with no time but rejects a time with no date.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
        System.Xml.Serialization.XmlElementAttribute("ResolutionDate",
        [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ResolutionDate As ResolutionDateType
        Get
            Return Me._ResolutionDate
        End Get
        Set(value As ResolutionDateType)
            Me._ResolutionDate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ResolutionTime",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ResolutionTime As ResolutionTimeType
        Get
            Return Me._ResolutionTime
        End Get
        Set(value As ResolutionTimeType)
            Me._ResolutionTime = value
        End Set
    End Property

    ''' <summary>
    ''' ProcurementProjectLot has no Namespace and so takes the aggregate namespace; when it is
    ''' Nothing, no element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ProcurementProjectLot")>
    Public Property ProcurementProjectLot As ProcurementProjectLotType
        Get
            Return Me._ProcurementProjectLot
        End Get
        Set(value As ProcurementProjectLotType)
            Me._ProcurementProjectLot = value
        End Set
    End Property
End Class

''' <summary>
''' There is no XmlRoot here. The three XmlInclude entries register the listed types with the
''' serializer whenever it builds the mapping for this class, which is how XmlSerializer learns
''' which types it must handle in place of this one.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("QualifyingPartyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlIncludeAttribute(GetType(AdditionalQualifyingParty)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(MainQualifyingParty)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(QualifyingParty))>
Public Class QualifyingPartyType

    ''' <summary>
    ''' Every single-valued member of this class is optional, and no member carries Required, so a
    ''' validator accepts an instance with nothing set.
    ''' </summary>
    Private _ParticipationPercent As ParticipationPercentType

    ''' <summary>
    ''' Like every list in this class, PersonalSituation is created empty and gated by its own
    ''' Specified flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _personalSituation As Collection(Of PersonalSituationType) = New Collection(Of PersonalSituationType)

    Private _OperatingYearsQuantity As OperatingYearsQuantityType

    Private _EmployeeQuantity As EmployeeQuantityType

    Private _BusinessClassificationEvidenceId As BusinessClassificationEvidenceIdType

    Private _BusinessIdentityEvidenceId As BusinessIdentityEvidenceIdType

    Private _TendererRoleCode As TendererRoleCodeType

    ''' <summary>
    ''' The element name BusinessClassificationScheme, not the type ClassificationSchemeType,
    ''' decides how this value appears in XML.
    ''' </summary>
    Private _BusinessClassificationScheme As ClassificationSchemeType

    ''' <summary>
    ''' TechnicalCapability and FinancialCapability share the item type CapabilityType. Only the
    ''' element name decides which list an item is read into or written from, so moving an item from
    ''' one list to the other changes its element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _technicalCapability As Collection(Of CapabilityType) = New Collection(Of CapabilityType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _financialCapability As Collection(Of CapabilityType) = New Collection(Of CapabilityType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _completedTask As Collection(Of CompletedTaskType) = New Collection(Of CompletedTaskType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _declaration As Collection(Of DeclarationType) = New Collection(Of DeclarationType)

    Private _Party As PartyType

    Private _EconomicOperatorRole As EconomicOperatorRoleType

    ''' <summary>
    ''' No Order is set on any element, so the output sequence follows the order in which the
    ''' serializer discovers the properties, normally the order declared here. Moving a property
    ''' block can therefore move its element in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ParticipationPercent",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ParticipationPercent As ParticipationPercentType
        Get
            Return Me._ParticipationPercent
        End Get
        Set(value As ParticipationPercentType)
            Me._ParticipationPercent = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PersonalSituation",
     [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PersonalSituation As Collection(Of PersonalSituationType)
        Get
            Return Me._personalSituation
        End Get
        Private Set(value As Collection(Of PersonalSituationType))
            Me._personalSituation = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PersonalSituationSpecified As Boolean
        Get
            Return Me.PersonalSituation.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OperatingYearsQuantity",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OperatingYearsQuantity As OperatingYearsQuantityType
        Get
            Return Me._OperatingYearsQuantity
        End Get
        Set(value As OperatingYearsQuantityType)
            Me._OperatingYearsQuantity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("EmployeeQuantity",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EmployeeQuantity As EmployeeQuantityType
        Get
            Return Me._EmployeeQuantity
        End Get
        Set(value As EmployeeQuantityType)
            Me._EmployeeQuantity = value
        End Set
    End Property

    ''' <summary>
    ''' The XML name ends in capital ID while the property ends in Id; the attribute string alone
    ''' controls the element name.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BusinessClassificationEvidenceID",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property BusinessClassificationEvidenceId As BusinessClassificationEvidenceIdType
        Get
            Return Me._BusinessClassificationEvidenceId
        End Get
        Set(value As BusinessClassificationEvidenceIdType)
            Me._BusinessClassificationEvidenceId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("BusinessIdentityEvidenceID",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property BusinessIdentityEvidenceId As BusinessIdentityEvidenceIdType
        Get
            Return Me._BusinessIdentityEvidenceId
        End Get
        Set(value As BusinessIdentityEvidenceIdType)
            Me._BusinessIdentityEvidenceId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TendererRoleCode",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TendererRoleCode As TendererRoleCodeType
        Get
            Return Me._TendererRoleCode
        End Get
        Set(value As TendererRoleCodeType)
            Me._TendererRoleCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("BusinessClassificationScheme")>
    Public Property BusinessClassificationScheme As ClassificationSchemeType
        Get
            Return Me._BusinessClassificationScheme
        End Get
        Set(value As ClassificationSchemeType)
            Me._BusinessClassificationScheme = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TechnicalCapability")>
    Public Property TechnicalCapability As Collection(Of CapabilityType)
        Get
            Return Me._technicalCapability
        End Get
        Private Set(value As Collection(Of CapabilityType))
            Me._technicalCapability = value
        End Set
    End Property

    ''' <summary>
    ''' Each capability list has its own flag, so one list can be written while the other stays
    ''' absent.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property TechnicalCapabilitySpecified As Boolean
        Get
            Return Me.TechnicalCapability.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("FinancialCapability")>
    Public Property FinancialCapability As Collection(Of CapabilityType)
        Get
            Return Me._financialCapability
        End Get
        Private Set(value As Collection(Of CapabilityType))
            Me._financialCapability = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property FinancialCapabilitySpecified As Boolean
        Get
            Return Me.FinancialCapability.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CompletedTask")>
    Public Property CompletedTask As Collection(Of CompletedTaskType)
        Get
            Return Me._completedTask
        End Get
        Private Set(value As Collection(Of CompletedTaskType))
            Me._completedTask = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property CompletedTaskSpecified As Boolean
        Get
            Return Me.CompletedTask.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Declaration items are aggregates, so like the capability and task lists they take the
    ''' aggregate namespace; only the first two lists in this class use the basic-components one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Declaration")>
    Public Property Declaration As Collection(Of DeclarationType)
        Get
            Return Me._declaration
        End Get
        Private Set(value As Collection(Of DeclarationType))
            Me._declaration = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DeclarationSpecified As Boolean
        Get
            Return Me.Declaration.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Party and EconomicOperatorRole are single optional aggregates; Nothing means no element is
    ''' written for them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Party")>
    Public Property Party As PartyType
        Get
            Return Me._Party
        End Get
        Set(value As PartyType)
            Me._Party = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("EconomicOperatorRole")>
    Public Property EconomicOperatorRole As EconomicOperatorRoleType
        Get
            Return Me._EconomicOperatorRole
        End Get
        Set(value As EconomicOperatorRoleType)
            Me._EconomicOperatorRole = value
        End Set
    End Property
End Class

''' <summary>
''' Mapped like the other rooted classes, with QuotationLine as the root name when serialized on its
''' own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("QuotationLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("QuotationLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class QuotationLineType

    ''' <summary>
    ''' Id maps to the element named ID; of all the members of this class, only LineItem carries
    ''' Required.
    ''' </summary>
    Private _Id As IdType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As Collection(Of NoteType) = New Collection(Of NoteType)

    Private _Quantity As QuantityType

    Private _LineExtensionAmount As LineExtensionAmountType

    Private _TotalTaxAmount As TotalTaxAmountType

    Private _RequestForQuotationLineId As RequestForQuotationLineIdType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _documentReference As Collection(Of DocumentReferenceType) = New Collection(Of DocumentReferenceType)

    Private _LineItem As LineItemType

    ''' <summary>
    ''' Three members share LineItemType: the single LineItem and these two lists. Each maps to its
    ''' own element name, so the same object type can appear under three names, and the name decides
    ''' where a read item lands.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _sellerProposedSubstituteLineItem As Collection(Of LineItemType) = New Collection(Of LineItemType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _alternativeLineItem As Collection(Of LineItemType) = New Collection(Of LineItemType)

    Private _RequestLineReference As LineReferenceType

    <System.Xml.Serialization.XmlElementAttribute("ID",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType
        Get
            Return Me._Id
        End Get
        Set(value As IdType)
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' Note is a repeating basic component, so each item is written as a separate Note element in
    ''' the CommonBasicComponents-2 namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Note",
     [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note As Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set(value As Collection(Of NoteType))
            Me._note = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Quantity",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity As QuantityType
        Get
            Return Me._Quantity
        End Get
        Set(value As QuantityType)
            Me._Quantity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LineExtensionAmount",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LineExtensionAmount As LineExtensionAmountType
        Get
            Return Me._LineExtensionAmount
        End Get
        Set(value As LineExtensionAmountType)
            Me._LineExtensionAmount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TotalTaxAmount",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TotalTaxAmount As TotalTaxAmountType
        Get
            Return Me._TotalTaxAmount
        End Get
        Set(value As TotalTaxAmountType)
            Me._TotalTaxAmount = value
        End Set
    End Property

    ''' <summary>
    ''' Holds an identifier of a request line, separate from the RequestLineReference aggregate at
    ''' the end of the class; this class does not check that the two agree.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RequestForQuotationLineID",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RequestForQuotationLineId As RequestForQuotationLineIdType
        Get
            Return Me._RequestForQuotationLineId
        End Get
        Set(value As RequestForQuotationLineIdType)
            Me._RequestForQuotationLineId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DocumentReference")>
    Public Property DocumentReference As Collection(Of DocumentReferenceType)
        Get
            Return Me._documentReference
        End Get
        Private Set(value As Collection(Of DocumentReferenceType))
            Me._documentReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DocumentReferenceSpecified As Boolean
        Get
            Return Me.DocumentReference.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Required, so validation fails while LineItem is Nothing, even if the substitute and
    ''' alternative lists hold items.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
         System.Xml.Serialization.XmlElementAttribute("LineItem")>
    Public Property LineItem As LineItemType
        Get
            Return Me._LineItem
        End Get
        Set(value As LineItemType)
            Me._LineItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SellerProposedSubstituteLineItem")>
    Public Property SellerProposedSubstituteLineItem As Collection(Of LineItemType)
        Get
            Return Me._sellerProposedSubstituteLineItem
        End Get
        Private Set(value As Collection(Of LineItemType))
            Me._sellerProposedSubstituteLineItem = value
        End Set
    End Property

    ''' <summary>
    ''' When False, no SellerProposedSubstituteLineItem element is written, while LineItem and
    ''' AlternativeLineItem are unaffected.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property SellerProposedSubstituteLineItemSpecified As Boolean
        Get
            Return Me.SellerProposedSubstituteLineItem.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("AlternativeLineItem")>
    Public Property AlternativeLineItem As Collection(Of LineItemType)
        Get
            Return Me._alternativeLineItem
        End Get
        Private Set(value As Collection(Of LineItemType))
            Me._alternativeLineItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AlternativeLineItemSpecified As Boolean
        Get
            Return Me.AlternativeLineItem.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Optional; when Nothing, no RequestLineReference element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RequestLineReference")>
    Public Property RequestLineReference As LineReferenceType
        Get
            Return Me._RequestLineReference
        End Get
        Set(value As LineReferenceType)
            Me._RequestLineReference = value
        End Set
    End Property
End Class

''' <summary>
''' Like QualifyingPartyType, this class has no XmlRoot and registers two listed types through
''' XmlInclude so the serializer maps them along with this one.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("RegulationType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlIncludeAttribute(GetType(ApplicableRegulation)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(Regulation))>
Public Class RegulationType

    ''' <summary>
    ''' Backing fields for the three single-valued members; none has an initializer, so each starts
    ''' as Nothing, and this class has no collections or Specified flags.
    ''' </summary>
    Private _Name As NameType
    Private _LegalReference As LegalReferenceType
    Private _OntologyUri As OntologyUriType

    ''' <summary>
    ''' Name is the only Required member here; LegalReference and OntologyUri may stay Nothing and
    ''' are then left out of the output.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
         System.Xml.Serialization.XmlElementAttribute("Name",
         [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name As NameType
        Get
            Return Me._Name
        End Get
        Set(value As NameType)
            Me._Name = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LegalReference",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LegalReference As LegalReferenceType
        Get
            Return Me._LegalReference
        End Get
        Set(value As LegalReferenceType)
            Me._LegalReference = value
        End Set
    End Property

    ''' <summary>
    ''' The XML name keeps the upper-case URI while the property is OntologyUri; editing the
    ''' attribute string changes which element is read and written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OntologyURI",
    [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OntologyUri As OntologyUriType
        Get
            Return Me._OntologyUri
        End Get
        Set(value As OntologyUriType)
            Me._OntologyUri = value
        End Set
    End Property
End Class
