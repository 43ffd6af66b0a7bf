' ItemComparisonType pairs an optional price amount with an optional quantity for XmlSerializer,
' both in the CommonBasicComponents-2 namespace. The properties only store references, so one left
' unset is Nothing and produces no element.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Item Comparison
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute(), DebuggerStepThroughAttribute, DesignerCategoryAttribute("code"),
  XmlTypeAttribute("ItemComparisonType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), XmlRootAttribute("ItemComparison", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ItemComparisonType
    Inherits System.Object

#Region "private"
    Private _PriceAmount As PriceAmountType
    Private _Quantity As QuantityType
#End Region

    ''' <summary>
    ''' Nothing is initialised, so a new comparison serializes as an empty ItemComparison element
    ''' until a price or quantity is set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("PriceAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PriceAmount() As PriceAmountType
        Get
            Return _PriceAmount
        End Get
        Set(value As PriceAmountType)
            _PriceAmount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity() As QuantityType
        Get
            Return _Quantity
        End Get
        Set(value As QuantityType)
            _Quantity = value
        End Set
    End Property

End Class
