''' <summary>
''' Information about forecast demand quantities.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("ForecastLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("ForecastLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ForecastLineType

    ''' <summary>
    ''' Backing store for Note. It is created in the constructor and is replaced only through the
    ''' private setter, so outside code adds notes to this one collection rather than assigning a
    ''' new one.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As System.Collections.ObjectModel.Collection(Of NoteType)

    ''' <summary>
    ''' The Required check applies only when the object is run through DataAnnotations validation,
    ''' where a null Id fails. AllowEmptyStrings has no effect because IdType is not a string, and
    ''' XmlSerializer does not enforce the attribute.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType

    ''' <summary>
    ''' Each NoteType in the collection becomes one repeated Note element. XmlSerializer cannot call
    ''' the private setter, so on deserialization it reads the getter and adds each parsed note to
    ''' the existing collection.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note As System.Collections.ObjectModel.Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of NoteType))
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer looks for a Boolean named after a member plus Specified and omits that member
    ''' when it is False. For example, a new line has Count 0 and writes no Note element, while two
    ''' added notes give True and two Note elements.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            ' Note is read without a null check, so the collection must never be null; the
            ' constructor ensures this.
            Return Note.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates the note collection before any property is read. NoteSpecified depends on it, and so
    ''' does the serializer's fill-in-place deserialization.
    ''' </summary>
    Public Sub New()
        _note = New System.Collections.ObjectModel.Collection(Of NoteType)()
    End Sub

    ''' <summary>
    ''' A single optional element with no Specified companion, so a null value is simply not
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FrozenDocumentIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FrozenDocumentIndicator As FrozenDocumentIndicatorType

    ''' <summary>
    ''' Required only for validation, like Id. If it is left null, the serializer leaves the element
    ''' out and does not report an error.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("ForecastTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ForecastTypeCode As ForecastTypeCodeType

    ''' <summary>
    ''' No Namespace is given, so the element takes the CommonAggregateComponents namespace of this
    ''' class's XmlType, unlike the basic-component elements above.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ForecastPeriod")>
    Public Property ForecastPeriod As PeriodType

    ''' <summary>
    ''' SalesItem is also in the aggregate namespace. It follows ForecastPeriod in the output
    ''' because the serializer emits elements in member declaration order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SalesItem")>
    Public Property SalesItem As SalesItemType

End Class

''' <summary>
'''Details on the changes since the previously issued forecast.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("ForecastRevisionLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("ForecastRevisionLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ForecastRevisionLineType

    ''' <summary>
    ''' Note storage. It is created in the constructor together with the description list, so
    ''' neither Specified property reads a null collection.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As System.Collections.ObjectModel.Collection(Of NoteType)

    ''' <summary>
    ''' Backing list for Description, which is a repeated element separate from Note even though
    ''' both hold text.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As System.Collections.ObjectModel.Collection(Of DescriptionType)

    ''' <summary>
    ''' Identifies this revision line itself, while RevisedForecastLineId below points to the line
    ''' being revised.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType

    <System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note As System.Collections.ObjectModel.Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of NoteType))
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True once at least one note is present. An empty list therefore produces no Note
    ''' element at all, not an empty one.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both collections must exist before serialization or validation touches them. Without either
    ''' line, the matching Specified getter would throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        _note = New System.Collections.ObjectModel.Collection(Of NoteType)()
        _description = New System.Collections.ObjectModel.Collection(Of DescriptionType)()
    End Sub

    ''' <summary>
    ''' Repeated Description elements are written after the Note elements because of declaration
    ''' order; the constructor placed between them does not affect this.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description As System.Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return _description
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of DescriptionType))
            _description = value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same Specified rule: a count of 1 or more writes the elements, and a count of 0
    ''' omits them.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Together with SourceForecastIssueDate and SourceForecastIssueTime, this Required member
    ''' identifies the earlier forecast line. Validation reports each of the three that is null.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("RevisedForecastLineID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RevisedForecastLineId As RevisedForecastLineIdType

    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("SourceForecastIssueDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SourceForecastIssueDate As SourceForecastIssueDateType

    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("SourceForecastIssueTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SourceForecastIssueTime As SourceForecastIssueTimeType

    ''' <summary>
    ''' Optional code; when it is null, no AdjustmentReasonCode element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdjustmentReasonCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AdjustmentReasonCode As AdjustmentReasonCodeType

    ''' <summary>
    ''' Written in the aggregate namespace because no Namespace is set, as with SalesItem below.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ForecastPeriod")>
    Public Property ForecastPeriod As PeriodType

    <System.Xml.Serialization.XmlElementAttribute("SalesItem")>
    Public Property SalesItem As SalesItemType

End Class

''' <summary>
'''A framework agreement between the parties for the purchase of resources.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("FrameworkAgreementType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("FrameworkAgreement", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class FrameworkAgreementType

    ''' <summary>
    ''' This class keeps three repeated members, and each has a private backing collection created
    ''' in the constructor and exposed through a property with a private setter.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _justification As System.Collections.ObjectModel.Collection(Of JustificationType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _frequency As System.Collections.ObjectModel.Collection(Of FrequencyType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _subsequentProcessTenderRequirement As System.Collections.ObjectModel.Collection(Of TenderRequirementType)

    ''' <summary>
    ''' The expected and maximum operator counts are independent optional elements. Nothing in this
    ''' class checks that the expected value is at or below the maximum.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ExpectedOperatorQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ExpectedOperatorQuantity As ExpectedOperatorQuantityType

    <System.Xml.Serialization.XmlElementAttribute("MaximumOperatorQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MaximumOperatorQuantity As MaximumOperatorQuantityType

    ''' <summary>
    ''' Each JustificationType item becomes its own Justification element in the basic-components
    ''' namespace, written after the two quantities.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Justification", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Justification As System.Collections.ObjectModel.Collection(Of JustificationType)
        Get
            Return _justification
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of JustificationType))
            _justification = value
        End Set
    End Property

    ''' <summary>
    ''' False for an empty list, so an agreement without justifications writes no Justification
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property JustificationSpecified As Boolean
        Get
            Return Me.Justification.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates all three collections. Each Specified getter calls Count on its collection, so a
    ''' missing line here would surface as a NullReferenceException during serialization.
    ''' </summary>
    Public Sub New()
        _justification = New System.Collections.ObjectModel.Collection(Of JustificationType)()
        _frequency = New System.Collections.ObjectModel.Collection(Of FrequencyType)()
        _subsequentProcessTenderRequirement = New System.Collections.ObjectModel.Collection(Of TenderRequirementType)()
    End Sub

    ''' <summary>
    ''' Repeated Frequency elements are filled in place on deserialization, in the same way as
    ''' Justification.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Frequency", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Frequency As System.Collections.ObjectModel.Collection(Of FrequencyType)
        Get
            Return _frequency
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of FrequencyType))
            _frequency = value
        End Set
    End Property

    ''' <summary>
    ''' For example, after one Frequency item is added, Count is 1, this returns True, and one
    ''' Frequency element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property FrequencySpecified As Boolean
        Get
            Return Me.Frequency.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' A single optional period in the aggregate namespace, written between the Frequency elements
    ''' and the tender requirements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DurationPeriod")>
    Public Property DurationPeriod As PeriodType

    ''' <summary>
    ''' Items may be TenderRequirementType or any subclass named by XmlInclude on that class. The
    ''' serializer writes such items with an xsi:type attribute so that they read back as the same
    ''' subclass.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SubsequentProcessTenderRequirement")>
    Public Property SubsequentProcessTenderRequirement As System.Collections.ObjectModel.Collection(Of TenderRequirementType)
        Get
            Return _subsequentProcessTenderRequirement
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of TenderRequirementType))
            _subsequentProcessTenderRequirement = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False while no requirement has been added, so the SubsequentProcessTenderRequirement
    ''' element is then omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property SubsequentProcessTenderRequirementSpecified As Boolean
        Get
            Return Me.SubsequentProcessTenderRequirement.Count <> 0
        End Get
    End Property

End Class

''' <summary>
'''Details about a requirement to be met in a subsequent process.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("TenderRequirementType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentTenderRequirement)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SubsequentProcessTenderRequirement)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TenderRequirement))>
Public Class TenderRequirementType

    ''' <summary>
    ''' Description storage. Subclasses listed in XmlInclude inherit it, and the constructor below
    ''' creates it for them as well.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As System.Collections.ObjectModel.Collection(Of DescriptionType)

    ''' <summary>
    ''' Name is the only member here marked Required, so DataAnnotations validation fails when it is
    ''' null.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("Name", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name As NameType

    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description As System.Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return _description
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of DescriptionType))
            _description = value
        End Set
    End Property

    ''' <summary>
    ''' True only when at least one description exists, which keeps empty lists out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Also runs for every subclass, because a derived constructor calls this one first, so
    ''' subclasses need not create the collection themselves.
    ''' </summary>
    Public Sub New()
        _description = New System.Collections.ObjectModel.Collection(Of DescriptionType)()
    End Sub

    ''' <summary>
    ''' An optional reference with no Namespace set, so it is written in the aggregate namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TemplateDocumentReference")>
    Public Property TemplateDocumentReference As DocumentReferenceType

End Class

''' <summary>
'''Information about the items to be returned.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("InstructionForReturnsLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("InstructionForReturnsLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class InstructionForReturnsLineType

    ''' <summary>
    ''' Note storage, created in the constructor so that NoteSpecified can read Count safely.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As System.Collections.ObjectModel.Collection(Of NoteType)

    ''' <summary>
    ''' Required ID of the return line; validation fails on null, but serialization simply omits it.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType

    <System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note As System.Collections.ObjectModel.Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of NoteType))
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' With zero notes this returns False, and the line is written without any Note element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property

    Public Sub New()
        _note = New System.Collections.ObjectModel.Collection(Of NoteType)()
    End Sub

    ''' <summary>
    ''' The quantity to return is Required, so a line without a Quantity fails DataAnnotations
    ''' validation.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity As QuantityType

    ''' <summary>
    ''' Optional party, placed between the basic-component Quantity and the aggregate Item in
    ''' element order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ManufacturerParty")>
    Public Property ManufacturerParty As PartyType

    ''' <summary>
    ''' The returned item is Required and is written in the aggregate namespace because no Namespace
    ''' is given.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("Item")>
    Public Property Item As ItemType

End Class

''' <summary>
''' Maps one inventory report line to XML. ID, Quantity and Item are marked Required, notes repeat,
''' and the value, availability and location elements are optional.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("InventoryReportLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("InventoryReportLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class InventoryReportLineType

    ''' <summary>
    ''' Backing collection for Note, created in the constructor and never replaced from outside.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As System.Collections.ObjectModel.Collection(Of NoteType)

    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType

    <System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note As System.Collections.ObjectModel.Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of NoteType))
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' Omits the Note elements whenever the collection is empty, and otherwise writes one element
    ''' per note.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property

    Public Sub New()
        _note = New System.Collections.ObjectModel.Collection(Of NoteType)()
    End Sub

    ''' <summary>
    ''' Required like ID and Item. The three Required members are checked only by validation, not by
    ''' the serializer.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity As QuantityType

    ''' <summary>
    ''' An optional amount; a null value writes no InventoryValueAmount element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InventoryValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property InventoryValueAmount As InventoryValueAmountType

    ''' <summary>
    ''' The availability date and status code below are separate optional elements, and nothing here
    ''' requires one when the other is set.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AvailabilityDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AvailabilityDate As AvailabilityDateType

    <System.Xml.Serialization.XmlElementAttribute("AvailabilityStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AvailabilityStatusCode As AvailabilityStatusCodeType

    ''' <summary>
    ''' A Required item element written in the aggregate namespace, as no Namespace is given.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("Item")>
    Public Property Item As ItemType

    ''' <summary>
    ''' An optional location and the last element of the line, because the serializer follows
    ''' declaration order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InventoryLocation")>
    Public Property InventoryLocation As LocationType

End Class
