' Holds one line of a UBL request for quotation as an object graph that XmlSerializer maps to and
' from a RequestForQuotationLine element. The single optional values and the LineItem block are
' plain properties over private fields. Notes and document references are lists created with the
' object and filled through their getters, and each has a Specified flag so an empty list writes
' nothing. Unlike the other line types, ID is optional here, and LineItem carries the Required
' check.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel
Imports System.Xml

''' <summary>
''' The attributes put this type in the CommonAggregateComponents namespace, both as a child element
''' and as the top element of a document.
''' </summary>
<DebuggerStepThrough(), DesignerCategory("code"), XmlType("RequestForQuotationLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), XmlRoot("RequestForQuotationLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
Public Class RequestForQuotationLineType


    Private _Id As IdType

    Private _Uuid As UuidType

    <XmlIgnore()> _
    Private _note As New Collection(Of NoteType)

    Private _OptionalLineItemIndicator As OptionalLineItemIndicatorType

    Private _PrivacyCode As PrivacyCodeType

    Private _SecurityClassificationCode As SecurityClassificationCodeType

    <XmlIgnore()> _
    Private _documentReference As New Collection(Of DocumentReferenceType)

    Private _LineItem As LineItemType

    ''' <summary>
    ''' ID has no Required check here, so Validator accepts a line where Id is Nothing.
    ''' </summary>
    <XmlElement("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property


    <XmlElement("UUID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Uuid() As UuidType
        Get
            Return Me._Uuid
        End Get
        Set
            Me._Uuid = value
        End Set
    End Property


    <XmlElement("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Note() As Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set
            Me._note = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            ' Returns False when the list is empty, so the serializer writes no Note element.
            Return Me.Note.Count <> 0
        End Get
    End Property


    <XmlElement("OptionalLineItemIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property OptionalLineItemIndicator() As OptionalLineItemIndicatorType
        Get
            Return Me._OptionalLineItemIndicator
        End Get
        Set
            Me._OptionalLineItemIndicator = value
        End Set
    End Property


    <XmlElement("PrivacyCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PrivacyCode() As PrivacyCodeType
        Get
            Return Me._PrivacyCode
        End Get
        Set
            Me._PrivacyCode = value
        End Set
    End Property


    <XmlElement("SecurityClassificationCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property SecurityClassificationCode() As SecurityClassificationCodeType
        Get
            Return Me._SecurityClassificationCode
        End Get
        Set
            Me._SecurityClassificationCode = value
        End Set
    End Property


    ''' <summary>
    ''' No Namespace, so DocumentReference elements are in the aggregate namespace; the setter is
    ''' private, so contents change only through the list itself.
    ''' </summary>
    <XmlElement("DocumentReference")> _
    Public Property DocumentReference() As Collection(Of DocumentReferenceType)
        Get
            Return Me._documentReference
        End Get
        Private Set
            Me._documentReference = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property DocumentReferenceSpecified() As Boolean
        Get
            ' Returns False with zero items, so no DocumentReference element is written.
            Return Me.DocumentReference.Count <> 0
        End Get
    End Property


    ''' <summary>
    ''' Validator fails for this class only when LineItem is Nothing; the serializer still writes
    ''' the object, just without a LineItem element.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), XmlElement("LineItem")> _
    Public Property LineItem() As LineItemType
        Get
            Return Me._LineItem
        End Get
        Set
            Me._LineItem = value
        End Set
    End Property
End Class
