Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
'''  Additional information about the prices used. The information may relate to the supplier&apos;s response or to an existing agreement between the customer and supplier.  The pricing information has rules for validity period, pricing and surcharges, restrictions and other conditions. A number of specific pricing terms can be given to reflect this information.
''' </summary>
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<DesignerCategory("code")>
<DebuggerStepThrough()>
<XmlType("PriceExtensionType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlInclude(GetType(ItemPriceExtension))>
<XmlInclude(GetType(PriceExtension))>
Public Class PriceExtensionType

    '''<remarks/>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement("Amount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Amount As AmountType

    <XmlIgnore>
    Private _taxTotal As Collections.ObjectModel.Collection(Of TaxTotalType)

    '''<remarks/>
    <XmlElement("TaxTotal")>
    Public Property TaxTotal As Collections.ObjectModel.Collection(Of TaxTotalType)
        Get
            Return _taxTotal
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of TaxTotalType))
            _taxTotal = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore>
    Public ReadOnly Property TaxTotalSpecified As Boolean
        Get
            ' When this is False, no TaxTotal element is written, so an empty list leaves the
            ' output without tax totals.
            Return Me.TaxTotal.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creating the list here keeps TaxTotal non-null. TaxTotalSpecified and deserialization
    ''' through the getter depend on that.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._taxTotal = New Collections.ObjectModel.Collection(Of TaxTotalType)()
    End Sub

End Class
