' Holds one UBL despatch line for XmlSerializer. Scalar elements such as ID, the quantities and
' Item sit in fields behind plain get/set properties. Every element that may repeat is a
' Collection created once in the constructor and exposed through a property with a private setter,
' so callers add to the returned list rather than replace it. Each repeating element except
' OrderLineReference has a read-only XxxSpecified property, which the serializer reads by naming
' convention to skip the element when the list is empty. The XmlInclude attributes let the same
' serializer read and write the subclasses DespatchLine and HandlingUnitDespatchLine wherever this
' type is expected.
Imports System.Collections.ObjectModel

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(DespatchLine))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(HandlingUnitDespatchLine))> _
<System.Xml.Serialization.XmlTypeAttribute("DespatchLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class DespatchLineType

    ''' <summary>
    ''' Scalar element fields start as Nothing, and XmlSerializer writes no element for a Nothing
    ''' reference, so an optional value that is never set is left out of the output.
    ''' </summary>
    Private _Id As IdType

    Private _Uuid As UuidType

    ''' <summary>
    ''' The constructor assigns this list, and only code in this class can replace it because the
    ''' property setter is private, so it stays non-Nothing for the Specified check.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As Collection(Of NoteType)

    Private _LineStatusCode As LineStatusCodeType

    Private _DeliveredQuantity As DeliveredQuantityType

    Private _BackorderQuantity As BackorderQuantityType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _backorderReason As Collection(Of BackorderReasonType)

    Private _OutstandingQuantity As OutstandingQuantityType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _outstandingReason As Collection(Of OutstandingReasonType)

    Private _OversupplyQuantity As OversupplyQuantityType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _orderLineReference As Collection(Of OrderLineReferenceType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _documentReference As Collection(Of DocumentReferenceType)

    Private _Item As ItemType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _shipment As Collection(Of ShipmentType)

    '''<remarks/>
    <System.ComponentModel.DataAnnotations.RequiredAttribute([AllowEmptyStrings]:=True)>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            ' ID is marked Required, with empty strings allowed, but the accessors do no checking;
            ' a Nothing Id is caught only by a validator that reads the attribute.
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("UUID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Uuid() As UuidType
        Get
            Return Me._Uuid
        End Get
        Set
            Me._Uuid = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note() As Collection(Of NoteType)
        Get
            ' Returns the live list, so Add calls on the result change this line directly.
            Return Me._note
        End Get
        Private Set
            Me._note = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            ' Drives serialization of Note: with zero notes this yields False and no Note element
            ' is written, and with two notes it yields True and both are emitted. It depends on
            ' the constructor having created the list, otherwise Count would throw.
            Return (Me.Note.Count <> 0)
        End Get
    End Property

    ''' <remarks/>
    Public Sub New()
        MyBase.New()
        ' All six lists are created here because the Specified getters call Count without a
        ' Nothing check and callers Add to the getters' results; removing any of these lines would
        ' make those calls throw NullReferenceException.
        Me._note = New Collection(Of NoteType)()
        Me._backorderReason = New Collection(Of BackorderReasonType)()
        Me._outstandingReason = New Collection(Of OutstandingReasonType)()
        Me._orderLineReference = New Collection(Of OrderLineReferenceType)()
        Me._documentReference = New Collection(Of DocumentReferenceType)()
        Me._shipment = New Collection(Of ShipmentType)()
    End Sub

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("LineStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LineStatusCode() As LineStatusCodeType
        Get
            Return Me._LineStatusCode
        End Get
        Set
            Me._LineStatusCode = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("DeliveredQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DeliveredQuantity() As DeliveredQuantityType
        Get
            Return Me._DeliveredQuantity
        End Get
        Set
            Me._DeliveredQuantity = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("BackorderQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property BackorderQuantity() As BackorderQuantityType
        Get
            Return Me._BackorderQuantity
        End Get
        Set
            Me._BackorderQuantity = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("BackorderReason", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property BackorderReason() As Collection(Of BackorderReasonType)
        Get
            Return Me._backorderReason
        End Get
        Private Set
            Me._backorderReason = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property BackorderReasonSpecified() As Boolean
        Get
            ' Applies the same rule as NoteSpecified to BackorderReason: an empty list means the
            ' element is omitted.
            Return (Me.BackorderReason.Count <> 0)
        End Get
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OutstandingQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OutstandingQuantity() As OutstandingQuantityType
        Get
            Return Me._OutstandingQuantity
        End Get
        Set
            Me._OutstandingQuantity = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OutstandingReason", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OutstandingReason() As Collection(Of OutstandingReasonType)
        Get
            Return Me._outstandingReason
        End Get
        Private Set
            Me._outstandingReason = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property OutstandingReasonSpecified() As Boolean
        Get
            Return (Me.OutstandingReason.Count <> 0)
        End Get
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("OversupplyQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OversupplyQuantity() As OversupplyQuantityType
        Get
            Return Me._OversupplyQuantity
        End Get
        Set
            Me._OversupplyQuantity = value
        End Set
    End Property

    '''<remarks/>
    <System.ComponentModel.DataAnnotations.RequiredAttribute([AllowEmptyStrings]:=True)>
    <System.Xml.Serialization.XmlElementAttribute("OrderLineReference")>
    Public Property OrderLineReference() As Collection(Of OrderLineReferenceType)
        Get
            ' Unlike the other repeating elements, this list has no companion Specified property
            ' and is marked Required. Its XmlElement attribute gives no namespace, so it is
            ' written in the type's aggregate-components namespace rather than the
            ' basic-components one.
            Return Me._orderLineReference
        End Get
        Private Set
            Me._orderLineReference = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("DocumentReference")>
    Public Property DocumentReference() As Collection(Of DocumentReferenceType)
        Get
            Return Me._documentReference
        End Get
        Private Set
            Me._documentReference = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DocumentReferenceSpecified() As Boolean
        Get
            ' DocumentReference, like OrderLineReference and Item, is named without an explicit
            ' namespace, so it uses the aggregate-components namespace; this check omits it when
            ' no references were added.
            Return Me.DocumentReference.Count <> 0
        End Get
    End Property

    '''<remarks/>
    <System.ComponentModel.DataAnnotations.RequiredAttribute([AllowEmptyStrings]:=True)>
    <System.Xml.Serialization.XmlElementAttribute("Item")>
    Public Property Item() As ItemType
        Get
            ' Item is marked Required for validation, yet nothing here stops it from being
            ' Nothing; in that case the serializer leaves out the Item element.
            Return Me._Item
        End Get
        Set
            Me._Item = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Shipment")>
    Public Property Shipment() As Collection(Of ShipmentType)
        Get
            Return Me._shipment
        End Get
        Private Set
            Me._shipment = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ShipmentSpecified() As Boolean
        Get
            ' This is the last of the Specified checks: an empty Shipment list produces no
            ' Shipment elements.
            Return Me.Shipment.Count <> 0
        End Get
    End Property
End Class
