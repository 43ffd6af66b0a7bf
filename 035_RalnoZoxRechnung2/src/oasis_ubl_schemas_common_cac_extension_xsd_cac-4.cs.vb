' Describes one UBL order line for XML serialization around a required LineItem. It has an
' optional substitution status, catalogue and quotation line references, and six repeating lists:
' notes, three sets of substitute line items, order line references and document references. The
' constructor creates all six lists, the private setters stop them from being replaced, and
' XmlSerializer fills them through their getters when reading. Each list has a read-only Specified
' flag computed from its count, so a list is written only when it has items.
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations

<System.Serializable>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Xml.Serialization.XmlType("OrderLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Diagnostics.DebuggerStepThrough>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlRoot("OrderLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class OrderLineType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As Collection(Of NoteType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _sellerProposedSubstituteLineItem As Collection(Of LineItemType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _sellerSubstitutedLineItem As Collection(Of LineItemType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _buyerProposedSubstituteLineItem As Collection(Of LineItemType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _orderLineReference As Collection(Of OrderLineReferenceType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _documentReference As Collection(Of DocumentReferenceType)

    ''' <summary>
    ''' This is optional and single; when it is Nothing, no SubstitutionStatusCode element is
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("SubstitutionStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SubstitutionStatusCode As SubstitutionStatusCodeType

    ''' <summary>
    ''' Note lives in the basic-components namespace, while the line item lists below use the
    ''' aggregate namespace inherited from the XmlType.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note As Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set(value As Collection(Of NoteType))
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' For example, two notes give Count 2 and True; after Clear the flag turns False and no Note
    ''' element is produced.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            Return Note.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' All six lists are created here, and every Specified getter relies on this, since Count on a
    ''' missing list would throw.
    ''' </summary>
    Public Sub New()
        _note = New Collection(Of NoteType)
        _sellerProposedSubstituteLineItem = New Collection(Of LineItemType)
        _sellerSubstitutedLineItem = New Collection(Of LineItemType)
        _buyerProposedSubstituteLineItem = New Collection(Of LineItemType)
        _orderLineReference = New Collection(Of OrderLineReferenceType)
        _documentReference = New Collection(Of DocumentReferenceType)
    End Sub

    ''' <summary>
    ''' Required only rejects Nothing when the object is validated through DataAnnotations.
    ''' AllowEmptyStrings has no effect on this non-string type, and XmlSerializer itself does not
    ''' enforce the rule.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElement("LineItem")>
    Public Property LineItem As LineItemType

    ''' <summary>
    ''' The three substitute lists share LineItemType but map to different element names, so an
    ''' item's role comes only from which list holds it.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("SellerProposedSubstituteLineItem")>
    Public Property SellerProposedSubstituteLineItem As Collection(Of LineItemType)
        Get
            Return _sellerProposedSubstituteLineItem
        End Get
        Private Set(value As Collection(Of LineItemType))
            _sellerProposedSubstituteLineItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property SellerProposedSubstituteLineItemSpecified As Boolean
        Get
            Return SellerProposedSubstituteLineItem.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("SellerSubstitutedLineItem")>
    Public Property SellerSubstitutedLineItem As Collection(Of LineItemType)
        Get
            Return _sellerSubstitutedLineItem
        End Get
        Private Set(value As Collection(Of LineItemType))
            _sellerSubstitutedLineItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property SellerSubstitutedLineItemSpecified As Boolean
        Get
            Return SellerSubstitutedLineItem.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("BuyerProposedSubstituteLineItem")>
    Public Property BuyerProposedSubstituteLineItem As Collection(Of LineItemType)
        Get
            Return _buyerProposedSubstituteLineItem
        End Get
        Private Set(value As Collection(Of LineItemType))
            _buyerProposedSubstituteLineItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property BuyerProposedSubstituteLineItemSpecified As Boolean
        Get
            Return BuyerProposedSubstituteLineItem.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both references share LineReferenceType and are told apart by element name; each is optional
    ''' and is omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("CatalogueLineReference")>
    Public Property CatalogueLineReference As LineReferenceType

    <System.Xml.Serialization.XmlElement("QuotationLineReference")>
    Public Property QuotationLineReference As LineReferenceType

    <System.Xml.Serialization.XmlElement("OrderLineReference")>
    Public Property OrderLineReference As Collection(Of OrderLineReferenceType)
        Get
            Return _orderLineReference
        End Get
        Private Set(value As Collection(Of OrderLineReferenceType))
            _orderLineReference = value
        End Set
    End Property

    ''' <summary>
    ''' This uses the same count test as the other flags; callers change the list, not this flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property OrderLineReferenceSpecified As Boolean
        Get
            Return OrderLineReference.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("DocumentReference")>
    Public Property DocumentReference As Collection(Of DocumentReferenceType)
        Get
            Return _documentReference
        End Get
        Private Set(value As Collection(Of DocumentReferenceType))
            _documentReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DocumentReferenceSpecified As Boolean
        Get
            Return DocumentReference.Count <> 0
        End Get
    End Property
End Class
