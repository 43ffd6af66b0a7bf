Option Explicit On
Option Strict On

Imports System.Xml.Serialization
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations

''' <summary>
''' Instances of the TradeFinancing aggregate information class contain all information relating to a trade financing instrument.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("TradeFinancingType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("TradeFinancing", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class TradeFinancingType
    ''' <summary>
    ''' An identifier assigned by the document issuer that uniquely identifies the trade financing instrument within the document.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType

    ''' <summary>
    ''' A code identifying the type of trade financing instrument.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FinancingInstrumentCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FinancingInstrumentCode() As FinancingInstrumentCodeType

    ''' <summary>
    ''' A reference to the contract from which the trade financing instrument is derived.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContractDocumentReference")>
    Public Property ContractDocumentReference() As DocumentReferenceType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _documentReference As Collection(Of DocumentReferenceType)

    ''' <summary>
    ''' A reference to additional documentation giving details about the trade financing instrument.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DocumentReference")>
    Public Property DocumentReference() As Collection(Of DocumentReferenceType)
        Get
            Return _documentReference
        End Get
        Private Set(value As Collection(Of DocumentReferenceType))
            ' With a private setter, code outside this class can only add or remove entries on
            ' the existing collection. It cannot replace the collection or set it to Nothing.
            _documentReference = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this flag from being written as an element of its own. Being read-only,
    ''' it is never set during deserialization and always reflects the current entry count.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property DocumentReferenceSpecified() As Boolean
        Get
            ' XmlSerializer checks this member before writing DocumentReference. An empty
            ' collection gives False, so no DocumentReference element is written. Count would
            ' throw NullReferenceException on Nothing, which the constructor rules out.
            Return Me.DocumentReference.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both collections are created here because their setters are private. The serializer adds
    ''' the entries it reads to the instance the getter returns, and the Specified checks call
    ''' Count on that instance.
    ''' </summary>
    Public Sub New()
        _documentReference = New Collection(Of DocumentReferenceType)()
        _clause = New Collection(Of ClauseType)()
    End Sub

    ''' <summary>
    ''' A set of information that specifies the party providing the financing for a trade.
    ''' </summary>
    <Required(AllowEmptyStrings:=true)>
    <System.Xml.Serialization.XmlElementAttribute("FinancingParty")>
    Public Property FinancingParty() As PartyType

    ''' <summary>
    ''' A set of information providing details of a financial account.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FinancingFinancialAccount")>
    Public Property FinancingFinancialAccount() As FinancialAccountType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _clause As Collection(Of ClauseType)

    ''' <summary>
    ''' A set of information providing details of a clause in a trade financing instrument which refers to a contractual obligation.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Clause")>
    Public Property Clause() As Collection(Of ClauseType)
        Get
            Return _clause
        End Get
        Private Set(value As Collection(Of ClauseType))
            ' Outside this class the collection can only be edited, not replaced, so it stays
            ' non-null after construction.
            _clause = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this flag from being written as an element. It is read-only, so
    ''' deserialization never assigns it.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property ClauseSpecified() As Boolean
        Get
            ' Returns False for an empty collection, so no Clause element is written. It
            ' relies on the constructor having created the collection.
            Return Me.Clause.Count <> 0
        End Get
    End Property

End Class

''' <summary>
''' Instances of the Contract aggregate information class contain all information required to identify an existing or proposed contract and differs from the Contract class in that it adds information pertaining to the negotiation of the contract.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("ContractType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Contract)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ForeignExchangeContract)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReferencedContract)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransportContract))>
Public Class ContractType
    ''' <summary>
    ''' An identifier assigned by the document issuer that uniquely identifies the contract within the document.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType

    ''' <summary>
    ''' A date assigned by the document issuer, to indicate the issue date of the document.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IssueDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IssueDate() As IssueDateType

    ''' <summary>
    ''' A time assigned by the document issuer, to indicate the issue time of the document.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IssueTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IssueTime() As IssueTimeType

    ''' <summary>
    ''' A date, assigned by the document issuer, on which the nomination is put forth.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("NominationDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NominationDate() As NominationDateType

    ''' <summary>
    ''' A time agreed upon and stated in the contract.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("NominationTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NominationTime() As NominationTimeType

    ''' <summary>
    ''' A code from a list to signify the type of contract.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContractTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ContractTypeCode() As ContractTypeCodeType

    ''' <summary>
    ''' The name of the contract type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContractType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ContractTypeProperty() As ContractTypeType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As Collection(Of NoteType)

    ''' <summary>
    ''' A free-form text giving unstructured additional information that complements the information in the other elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Note", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note() As Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set(value As Collection(Of NoteType))
            ' Private: outside this class entries are added to the existing collection, which
            ' keeps it non-null.
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag out of the XML. It is derived from the collection and never set
    ''' from input.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            ' XmlSerializer writes Note only when this is True, so an empty collection
            ' produces no Note element.
            Return Note.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' All three collections must exist before deserialization or any Specified check. The
    ''' setters are private, so the serializer fills these instances, and the Count calls in the
    ''' Specified members would fail on Nothing.
    ''' </summary>
    Public Sub New()
        _note = New Collection(Of NoteType)()
        _description = New Collection(Of DescriptionType)()
        _contractDocumentReference = New Collection(Of DocumentReferenceType)()
    End Sub

    ''' <summary>
    ''' An identifier for this version of the contract.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("VersionID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property VersionId() As VersionIdType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As Collection(Of DescriptionType)

    ''' <summary>
    ''' A free-form text describing the contract.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return _description
        End Get
        Private Set(value As Collection(Of DescriptionType))
            ' Private: outside this class the collection can be edited but not replaced.
            _description = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag out of the XML. It is read-only and follows the collection's
    ''' count.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            ' False for an empty collection, so no Description element is written.
            Return Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' A period (time and optionally dates) for which this contract is valid.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ValidityPeriod")>
    Public Property ValidityPeriod() As PeriodType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _contractDocumentReference As Collection(Of DocumentReferenceType)

    ''' <summary>
    ''' A reference to another Contract from which this Contract is derived.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContractDocumentReference")>
    Public Property ContractDocumentReference() As Collection(Of DocumentReferenceType)
        Get
            Return _contractDocumentReference
        End Get
        Private Set(value As Collection(Of DocumentReferenceType))
            ' Private: outside this class the collection can be edited but not replaced, so it
            ' stays non-null after construction.
            _contractDocumentReference = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag out of the XML. It is read-only and derived from the entry
    ''' count.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ContractDocumentReferenceSpecified() As Boolean
        Get
            ' False for an empty collection, so no ContractDocumentReference element is
            ' written. Unlike the single reference on TradeFinancingType, this element may
            ' repeat.
            Return Me.ContractDocumentReference.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' A period during which nominations will be active.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("NominationPeriod")>
    Public Property NominationPeriod() As PeriodType

    ''' <summary>
    ''' A period during which deliveries will take place.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContractualDelivery")>
    Public Property ContractualDelivery() As DeliveryType
End Class
