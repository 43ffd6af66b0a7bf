' Maps a UBL procurement project, its requested tender total and a procurement project lot onto
' classes that System.Xml.Serialization.XmlSerializer reads and writes. A lot holds a
' ProcurementProjectType, which in turn holds a RequestedTenderTotalType, so serializing a lot
' walks down through all three classes. Single-valued children are plain auto-properties left as
' Nothing until set. Repeating children are Collection(Of T) properties with private setters, and
' the constructors fill them with empty collections. The serializer adds read items to those
' existing collections through the getters, and the XxxSpecified properties read their Count to
' decide whether the elements are written at all.
Option Strict On
Option Explicit On

Imports System.Collections.ObjectModel

''' <summary>
''' XmlType and XmlRoot both use the CommonAggregateComponents-2 namespace, so the class can be the
''' document root as a ProcurementProject element as well as a nested element of that type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ProcurementProjectType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ProcurementProject", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class ProcurementProjectType

    ''' <summary>
    ''' Single-valued children such as this one stay Nothing until assigned, and the serializer then
    ''' omits the element rather than writing an empty one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Id() As IdType

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _name As Collection(Of NameType)

    ''' <summary>
    ''' Required is a DataAnnotations check that, for a non-string value, fails only on Nothing;
    ''' since the constructor always assigns this collection, it passes even with zero names.
    ''' XmlSerializer does not act on the attribute and writes no Name element for an empty
    ''' collection.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("Name", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Name As Collection(Of NameType)
        Get
            Return _name
        End Get
        Private Set
            _name = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _description As Collection(Of DescriptionType)

    <System.Xml.Serialization.XmlElementAttribute("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Description As Collection(Of DescriptionType)
        Get
            Return _description
        End Get
        Private Set
            _description = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer consults a public Boolean named after a member plus Specified to decide
    ''' whether to write that member; here it is true only when at least one description is present.
    ''' Being read-only, it cannot be set during deserialization and is always derived from the
    ''' collection.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Description.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ProcurementTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property ProcurementTypeCode() As ProcurementTypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("ProcurementSubTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property ProcurementSubTypeCode() As ProcurementSubTypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("QualityControlCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property QualityControlCode() As QualityControlCodeType

    <System.Xml.Serialization.XmlElementAttribute("RequiredFeeAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property RequiredFeeAmount() As RequiredFeeAmountType

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _feeDescription As Collection(Of FeeDescriptionType)

    <System.Xml.Serialization.XmlElementAttribute("FeeDescription", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property FeeDescription As Collection(Of FeeDescriptionType)
        Get
            Return _feeDescription
        End Get
        Private Set
            _feeDescription = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property FeeDescriptionSpecified() As Boolean
        Get
            Return FeeDescription.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("RequestedDeliveryDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property RequestedDeliveryDate() As RequestedDeliveryDateType

    <System.Xml.Serialization.XmlElementAttribute("EstimatedOverallContractQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property EstimatedOverallContractQuantity() As EstimatedOverallContractQuantityType

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _note As Collection(Of NoteType)

    <System.Xml.Serialization.XmlElementAttribute("Note", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Note As Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set
            _note = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            Return Note.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Without a Namespace argument the element takes the class's own CommonAggregateComponents-2
    ''' namespace, unlike the CommonBasicComponents-2 elements above.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RequestedTenderTotal")>  _
    Public Property RequestedTenderTotal() As RequestedTenderTotalType

    ''' <summary>
    ''' Main and additional classifications share CommodityClassificationType and differ only by
    ''' element name: one optional single element here, a repeating list below.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MainCommodityClassification")>  _
    Public Property MainCommodityClassification() As CommodityClassificationType

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _additionalCommodityClassification As Collection(Of CommodityClassificationType)

    <System.Xml.Serialization.XmlElementAttribute("AdditionalCommodityClassification")>  _
    Public Property AdditionalCommodityClassification As Collection(Of CommodityClassificationType)
        Get
            Return _additionalCommodityClassification
        End Get
        Private Set
            _additionalCommodityClassification = value
        End Set
    End Property

    ''' <summary>
    ''' With two classifications in the list this returns True and both are written as
    ''' AdditionalCommodityClassification elements; with none, no element appears.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property AdditionalCommodityClassificationSpecified() As Boolean
        Get
            Return Me.AdditionalCommodityClassification.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _realizedLocation As Collection(Of LocationType)

    <System.Xml.Serialization.XmlElementAttribute("RealizedLocation")>  _
    Public Property RealizedLocation As Collection(Of LocationType)
        Get
            Return _realizedLocation
        End Get
        Private Set
            _realizedLocation = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property RealizedLocationSpecified() As Boolean
        Get
            Return Me.RealizedLocation.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PlannedPeriod")>  _
    Public Property PlannedPeriod() As PeriodType

    <System.Xml.Serialization.XmlElementAttribute("ContractExtension")>  _
    Public Property ContractExtension() As ContractExtensionType

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _requestForTenderLine As Collection(Of RequestForTenderLineType)

    <System.Xml.Serialization.XmlElementAttribute("RequestForTenderLine")>  _
    Public Property RequestForTenderLine As Collection(Of RequestForTenderLineType)
        Get
            Return _requestForTenderLine
        End Get
        Private Set
            _requestForTenderLine = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property RequestForTenderLineSpecified() As Boolean
        Get
            Return Me.RequestForTenderLine.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Each collection must exist before use: the Specified getters call Count, which would throw
    ''' NullReferenceException on Nothing. The serializer also fills these collections through their
    ''' getters because the setters are private.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' Assigned through the private setters, so callers can change a collection's contents but
        ' cannot replace it or set it to Nothing.
        Me.Name = New Collection(Of NameType)()
        Me.Description = New Collection(Of DescriptionType)()
        Me.FeeDescription = New Collection(Of FeeDescriptionType)()
        Me.Note = New Collection(Of NoteType)()
        Me.AdditionalCommodityClassification = New Collection(Of CommodityClassificationType)()
        Me.RealizedLocation = New Collection(Of LocationType)()
        Me.RequestForTenderLine = New Collection(Of RequestForTenderLineType)()
    End Sub
End Class

''' <summary>
''' Nested under ProcurementProjectType.RequestedTenderTotal; the XmlRoot attribute also lets it be
''' serialized on its own as a RequestedTenderTotal document.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequestedTenderTotalType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequestedTenderTotal", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class RequestedTenderTotalType

    ''' <summary>
    ''' Each amount is stored and serialized as given; this class enforces no relation between the
    ''' estimated, total, minimum and maximum amounts.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("EstimatedOverallContractAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property EstimatedOverallContractAmount() As EstimatedOverallContractAmountType

    <System.Xml.Serialization.XmlElementAttribute("TotalAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TotalAmount() As TotalAmountType

    <System.Xml.Serialization.XmlElementAttribute("TaxIncludedIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TaxIncludedIndicator() As TaxIncludedIndicatorType

    <System.Xml.Serialization.XmlElementAttribute("MinimumAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property MinimumAmount() As MinimumAmountType

    <System.Xml.Serialization.XmlElementAttribute("MaximumAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property MaximumAmount() As MaximumAmountType

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _monetaryScope As Collection(Of MonetaryScopeType)

    <System.Xml.Serialization.XmlElementAttribute("MonetaryScope", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property MonetaryScope As Collection(Of MonetaryScopeType)
        Get
            Return _monetaryScope
        End Get
        Private Set
            _monetaryScope = value
        End Set
    End Property

    ''' <summary>
    ''' True only when the list holds at least one scope, so an empty list produces no MonetaryScope
    ''' elements.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property MonetaryScopeSpecified As Boolean
        Get
            Return Me.MonetaryScope.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Writes the backing fields directly, which has the same effect as the private setters used in
    ''' ProcurementProjectType. Both collections of this class are created here, so their Specified
    ''' getters can call Count safely.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._monetaryScope = New Collection(Of MonetaryScopeType)()
        Me._applicableTaxCategory = New Collection(Of TaxCategoryType)()
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("AverageSubsequentContractAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property AverageSubsequentContractAmount() As AverageSubsequentContractAmountType

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _applicableTaxCategory As Collection(Of TaxCategoryType)

    ''' <summary>
    ''' Like the other element names given without a namespace, ApplicableTaxCategory is written in
    ''' this class's aggregate-components namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ApplicableTaxCategory")> _
    Public Property ApplicableTaxCategory() As Collection(Of TaxCategoryType)
        Get
            Return _applicableTaxCategory
        End Get
        Private Set
            _applicableTaxCategory = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property ApplicableTaxCategorySpecified As Boolean
        Get
            Return Me.ApplicableTaxCategory.Count <> 0
        End Get
    End Property
End Class

''' <summary>
''' XmlInclude registers InterestedProcurementProjectLot and ProcurementProjectLot with the
''' serializer, so objects of those types placed where this type is expected can be written and read
''' back, told apart by an xsi:type attribute. No XmlRoot is given, so the class carries no root
''' element name of its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ProcurementProjectLotType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InterestedProcurementProjectLot)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProcurementProjectLot))>  _
Public Class ProcurementProjectLotType

    ''' <summary>
    ''' Required makes the lot identifier mandatory for DataAnnotations validation, which fails
    ''' while Id is Nothing; nothing sets it at construction, so a new lot fails that check until an
    ''' Id is assigned.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Id() As IdType

    <System.Xml.Serialization.XmlElementAttribute("TenderingTerms")>  _
    Public Property TenderingTerms() As TenderingTermsType

    ''' <summary>
    ''' Links a lot to a full ProcurementProjectType, which is how the project's tender total,
    ''' classifications and tender lines reach the XML under a lot.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ProcurementProject")>  _
    Public Property ProcurementProject() As ProcurementProjectType
End Class
