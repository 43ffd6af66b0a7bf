''' <summary>
''' Maps one StockAvailabilityReportLine element in the UBL common aggregate namespace to an object
''' that XmlSerializer reads and writes. Each element is kept in a private field behind a property.
''' That property's XmlElement attribute sets the element name and namespace, and a property left as
''' Nothing produces no element on output. Repeated Note elements go into a collection created with
''' the object, and NoteSpecified tells the serializer whether to write them. The Required marks on
''' ID, Quantity and Item matter only to DataAnnotations validation, because the serializer does not
''' check them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("StockAvailabilityReportLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("StockAvailabilityReportLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class StockAvailabilityReportLineType

    Private _Id As IdType

    ''' <summary>
    ''' The collection is created with the instance and can be replaced only inside the class, so
    ''' Note never returns Nothing; callers add notes to it rather than assigning a new collection.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As New System.Collections.ObjectModel.Collection(Of NoteType)

    Private _Quantity As QuantityType

    Private _ValueAmount As ValueAmountType

    Private _AvailabilityDate As AvailabilityDateType

    Private _AvailabilityStatusCode As AvailabilityStatusCodeType

    Private _Item As ItemType

    ''' <summary>
    ''' A document without an ID still deserializes and leaves Id as Nothing, since only a
    ''' DataAnnotations Validator reports Required. AllowEmptyStrings has no effect because the
    ''' value is an IdType, not a String.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note() As System.Collections.ObjectModel.Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set
            Me._note = value
        End Set
    End Property

    ''' <summary>
    ''' This follows the serializer's name-plus-Specified convention. With zero notes it returns
    ''' False and no Note element is written, and because it is read-only, deserialization never
    ''' sets it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity() As QuantityType
        Get
            Return Me._Quantity
        End Get
        Set
            Me._Quantity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ValueAmount() As ValueAmountType
        Get
            Return Me._ValueAmount
        End Get
        Set
            Me._ValueAmount = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("AvailabilityDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AvailabilityDate() As AvailabilityDateType
        Get
            Return Me._AvailabilityDate
        End Get
        Set
            Me._AvailabilityDate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("AvailabilityStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AvailabilityStatusCode() As AvailabilityStatusCodeType
        Get
            Return Me._AvailabilityStatusCode
        End Get
        Set
            Me._AvailabilityStatusCode = value
        End Set
    End Property

    ''' <summary>
    ''' Item names no namespace, so it is written in the class's CommonAggregateComponents-2
    ''' namespace, unlike the basic-component elements above it.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("Item")>
    Public Property Item() As ItemType
        Get
            Return Me._Item
        End Get
        Set
            Me._Item = value
        End Set
    End Property

End Class
