' Maps UBL common aggregate components for evaluation criteria, evidence, events, event comments,
' event line items, planned retail impacts and event tactics onto classes that XmlSerializer reads
' and writes. Each class keeps private backing fields behind public properties, and attributes on
' those properties give the element names and namespaces. Single child elements are plain
' references that stay Nothing until assigned. Repeating child elements are Collections that the
' constructor creates and that the serializer fills through the getter, and read-only XxxSpecified
' flags keep empty lists out of the output. The classes nest: EvaluationCriterionType holds
' EvidenceType items, EventLineItemType holds RetailPlannedImpactType items, and EventTacticType
' holds an EventTacticEnumerationType.
Option Infer Off
Option Explicit On
Option Strict On

Imports System
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations


''' <summary>
''' Evaluation criterion with a type code, optional threshold amount and quantity, an expression
''' code, repeating descriptions and expressions, a duration period and suggested evidence. The
''' XmlInclude list registers three subclasses, so a property typed as this base can write and read
''' instances of those subclasses, which are tagged in the XML with xsi:type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("EvaluationCriterionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EvaluationCriterion)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FinancialEvaluationCriterion)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TechnicalEvaluationCriterion))>  _
Public Class EvaluationCriterionType

    ''' <summary>
    ''' Single-element backing fields start as Nothing. XmlSerializer writes no element for a
    ''' Nothing reference, so a code that is never set is simply absent from the output.
    ''' </summary>
    Private _EvaluationCriterionTypeCode As EvaluationCriterionTypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("EvaluationCriterionTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property EvaluationCriterionTypeCode() As EvaluationCriterionTypeCodeType
        Get
            Return Me._EvaluationCriterionTypeCode
        End Get
        Set
            Me._EvaluationCriterionTypeCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As Collection(Of DescriptionType)

    ''' <summary>
    ''' The setter is private, so neither callers nor the serializer can replace the list. When
    ''' reading, each Description element is appended to the instance the getter returns, which is
    ''' why the constructor must allocate it first.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set
            Me._description = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer treats a Boolean named after a member plus "Specified" as the switch for
    ''' writing that member. Count &lt;&gt; 0 therefore suppresses an empty list. The property has
    ''' no setter, so it is only consulted when writing, and reading a document never assigns it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Allocates all three lists, so the getters and the Specified checks never meet Nothing. On a
    ''' fresh instance Description.Count is 0, DescriptionSpecified is False and no Description
    ''' element is written until an item is added.
    ''' </summary>
    Public Sub New()
        Me._description = New System.Collections.ObjectModel.Collection(Of DescriptionType)
        Me._expression = New System.Collections.ObjectModel.Collection(Of ExpressionType)
        Me._suggestedEvidence = New System.Collections.ObjectModel.Collection(Of EvidenceType)
    End Sub

    ''' <summary>
    ''' Optional threshold. It is independent of ThresholdQuantity: nothing in this class requires
    ''' either one, forbids both or checks them against each other.
    ''' </summary>
    Private _ThresholdAmount As ThresholdAmountType

    <System.Xml.Serialization.XmlElementAttribute("ThresholdAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ThresholdAmount As ThresholdAmountType
        Get
            Return Me._ThresholdAmount
        End Get
        Set
            Me._ThresholdAmount = value
        End Set
    End Property

    Private _ThresholdQuantity As ThresholdQuantityType

    <System.Xml.Serialization.XmlElementAttribute("ThresholdQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ThresholdQuantity As ThresholdQuantityType
        Get
            Return Me._ThresholdQuantity
        End Get
        Set
            Me._ThresholdQuantity = value
        End Set
    End Property

    Private _ExpressionCode As ExpressionCodeType

    <System.Xml.Serialization.XmlElementAttribute("ExpressionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ExpressionCode As ExpressionCodeType
        Get
            Return Me._ExpressionCode
        End Get
        Set
            Me._ExpressionCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _expression As Collection(Of ExpressionType)

    ''' <summary>
    ''' Filled on read through the getter in the same way as Description, with each Expression
    ''' element in document order becoming one list entry.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Expression", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Expression As Collection(Of ExpressionType)
        Get
            Return Me._expression
        End Get
        Private Set
            Me._expression = value
        End Set
    End Property

    ''' <summary>
    ''' Example: after one Expression.Add call, Count is 1, the flag turns True, and every item in
    ''' the list is written in list order.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ExpressionSpecified() As Boolean
        Get
            Return Me.Expression.Count <> 0
        End Get
    End Property

    Private _DurationPeriod As PeriodType

    ''' <summary>
    ''' The element attribute has no Namespace argument, so DurationPeriod takes the enclosing
    ''' type's aggregate namespace rather than the basic-components namespace used by the
    ''' neighbouring scalar elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DurationPeriod")>
    Public Property DurationPeriod As PeriodType
        Get
            Return Me._DurationPeriod
        End Get
        Set
            Me._DurationPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' This element also carries no namespace argument. The items are EvidenceType, whose own
    ''' XmlInclude list lets instances of its registered subclasses appear here as well.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SuggestedEvidence")>
    Public Property SuggestedEvidence As Collection(Of EvidenceType)
        Get
            Return Me._suggestedEvidence
        End Get
        Private Set
            Me._suggestedEvidence = value
        End Set
    End Property

    ''' <summary>
    ''' An empty SuggestedEvidence list writes nothing. A list with two items writes two
    ''' SuggestedEvidence elements.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property SuggestedEvidenceSpecified() As Boolean
        Get
            Return Me.SuggestedEvidence.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The field is declared after the constructor that assigns it. Its position in the class has
    ''' no effect on when it is initialised.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _suggestedEvidence As Collection(Of EvidenceType)
End Class

''' <summary>
''' Evidence with an identifier, a type code, repeating descriptions and candidate statements, an
''' issuing party, a document reference and a language. The XmlInclude list registers two subclasses
''' for xsi:type handling when an EvidenceType reference holds one of them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("EvidenceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Evidence)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SuggestedEvidence))>  _
Public Class EvidenceType
    ''' <summary>
    ''' Optional identifier, written under the element name "ID" in the basic-components namespace,
    ''' so the element spelling differs from the property name.
    ''' </summary>
    Private _Id As IdType

    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property

    Private _EvidenceTypeCode As EvidenceTypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("EvidenceTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EvidenceTypeCode As EvidenceTypeCodeType
        Get
            Return Me._EvidenceTypeCode
        End Get
        Set
            Me._EvidenceTypeCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As Collection(Of DescriptionType)

    ''' <summary>
    ''' Repeating description. The getter's instance receives the items on read, and the setter is
    ''' private so the list object stays the one created in the constructor.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set
            Me._description = value
        End Set
    End Property

    ''' <summary>
    ''' The same emptiness switch as in the other classes: zero descriptions means no Description
    ''' elements are written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates both lists up front. Without this, the Specified getters would throw when
    ''' dereferencing Nothing during serialization.
    ''' </summary>
    Public Sub New()
        Me._description = New System.Collections.ObjectModel.Collection(Of DescriptionType)
        Me._candidateStatement = New System.Collections.ObjectModel.Collection(Of CandidateStatementType)
    End Sub

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _candidateStatement As Collection(Of CandidateStatementType)

    ''' <summary>
    ''' Repeating candidate statements in the basic-components namespace, kept in the order they
    ''' were added or read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CandidateStatement", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CandidateStatement As Collection(Of CandidateStatementType)
        Get
            Return Me._candidateStatement
        End Get
        Private Set
            Me._candidateStatement = value
        End Set
    End Property

    ''' <summary>
    ''' Example: adding three statements makes Count 3, this returns True, and three
    ''' CandidateStatement elements are written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property CandidateStatementSpecified() As Boolean
        Get
            Return Me.CandidateStatement.Count <> 0
        End Get
    End Property

    Private _EvidenceIssuingParty As PartyType

    ''' <summary>
    ''' EvidenceIssuingParty, DocumentReference and Language carry no namespace argument, so all
    ''' three are read and written in the aggregate namespace of this type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("EvidenceIssuingParty")>
    Public Property EvidenceIssuingParty As PartyType
        Get
            Return Me._EvidenceIssuingParty
        End Get
        Set
            Me._EvidenceIssuingParty = value
        End Set
    End Property

    Private _DocumentReference As DocumentReferenceType

    <System.Xml.Serialization.XmlElementAttribute("DocumentReference")>
    Public Property DocumentReference As DocumentReferenceType
        Get
            Return Me._DocumentReference
        End Get
        Set
            Me._DocumentReference = value
        End Set
    End Property

    Private _Language As LanguageType

    <System.Xml.Serialization.XmlElementAttribute("Language")>
    Public Property Language As LanguageType
        Get
            Return Me._Language
        End Get
        Set
            Me._Language = value
        End Set
    End Property
End Class

''' <summary>
''' Event with an identification ID, occurrence date and time, a type code, repeating descriptions,
''' a completion indicator, repeating current statuses and contacts, and a location. The XmlInclude
''' list registers Event and OpenTenderEvent for xsi:type handling.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("EventType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType([Event])),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OpenTenderEvent))>  _
Public Class EventType
    Private _IdentificationId As IdentificationIdType

    <System.Xml.Serialization.XmlElementAttribute("IdentificationID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IdentificationId As IdentificationIdType
        Get
            Return Me._IdentificationId
        End Get
        Set
            Me._IdentificationId = value
        End Set
    End Property

    ''' <summary>
    ''' Date and time are held as separate elements. Nothing here combines them or requires that
    ''' both be present.
    ''' </summary>
    Private _OccurrenceDate As OccurrenceDateType

    <System.Xml.Serialization.XmlElementAttribute("OccurrenceDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OccurrenceDate As OccurrenceDateType
        Get
            Return Me._OccurrenceDate
        End Get
        Set
            Me._OccurrenceDate = value
        End Set
    End Property

    Private _OccurrenceTime As OccurrenceTimeType

    <System.Xml.Serialization.XmlElementAttribute("OccurrenceTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OccurrenceTime As OccurrenceTimeType
        Get
            Return Me._OccurrenceTime
        End Get
        Set
            Me._OccurrenceTime = value
        End Set
    End Property

    Private _TypeCode As TypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("TypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TypeCode As TypeCodeType
        Get
            Return Me._TypeCode
        End Get
        Set
            Me._TypeCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As Collection(Of DescriptionType)

    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set
            Me._description = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Allocates the description, status and contact lists. Each of them stays empty, and is
    ''' therefore omitted from output, until items are added.
    ''' </summary>
    Public Sub New()
        Me._description = New System.Collections.ObjectModel.Collection(Of DescriptionType)
        Me._currentStatus = New System.Collections.ObjectModel.Collection(Of StatusType)
        Me._contact = New System.Collections.ObjectModel.Collection(Of ContactType)
    End Sub

    ''' <summary>
    ''' Optional indicator element. Left as Nothing, no CompletionIndicator element is written.
    ''' </summary>
    Private _CompletionIndicator As CompletionIndicatorType

    <System.Xml.Serialization.XmlElementAttribute("CompletionIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CompletionIndicator As CompletionIndicatorType
        Get
            Return Me._CompletionIndicator
        End Get
        Set
            Me._CompletionIndicator = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _currentStatus As Collection(Of StatusType)

    ''' <summary>
    ''' The aggregate-namespace element is repeated once per StatusType in the list, which is filled
    ''' through the getter on read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CurrentStatus")>
    Public Property CurrentStatus As Collection(Of StatusType)
        Get
            Return Me._currentStatus
        End Get
        Private Set
            Me._currentStatus = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property CurrentStatusSpecified() As Boolean
        Get
            ' Returns False for an empty status list, so no CurrentStatus elements are written.
            Return Me.CurrentStatus.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _contact As Collection(Of ContactType)

    ''' <summary>
    ''' Repeating contacts in the aggregate namespace, managed like the other lists: fixed instance,
    ''' appended to on read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Contact")>
    Public Property Contact As Collection(Of ContactType)
        Get
            Return Me._contact
        End Get
        Private Set
            Me._contact = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ContactSpecified() As Boolean
        Get
            Return Me.Contact.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Keep the element name string exactly as written. XmlSerializer matches names exactly, so
    ''' changing it would leave this property unset when reading documents that use this spelling.
    ''' </summary>
    Private _OccurenceLocation As LocationType

    <System.Xml.Serialization.XmlElementAttribute("OccurenceLocation")>
    Public Property OccurenceLocation As LocationType
        Get
            Return Me._OccurenceLocation
        End Get
        Set
            Me._OccurenceLocation = value
        End Set
    End Property
End Class

''' <summary>
''' Event comment with a required comment plus an optional issue date and time. XmlRoot lets this
''' type be serialized on its own as an EventComment root element in the aggregate namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("EventCommentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("EventComment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class EventCommentType
    ''' <summary>
    ''' There are no lists to prepare, so the constructor only runs the base Object constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

    Private _Comment As CommentType

    ''' <summary>
    ''' Required is ignored by XmlSerializer and is enforced only when DataAnnotations validation is
    ''' run. For a non-string value, AllowEmptyStrings has no effect, and the check reduces to the
    ''' value not being Nothing.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:= true)>  _
    <System.Xml.Serialization.XmlElementAttribute("Comment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Comment As CommentType
        Get
            Return Me._Comment
        End Get
        Set
            Me._Comment = value
        End Set
    End Property

    Private _IssueDate As IssueDateType

    ''' <summary>
    ''' Optional issue date. Together with IssueTime it is stored as a separate element, and neither
    ''' is checked against the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IssueDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IssueDate As IssueDateType
        Get
            Return Me._IssueDate
        End Get
        Set
            Me._IssueDate = value
        End Set
    End Property

    Private _IssueTime As IssueTimeType

    <System.Xml.Serialization.XmlElementAttribute("IssueTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IssueTime As IssueTimeType
        Get
            Return Me._IssueTime
        End Get
        Set
            Me._IssueTime = value
        End Set
    End Property
End Class

''' <summary>
''' Event line item with a line number, a participating location, repeating planned retail impacts
''' and a required supply item. It can also be the root element EventLineItem.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("EventLineItemType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("EventLineItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class EventLineItemType
    ''' <summary>
    ''' Optional line number element in the basic-components namespace. No ordering or uniqueness
    ''' across line items is enforced here.
    ''' </summary>
    Private _LineNumberNumeric As LineNumberNumericType

    <System.Xml.Serialization.XmlElementAttribute("LineNumberNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LineNumberNumeric As LineNumberNumericType
        Get
            Return Me._LineNumberNumeric
        End Get
        Set
            Me._LineNumberNumeric = value
        End Set
    End Property

    Private _ParticipatingLocationsLocation As LocationType

    <System.Xml.Serialization.XmlElementAttribute("ParticipatingLocationsLocation")>
    Public Property ParticipatingLocationsLocation As LocationType
        Get
            Return Me._ParticipatingLocationsLocation
        End Get
        Set
            Me._ParticipatingLocationsLocation = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _retailPlannedImpact As Collection(Of RetailPlannedImpactType)

    ''' <summary>
    ''' Repeating planned impacts in the aggregate namespace. On read, each RetailPlannedImpact
    ''' element is added to this list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RetailPlannedImpact")>
    Public Property RetailPlannedImpact As Collection(Of RetailPlannedImpactType)
        Get
            Return Me._retailPlannedImpact
        End Get
        Private Set
            Me._retailPlannedImpact = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property RetailPlannedImpactSpecified() As Boolean
        Get
            ' An empty impact list suppresses the element entirely. A list with two impacts writes
            ' two RetailPlannedImpact elements.
            Return Me.RetailPlannedImpact.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Only one list needs allocating here. The remaining members are single references that start
    ''' as Nothing.
    ''' </summary>
    Public Sub New()
        Me._retailPlannedImpact = New System.Collections.ObjectModel.Collection(Of RetailPlannedImpactType)
    End Sub

    Private _SupplyItem As ItemType

    ''' <summary>
    ''' Marked required for DataAnnotations validation only. Serializing with SupplyItem still
    ''' Nothing just omits the element.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:= true)>  _
    <System.Xml.Serialization.XmlElementAttribute("SupplyItem")>
    Public Property SupplyItem As ItemType
        Get
            Return Me._SupplyItem
        End Get
        Set
            Me._SupplyItem = value
        End Set
    End Property
End Class

''' <summary>
''' Planned retail impact with three required members (amount, forecast purpose code and forecast
''' type code) and an optional period. It can also be the root element RetailPlannedImpact.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RetailPlannedImpactType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RetailPlannedImpact", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class RetailPlannedImpactType
    Public Sub New()
        MyBase.New
    End Sub

    Private _Amount As AmountType

    ''' <summary>
    ''' Amount, ForecastPurposeCode and ForecastTypeCode all carry Required. A validator reports
    ''' each one left as Nothing, while the serializer does not check them.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:= true)>  _
    <System.Xml.Serialization.XmlElementAttribute("Amount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Amount As AmountType
        Get
            Return Me._Amount
        End Get
        Set
            Me._Amount = value
        End Set
    End Property

    Private _ForecastPurposeCode As ForecastPurposeCodeType

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:= true)>  _
    <System.Xml.Serialization.XmlElementAttribute("ForecastPurposeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ForecastPurposeCode As ForecastPurposeCodeType
        Get
            Return Me._ForecastPurposeCode
        End Get
        Set
            Me._ForecastPurposeCode = value
        End Set
    End Property

    Private _ForecastTypeCode As ForecastTypeCodeType

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:= true)>  _
    <System.Xml.Serialization.XmlElementAttribute("ForecastTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ForecastTypeCode As ForecastTypeCodeType
        Get
            Return Me._ForecastTypeCode
        End Get
        Set
            Me._ForecastTypeCode = value
        End Set
    End Property

    Private _Period As PeriodType

    ''' <summary>
    ''' Optional period in the aggregate namespace. Nothing links it to the amount above.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Period")>
    Public Property Period As PeriodType
        Get
            Return Me._Period
        End Get
        Set
            Me._Period = value
        End Set
    End Property
End Class

''' <summary>
''' Event tactic with an optional comment and quantity, a required tactic enumeration and an
''' optional period. It can also be the root element EventTactic.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("EventTacticType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("EventTactic", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class EventTacticType
    Public Sub New()
        MyBase.New
    End Sub

    Private _Comment As CommentType

    <System.Xml.Serialization.XmlElementAttribute("Comment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Comment As CommentType
        Get
            Return Me._Comment
        End Get
        Set
            Me._Comment = value
        End Set
    End Property

    Private _Quantity As QuantityType

    <System.Xml.Serialization.XmlElementAttribute("Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity As QuantityType
        Get
            Return Me._Quantity
        End Get
        Set
            Me._Quantity = value
        End Set
    End Property

    Private _EventTacticEnumeration As EventTacticEnumerationType

    ''' <summary>
    ''' Required for validation. The nested EventTacticEnumerationType is written as a child element
    ''' in this type's aggregate namespace.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:= true)>  _
    <System.Xml.Serialization.XmlElementAttribute("EventTacticEnumeration")>
    Public Property EventTacticEnumeration As EventTacticEnumerationType
        Get
            Return Me._EventTacticEnumeration
        End Get
        Set
            Me._EventTacticEnumeration = value
        End Set
    End Property

    Private _Period As PeriodType

    <System.Xml.Serialization.XmlElementAttribute("Period")>
    Public Property Period As PeriodType
        Get
            Return Me._Period
        End Get
        Set
            Me._Period = value
        End Set
    End Property
End Class

''' <summary>
''' Groups four optional tactic code elements. It can also be the root element
''' EventTacticEnumeration.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("EventTacticEnumerationType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("EventTacticEnumeration", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class EventTacticEnumerationType
    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' The class places no rule on how many of the four codes are filled. Each one that is not
    ''' Nothing is written, and each one that is Nothing is skipped.
    ''' </summary>
    Private _ConsumerIncentiveTacticTypeCode As ConsumerIncentiveTacticTypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("ConsumerIncentiveTacticTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ConsumerIncentiveTacticTypeCode As ConsumerIncentiveTacticTypeCodeType
        Get
            Return Me._ConsumerIncentiveTacticTypeCode
        End Get
        Set
            Me._ConsumerIncentiveTacticTypeCode = value
        End Set
    End Property

    Private _DisplayTacticTypeCode As DisplayTacticTypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("DisplayTacticTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DisplayTacticTypeCode As DisplayTacticTypeCodeType
        Get
            Return Me._DisplayTacticTypeCode
        End Get
        Set
            Me._DisplayTacticTypeCode = value
        End Set
    End Property

    Private _FeatureTacticTypeCode As FeatureTacticTypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("FeatureTacticTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FeatureTacticTypeCode As FeatureTacticTypeCodeType
        Get
            Return Me._FeatureTacticTypeCode
        End Get
        Set
            Me._FeatureTacticTypeCode = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as the three codes above: an optional basic-components element whose backing
    ''' field starts as Nothing.
    ''' </summary>
    Private _TradeItemPackingLabelingTypeCode As TradeItemPackingLabelingTypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("TradeItemPackingLabelingTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TradeItemPackingLabelingTypeCode As TradeItemPackingLabelingTypeCodeType
        Get
            Return Me._TradeItemPackingLabelingTypeCode
        End Get
        Set
            Me._TradeItemPackingLabelingTypeCode = value
        End Set
    End Property
End Class
