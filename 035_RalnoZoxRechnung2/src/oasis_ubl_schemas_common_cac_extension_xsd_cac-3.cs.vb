' Maps a UBL on-account payment aggregate for XmlSerializer. It holds a required estimated
' quantity and two lists, Note and PaymentTerms, kept in private fields that the constructor
' creates and only this class can replace. When reading, the serializer fills these lists through
' their getters. When writing, it checks NoteSpecified. The XmlInclude entries let the two listed
' subclasses be written wherever this type is expected.
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations

<System.Serializable>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Xml.Serialization.XmlType("OnAccountPaymentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Diagnostics.DebuggerStepThrough>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlInclude(GetType(MainOnAccountPayment))>
<System.Xml.Serialization.XmlInclude(GetType(OnAccountPayment))>
Public Class OnAccountPaymentType

    ''' <summary>
    ''' This is the backing list for Note; it is serialized only through the property.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As Collection(Of NoteType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _paymentTerms As Collection(Of PaymentTermsType)

    ''' <summary>
    ''' It has no initializer, so it stays Nothing until set, and the Required check rejects it on
    ''' validation.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElement("EstimatedConsumedQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EstimatedConsumedQuantity As EstimatedConsumedQuantityType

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
    ''' XmlSerializer reads this member to decide whether to write Note; an empty list gives False,
    ''' so no Note elements appear.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified As Boolean
        Get
            Return Note.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both lists must exist before deserialization, which adds to them through the getters.
    ''' </summary>
    Public Sub New()
        _note = New Collection(Of NoteType)
        _paymentTerms = New Collection(Of PaymentTermsType)
    End Sub

    ''' <summary>
    ''' Required rejects only Nothing, so an empty list passes. There is no PaymentTermsSpecified;
    ''' an empty list simply writes no PaymentTerms elements.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElement("PaymentTerms")>
    Public Property PaymentTerms As Collection(Of PaymentTermsType)
        Get
            ' Its XmlElement names no namespace, so PaymentTerms elements take this type's
            ' CommonAggregateComponents namespace.
            Return _paymentTerms
        End Get
        Private Set(value As Collection(Of PaymentTermsType))
            _paymentTerms = value
        End Set
    End Property

End Class
