' Models a UBL signature block for XmlSerializer. The identifier, validation date and time,
' validator, canonicalization method and signature method are each a private field behind a
' get/set property, and notes live in a collection created with the object. Nested aggregates
' (signatory party, digital signature attachment, original document reference) are written in the
' class's aggregate-components namespace, and the simple values in the basic-components namespace.
' NoteSpecified works with the Note collection to leave out Note elements when the list is empty.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.ComponentModel.DataAnnotations
''' <summary>
''' XmlRoot applies only when a SignatureType is itself the document root; when it is nested inside
''' another object, the element name comes from that object's XmlElement attribute.
''' </summary>
<System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("SignatureType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("Signature", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SignatureType

    Private _Id As IdType

    ''' <summary>
    ''' Created with the instance, so Note never returns Nothing; callers and the serializer add
    ''' items to this same collection, and NoteSpecified can read Count without a null check.
    ''' </summary>
    Private _note As Collection(Of NoteType) = New Collection(Of NoteType)

    Private _ValidationDate As ValidationDateType

    Private _ValidationTime As ValidationTimeType

    Private _ValidatorId As ValidatorIdType

    Private _CanonicalizationMethod As CanonicalizationMethodType

    Private _SignatureMethod As SignatureMethodType

    Private _SignatoryParty As PartyType

    Private _DigitalSignatureAttachment As AttachmentType

    Private _OriginalDocumentReference As DocumentReferenceType

    ''' <summary>
    ''' As with the other UBL ID properties, the Required check fails only on Nothing because IdType
    ''' is not a string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), Required(AllowEmptyStrings:=True)>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' The setter is private, so outside code cannot swap the collection and adds to the existing
    ''' one instead; XmlSerializer fills it through the getter when reading XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note() As Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set(ByVal value As Collection(Of NoteType))
            Me._note = value
        End Set
    End Property

    ''' <summary>
    ''' Follows XmlSerializer's Specified naming convention: it returns False for an empty list so
    ''' no Note element is written, and XmlIgnore keeps the flag itself out of the XML. It has no
    ''' setter, so it changes only as items enter or leave Note.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ValidationDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ValidationDate() As ValidationDateType
        Get
            Return Me._ValidationDate
        End Get
        Set(ByVal value As ValidationDateType)
            Me._ValidationDate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ValidationTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ValidationTime() As ValidationTimeType
        Get
            Return Me._ValidationTime
        End Get
        Set(ByVal value As ValidationTimeType)
            Me._ValidationTime = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ValidatorID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ValidatorId() As ValidatorIdType
        Get
            Return Me._ValidatorId
        End Get
        Set(ByVal value As ValidatorIdType)
            Me._ValidatorId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CanonicalizationMethod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CanonicalizationMethod() As CanonicalizationMethodType
        Get
            Return Me._CanonicalizationMethod
        End Get
        Set(ByVal value As CanonicalizationMethodType)
            Me._CanonicalizationMethod = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SignatureMethod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SignatureMethod() As SignatureMethodType
        Get
            Return Me._SignatureMethod
        End Get
        Set(ByVal value As SignatureMethodType)
            Me._SignatureMethod = value
        End Set
    End Property

    ''' <summary>
    ''' No Namespace is given, so the element takes the class's aggregate-components namespace, as
    ''' the complex party content needs, rather than the basic-components namespace of the values
    ''' above.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SignatoryParty")>
    Public Property SignatoryParty() As PartyType
        Get
            Return Me._SignatoryParty
        End Get
        Set(ByVal value As PartyType)
            Me._SignatoryParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DigitalSignatureAttachment")>
    Public Property DigitalSignatureAttachment() As AttachmentType
        Get
            Return Me._DigitalSignatureAttachment
        End Get
        Set(ByVal value As AttachmentType)
            Me._DigitalSignatureAttachment = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OriginalDocumentReference")>
    Public Property OriginalDocumentReference() As DocumentReferenceType
        Get
            Return Me._OriginalDocumentReference
        End Get
        Set(ByVal value As DocumentReferenceType)
            Me._OriginalDocumentReference = value
        End Set
    End Property
End Class
