' Describes, for XmlSerializer, a response to an awarding criterion in the UBL aggregate
' namespace. It carries identifiers, two description lists, a quantity, an amount and a list of
' nested responses of this same type, so responses form a tree of any depth. The class declares no
' root element of its own and registers two further types through XmlInclude, so the serializer
' can write and read them where this type is expected. As in the other list-bearing types, the
' constructor creates every collection, and the Specified flags keep empty lists out of the
' output.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable>
<DebuggerStepThroughAttribute>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(TypeName:="AwardingCriterionResponseType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlIncludeAttribute(GetType(SubordinateAwardingCriterionResponse))>
<XmlIncludeAttribute(GetType(AwardingCriterionResponse))>
Public Class AwardingCriterionResponseType

    ''' <summary>
    ''' Id, AwardingCriterionId, Quantity and Amount are single optional elements, and each is
    ''' omitted from the XML while Nothing.
    ''' </summary>
    Private _Id As IdType

    ' Identifier for awarding criteria for which a response is provided.
    Private _AwardingCriterionId As AwardingCriterionIdType

    <XmlIgnore>
    Private _awardingCriterionDescription As Collections.ObjectModel.Collection(Of AwardingCriterionDescriptionType)

    <XmlIgnore>
    Private _description As Collections.ObjectModel.Collection(Of DescriptionType)

    ' Un numero espresso come quantità.
    Private _Quantity As QuantityType

    ' Un importo espresso in denaro ovvero, valuta. La valuta dell'importo espresso è specificata in un attributo del Tipo campo.
    Private _Amount As AmountType

    <XmlIgnore>
    Private _subordinateAwardingCriterionResponse As Collections.ObjectModel.Collection(Of AwardingCriterionResponseType)

    <XmlElement("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = value
        End Set
    End Property

    <XmlElement("AwardingCriterionID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AwardingCriterionId() As AwardingCriterionIdType
        Get
            Return Me._AwardingCriterionId
        End Get
        Set(ByVal value As AwardingCriterionIdType)
            Me._AwardingCriterionId = value
        End Set
    End Property

    <XmlElement("AwardingCriterionDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AwardingCriterionDescription() As Collections.ObjectModel.Collection(Of AwardingCriterionDescriptionType)
        Get
            Return Me._awardingCriterionDescription
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of AwardingCriterionDescriptionType))
            Me._awardingCriterionDescription = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property AwardingCriterionDescriptionSpecified() As Boolean
        Get
            Return AwardingCriterionDescription.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates all three lists, including the nested-response list. Without this, the Specified
    ''' getters and the deserialization of repeated elements would meet a Nothing collection.
    ''' </summary>
    Public Sub New()
        Me._awardingCriterionDescription = New Collections.ObjectModel.Collection(Of AwardingCriterionDescriptionType)()
        Me._description = New Collections.ObjectModel.Collection(Of DescriptionType)()
        ' Each nested response builds its own empty child list in its own constructor, so the tree
        ' ends at any response whose list stays empty.
        Me._subordinateAwardingCriterionResponse = New Collections.ObjectModel.Collection(Of AwardingCriterionResponseType)()
    End Sub

    <XmlElement("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Description.Count <> 0
        End Get
    End Property

    <XmlElement("Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity() As QuantityType
        Get
            Return Me._Quantity
        End Get
        Set(ByVal value As QuantityType)
            Me._Quantity = value
        End Set
    End Property

    ''' <summary>
    ''' Amount and Quantity are independent of each other, so either, both or neither may appear.
    ''' </summary>
    <XmlElement("Amount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Amount() As AmountType
        Get
            Return Me._Amount
        End Get
        Set(ByVal value As AmountType)
            Me._Amount = value
        End Set
    End Property

    ''' <summary>
    ''' No namespace is given here, so the nested elements take this type's aggregate namespace,
    ''' unlike the sibling basic components, which name CommonBasicComponents.
    ''' </summary>
    <XmlElement("SubordinateAwardingCriterionResponse")>
    Public Property SubordinateAwardingCriterionResponse() As Collections.ObjectModel.Collection(Of AwardingCriterionResponseType)
        Get
            Return Me._subordinateAwardingCriterionResponse
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of AwardingCriterionResponseType))
            Me._subordinateAwardingCriterionResponse = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property SubordinateAwardingCriterionResponseSpecified() As Boolean
        Get
            ' Example: a response with two sub-responses, where one of them has a further response
            ' beneath it, returns True here. The serializer writes two
            ' SubordinateAwardingCriterionResponse elements and repeats this check inside each.
            ' Only the sub-response that has a child writes a further nested element.
            Return Me.SubordinateAwardingCriterionResponse.Count <> 0
        End Get
    End Property
End Class
