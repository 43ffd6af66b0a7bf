' CataloguePricingUpdateLineType is an XmlSerializer data class for a UBL catalogue pricing update
' line. It holds an ID, two optional party references and a list of required item location
' quantities. Properties only read or write fields. The list is created in the constructor,
' exposed through a private setter and paired with a Specified flag, so an empty list writes no
' elements.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute, DebuggerStepThroughAttribute, DesignerCategoryAttribute("code"),
XmlTypeAttribute("CataloguePricingUpdateLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), XmlRootAttribute("CataloguePricingUpdateLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class CataloguePricingUpdateLineType
    Inherits System.Object

#Region "private"

    ''' <summary>
    ''' The single-valued fields start as Nothing. Only the collection is created by the
    ''' constructor.
    ''' </summary>
    Private _Id As IdType
    Private _ContractorCustomerParty As CustomerPartyType
    Private _SellerSupplierParty As SupplierPartyType
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _requiredItemLocationQuantity As Collection(Of ItemLocationQuantityType)

#End Region


    ''' <remarks>Cardinality Mandatory 1</remarks>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    <Required(AllowEmptyStrings:=True)>
    Public Property Id() As IdType
        Get
            ' Required on this property is checked only by DataAnnotations validation.
            ' XmlSerializer writes or reads the ID without regard to it.
            Return _Id
        End Get
        Set(value As IdType)
            _Id = value
        End Set
    End Property

    ''' <summary>
    ''' Contractor Customer Party
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContractorCustomerParty")>
    Public Property ContractorCustomerParty() As CustomerPartyType
        Get
            Return _ContractorCustomerParty
        End Get
        Set(value As CustomerPartyType)
            _ContractorCustomerParty = value
        End Set
    End Property

    ''' <summary>
    ''' Seller Supplier Party
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SellerSupplierParty")>
    Public Property SellerSupplierParty() As SupplierPartyType
        Get
            Return _SellerSupplierParty
        End Get
        Set(value As SupplierPartyType)
            _SellerSupplierParty = value
        End Set
    End Property

    ''' <summary>
    ''' Groups together the different aspects of information about the Location and the related quantity (inbound and outbound)
    ''' </summary>
    ''' <remarks>Cardinality Optional n</remarks>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="RequiredItemLocationQuantity")>
    Public Property RequiredItemLocationQuantity() As Collection(Of ItemLocationQuantityType)
        Get
            Return _requiredItemLocationQuantity
        End Get
        Private Set(value As Collection(Of ItemLocationQuantityType))
            _requiredItemLocationQuantity = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer reads this flag before writing the list. With Count 0 no
    ''' RequiredItemLocationQuantity element appears, and with Count 3 three sibling elements are
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property RequiredItemLocationQuantitySpecified() As [Boolean]
        Get
            Return Me.RequiredItemLocationQuantity.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The constructor is declared after the properties but still runs before any of them are used.
    ''' It must create the collection, because both the Specified flag and deserialization, which
    ''' adds to the existing list through the getter, depend on it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _requiredItemLocationQuantity = New Collection(Of ItemLocationQuantityType)()
    End Sub
End Class
