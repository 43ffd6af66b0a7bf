' Models the UBL ConsumptionAverage aggregate for XmlSerializer: one AverageAmount child and a
' list of Description children, both in the CommonBasicComponents namespace. The constructor
' creates the Description collection and its setter is private, so callers and the deserializer
' add items to that collection instead of replacing it.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Xml.Serialization

'''<remarks/>
<Serializable>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlType("ConsumptionAverageType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRoot("ConsumptionAverage", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
Public Class ConsumptionAverageType

    Private _AverageAmount As AverageAmountType

    <XmlIgnore()>
    Private _description As Collection(Of DescriptionType)

    '''<remarks/>
    <XmlElement("AverageAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AverageAmount() As AverageAmountType
        Get
            Return Me._AverageAmount
        End Get
        Set(ByVal value As AverageAmountType)
            ' Assigning Nothing is allowed; XmlSerializer then omits the AverageAmount element.
            Me._AverageAmount = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(ByVal value As Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            ' XmlSerializer reads this companion flag to decide whether to write Description: zero
            ' items gives False and nothing is written, while two items give True and two
            ' Description elements.
            Return Me.Description.Count <> 0
        End Get
    End Property

    Public Sub New()
        Me._description = New Collection(Of DescriptionType)
    End Sub
End Class
