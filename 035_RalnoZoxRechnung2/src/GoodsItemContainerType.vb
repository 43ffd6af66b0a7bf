' Maps a UBL GoodsItemContainer element to an object that XmlSerializer reads and writes. The
' object holds an ID, an optional Quantity and a repeating list of TransportEquipment entries. The
' constructor creates the list up front. The read-only TransportEquipmentSpecified flag checks the
' list's count, so the serializer writes entries only when at least one exists.
Imports System.ComponentModel.DataAnnotations
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("GoodsItemContainerType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("GoodsItemContainer", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
Public Class GoodsItemContainerType
    
    Private _Id As IdType
    
    Private _Quantity As QuantityType
    
    <XmlIgnoreAttribute()>
    Private _transportEquipment As Collection(Of TransportEquipmentType)
    
    ''' <summary>
    ''' With AllowEmptyStrings set to true, a DataAnnotations validator rejects a missing ID but
    ''' accepts one whose text is empty.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=true),  _
     XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    
    <XmlElementAttribute("Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity() As QuantityType
        Get
            Return Me._Quantity
        End Get
        Set
            Me._Quantity = value
        End Set
    End Property
    
    ''' <summary>
    ''' Entries are written as repeated sibling TransportEquipment elements with no wrapper element
    ''' around them.
    ''' </summary>
    <XmlElementAttribute("TransportEquipment")>
    Public Property TransportEquipment() As Collection(Of TransportEquipmentType)
        Get
            Return Me._transportEquipment
        End Get
        Private Set
            Me._transportEquipment = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlSerializer reads this flag by naming convention. An empty list has Count 0, which gives
    ''' False, and no TransportEquipment element is written. A list with two entries gives True, and
    ''' two elements follow.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property TransportEquipmentSpecified() As Boolean
        Get
            Return Me.TransportEquipment.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' Creating the list here means the getter does not return Nothing, which the Specified check
    ''' relies on.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._transportEquipment = New Collection(Of TransportEquipmentType)
    End Sub
End Class
