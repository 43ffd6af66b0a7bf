' Maps the UBL AppealTerms aggregate to and from XML through XmlSerializer. The class-level
' attributes fix its type name, root element name and aggregate namespace, and each public
' property becomes one child element. Description is a list held in a collection that the
' constructor creates and that has no public setter, so both callers and the serializer fill it by
' adding to the existing instance. DescriptionSpecified tells the serializer whether to write that
' list at all. PresentationPeriod and the three party properties are single optional children that
' are left out of the output while Nothing.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable>
<DebuggerStepThroughAttribute>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(TypeName:="AppealTermsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRootAttribute(ElementName:="AppealTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class AppealTermsType
    <XmlIgnore>
    Private _description As Collections.ObjectModel.Collection(Of DescriptionType)
    Private _PresentationPeriod As PeriodType
    Private _AppealInformationParty As PartyType
    Private _AppealReceiverParty As PartyType
    Private _MediationParty As PartyType

    ''' <summary>
    ''' Basic components such as Description name the CommonBasicComponents namespace explicitly.
    ''' The aggregate children below give no namespace, so they take the class's aggregate
    ''' namespace.
    ''' </summary>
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
            ' XmlSerializer reads this through the Specified naming convention. With two
            ' descriptions the count is 2, this returns True, and two Description elements are
            ' written. With none it returns False and nothing is written. It relies on the
            ' constructor having created the collection.
            Return Description.Count <> 0
        End Get
    End Property

    Public Sub New()
        ' This must run before any Specified check or deserialization. Because the setter is
        ' private, the serializer can only add to this instance, and a Nothing collection would
        ' fail in both places.
        Me._description = New Collections.ObjectModel.Collection(Of DescriptionType)()
    End Sub

    <XmlElement("PresentationPeriod")>
    Public Property PresentationPeriod() As PeriodType
        Get
            Return Me._PresentationPeriod
        End Get
        Set(ByVal value As PeriodType)
            Me._PresentationPeriod = value
        End Set
    End Property

    <XmlElement("AppealInformationParty")>
    Public Property AppealInformationParty() As PartyType
        Get
            Return Me._AppealInformationParty
        End Get
        Set(ByVal value As PartyType)
            Me._AppealInformationParty = value
        End Set
    End Property

    <XmlElement("AppealReceiverParty")>
    Public Property AppealReceiverParty() As PartyType
        Get
            Return Me._AppealReceiverParty
        End Get
        Set(ByVal value As PartyType)
            Me._AppealReceiverParty = value
        End Set
    End Property

    <XmlElement("MediationParty")>
    Public Property MediationParty() As PartyType
        Get
            Return Me._MediationParty
        End Get
        Set(ByVal value As PartyType)
            Me._MediationParty = value
        End Set
    End Property
End Class
