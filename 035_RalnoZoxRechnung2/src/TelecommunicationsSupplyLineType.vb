' Models one UBL TelecommunicationsSupplyLine for XmlSerializer: an ID, a phone number,
' descriptions, a line amount, and lists of exchange rates, allowance charges, tax totals and
' telecommunications services. Single-valued children sit in plain fields and may be Nothing.
' Every list is created in the constructor and exposed with a private setter, so serializing and
' deserializing both work on the same collection instance. Companion Specified flags decide
' whether the optional lists are written, and the order in which the properties are declared sets
' the element order in the output.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

'''<remarks/>
<Serializable>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlType("TelecommunicationsSupplyLineType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRoot("TelecommunicationsSupplyLine", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
Public Class TelecommunicationsSupplyLineType

    ''' <summary>
    ''' Scalar children are stored directly and default to Nothing; list fields are never Nothing
    ''' after construction.
    ''' </summary>
    Private _Id As IdType
    Private _PhoneNumber As PhoneNumberType
    <XmlIgnore()>
    Private _description As Collection(Of DescriptionType)
    Private _LineExtensionAmount As LineExtensionAmountType
    <XmlIgnore()>
    Private _exchangeRate As Collection(Of ExchangeRateType)
    <XmlIgnore()>
    Private _allowanceCharge As Collection(Of AllowanceChargeType)
    <XmlIgnore()>
    Private _taxTotal As Collection(Of TaxTotalType)
    <XmlIgnore()>
    Private _telecommunicationsService As Collection(Of TelecommunicationsServiceType)

    '''<remarks/>
    <XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    <Required(AllowEmptyStrings:=True)>
    Public Property Id() As IdType
        Get
            ' Required only counts when DataAnnotations validation runs, which rejects a Nothing
            ' Id; XmlSerializer does not check it.
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("PhoneNumber", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    <Required(AllowEmptyStrings:=True)>
    Public Property PhoneNumber() As PhoneNumberType
        Get
            ' Like Id, PhoneNumber is marked Required for validation, but the serializer writes or
            ' skips it purely on whether it is Nothing.
            Return Me._PhoneNumber
        End Get
        Set(ByVal value As PhoneNumberType)
            Me._PhoneNumber = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(ByVal value As Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            ' Zero descriptions gives False so no Description element is emitted; one or more
            ' gives True and each item becomes its own element.
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' All five collections are created here because their setters are private and the Count-based
    ''' Specified flags would fail on a Nothing collection.
    ''' </summary>
    Public Sub New()
        Me._description = New Collection(Of DescriptionType)
        Me._exchangeRate = New Collection(Of ExchangeRateType)
        Me._allowanceCharge = New Collection(Of AllowanceChargeType)
        Me._taxTotal = New Collection(Of TaxTotalType)
        Me._telecommunicationsService = New Collection(Of TelecommunicationsServiceType)
    End Sub

    '''<remarks/>
    <XmlElement("LineExtensionAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LineExtensionAmount() As LineExtensionAmountType
        Get
            Return Me._LineExtensionAmount
        End Get
        Set(ByVal value As LineExtensionAmountType)
            Me._LineExtensionAmount = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("ExchangeRate")>
    Public Property ExchangeRate() As Collection(Of ExchangeRateType)
        Get
            ' This list and the three below name their element without a namespace, so their
            ' elements are written in this type's CommonAggregateComponents namespace, unlike the
            ' CommonBasicComponents children above.
            Return Me._exchangeRate
        End Get
        Private Set(ByVal value As Collection(Of ExchangeRateType))
            Me._exchangeRate = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public ReadOnly Property ExchangeRateSpecified() As Boolean
        Get
            ' With no exchange rates the flag is False and no ExchangeRate element appears; three
            ' rates give three elements.
            Return Me.ExchangeRate.Count <> 0
        End Get
    End Property

    '''<remarks/>
    <XmlElement("AllowanceCharge")>
    Public Property AllowanceCharge() As Collection(Of AllowanceChargeType)
        Get
            Return Me._allowanceCharge
        End Get
        Private Set(ByVal value As Collection(Of AllowanceChargeType))
            Me._allowanceCharge = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public ReadOnly Property AllowanceChargeSpecified() As Boolean
        Get
            ' Same Count test as the other flags: an empty AllowanceCharge list returns False.
            Return Me.AllowanceCharge.Count <> 0
        End Get
    End Property

    '''<remarks/>
    <XmlElement("TaxTotal")>
    Public Property TaxTotal() As Collection(Of TaxTotalType)
        Get
            Return Me._taxTotal
        End Get
        Private Set(ByVal value As Collection(Of TaxTotalType))
            Me._taxTotal = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore()>
    Public ReadOnly Property TaxTotalSpecified() As Boolean
        Get
            ' An empty TaxTotal list returns False, so no TaxTotal element is written.
            Return Me.TaxTotal.Count <> 0
        End Get
    End Property

    '''<remarks/>
    <XmlElement("TelecommunicationsService")>
    <Required(AllowEmptyStrings:=True)>
    Public Property TelecommunicationsService() As Collection(Of TelecommunicationsServiceType)
        Get
            ' This list has no Specified companion: each item becomes one
            ' TelecommunicationsService element, and an empty list produces none.
            Return Me._telecommunicationsService
        End Get
        Private Set(ByVal value As Collection(Of TelecommunicationsServiceType))
            Me._telecommunicationsService = value
        End Set
    End Property
End Class
