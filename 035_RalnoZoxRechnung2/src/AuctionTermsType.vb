' Maps the UBL AuctionTerms aggregate for XmlSerializer, with an optional indicator and a URI as
' single children and five repeatable description lists between them. Each list is created once in
' the constructor and has only a private setter. Each is paired with a read-only Specified flag
' that is True only when the list holds items, so empty lists produce no elements. Callers
' populate the lists by adding to the collections returned by the getters, which is also how the
' serializer fills them when reading.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable>
<DebuggerStepThroughAttribute>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(TypeName:="AuctionTermsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRootAttribute(ElementName:="AuctionTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class AuctionTermsType
    ''' <summary>
    ''' The single-valued backing fields stay Nothing until they are set, while the collection
    ''' fields are always filled by the constructor.
    ''' </summary>
    Private _AuctionConstraintIndicator As AuctionConstraintIndicatorType
    <XmlIgnore>
    Private _justificationDescription As Collections.ObjectModel.Collection(Of JustificationDescriptionType)
    <XmlIgnore>
    Private _description As Collections.ObjectModel.Collection(Of DescriptionType)
    <XmlIgnore>
    Private _processDescription As Collections.ObjectModel.Collection(Of ProcessDescriptionType)
    <XmlIgnore>
    Private _conditionsDescription As Collections.ObjectModel.Collection(Of ConditionsDescriptionType)
    <XmlIgnore>
    Private _electronicDeviceDescription As Collections.ObjectModel.Collection(Of ElectronicDeviceDescriptionType)
    Private _AuctionUri As AuctionUriType

    ''' <summary>
    ''' No element here carries an Order, so output order follows the property order that reflection
    ''' reports, which in practice is declaration order. Moving properties can therefore reorder the
    ''' elements against the schema sequence. A Nothing indicator is omitted.
    ''' </summary>
    <XmlElement("AuctionConstraintIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AuctionConstraintIndicator() As AuctionConstraintIndicatorType
        Get
            Return Me._AuctionConstraintIndicator
        End Get
        Set(ByVal value As AuctionConstraintIndicatorType)
            Me._AuctionConstraintIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' That AuctionTerms contains justification  
    '''  description for the auction constraints.
    ''' </summary>
    <XmlElement("JustificationDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property JustificationDescription() As Collections.ObjectModel.Collection(Of JustificationDescriptionType)
        Get
            Return Me._justificationDescription
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of JustificationDescriptionType))
            Me._justificationDescription = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property JustificationDescriptionSpecified() As Boolean
        Get
            ' Example: adding one justification gives Count 1, so this returns True and one
            ' JustificationDescription element is written. An empty list returns False and the
            ' element is skipped.
            Return JustificationDescription.Count <> 0
        End Get
    End Property

    Public Sub New()
        ' All five lists are created here because their setters are private. Neither callers nor
        ' XmlSerializer can replace them, so deserialization adds each repeated element to these
        ' instances, and every Specified getter can count without a null check.
        Me._justificationDescription = New Collections.ObjectModel.Collection(Of JustificationDescriptionType)()
        Me._description = New Collections.ObjectModel.Collection(Of DescriptionType)()
        Me._processDescription = New Collections.ObjectModel.Collection(Of ProcessDescriptionType)()
        Me._conditionsDescription = New Collections.ObjectModel.Collection(Of ConditionsDescriptionType)()
        Me._electronicDeviceDescription = New Collections.ObjectModel.Collection(Of ElectronicDeviceDescriptionType)()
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
            ' This uses the same count test as the other Specified flags. Each of the five lists
            ' decides independently whether its elements appear.
            Return Description.Count <> 0
        End Get
    End Property

    <XmlElement("ProcessDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ProcessDescription() As Collections.ObjectModel.Collection(Of ProcessDescriptionType)
        Get
            Return Me._processDescription
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of ProcessDescriptionType))
            Me._processDescription = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property ProcessDescriptionSpecified() As Boolean
        Get
            Return ProcessDescription.Count <> 0
        End Get
    End Property

    <XmlElement("ConditionsDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ConditionsDescription() As Collections.ObjectModel.Collection(Of ConditionsDescriptionType)
        Get
            Return Me._conditionsDescription
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of ConditionsDescriptionType))
            Me._conditionsDescription = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property ConditionsDescriptionSpecified() As Boolean
        Get
            Return ConditionsDescription.Count <> 0
        End Get
    End Property

    <XmlElement("ElectronicDeviceDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ElectronicDeviceDescription() As Collections.ObjectModel.Collection(Of ElectronicDeviceDescriptionType)
        Get
            Return Me._electronicDeviceDescription
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of ElectronicDeviceDescriptionType))
            Me._electronicDeviceDescription = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property ElectronicDeviceDescriptionSpecified() As Boolean
        Get
            ' Zero items means no ElectronicDeviceDescription elements at all, rather than an
            ' empty element.
            Return ElectronicDeviceDescription.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The property is named AuctionUri, but this attribute fixes the XML element name as
    ''' AuctionURI. Renaming the property leaves the output unchanged, while changing this string
    ''' changes it.
    ''' </summary>
    <XmlElement("AuctionURI", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AuctionUri() As AuctionUriType
        Get
            Return Me._AuctionUri
        End Get
        Set(ByVal value As AuctionUriType)
            Me._AuctionUri = value
        End Set
    End Property
End Class
