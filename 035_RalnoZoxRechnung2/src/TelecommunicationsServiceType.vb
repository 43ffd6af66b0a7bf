Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' One usage record of a telecommunication service as a UBL aggregate. XmlRoot lets an instance be
''' serialized on its own as a TelecommunicationsService element. When it is nested, the element
''' name comes from the containing property instead. Elements with a Namespace argument are written
''' in the basic components namespace. Elements without one take this type's aggregate namespace.
''' Moving an element between the two changes the qualified name that readers match on.
''' </summary>
<Serializable(), _
 DebuggerStepThrough(), _
 DesignerCategory("code"), _
 CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("TelecommunicationsServiceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("TelecommunicationsService", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class TelecommunicationsServiceType

    ''' <summary>
    ''' A property left as Nothing is not written, so an optional element is dropped by clearing its
    ''' value.
    ''' </summary>
    Private _Id As IdType

    ''' <summary>
    ''' CallDate, CallTime and ServiceNumberCalled carry Required, so DataAnnotations validation
    ''' fails when one of them is Nothing. AllowEmptyStrings only affects string values, so any
    ''' non-null instance of these types passes. XmlSerializer does not look at these attributes,
    ''' and a missing value just omits the element.
    ''' </summary>
    Private _CallDate As CallDateType

    Private _CallTime As CallTimeType

    Private _ServiceNumberCalled As ServiceNumberCalledType

    ''' <summary>
    ''' The category text and the category code are separate elements. Nothing here makes them
    ''' exclusive, and each one that is set is written.
    ''' </summary>
    Private _TelecommunicationsServiceCategory As TelecommunicationsServiceCategoryType

    Private _TelecommunicationsServiceCategoryCode As TelecommunicationsServiceCategoryCodeType

    Private _MovieTitle As MovieTitleType

    Private _RoamingPartnerName As RoamingPartnerNameType

    Private _PayPerView As PayPerViewType

    Private _Quantity As QuantityType

    ''' <summary>
    ''' The call type text and call type code follow the same rule as the category pair: both are
    ''' written if both are set.
    ''' </summary>
    Private _TelecommunicationsServiceCall As TelecommunicationsServiceCallType

    Private _TelecommunicationsServiceCallCode As TelecommunicationsServiceCallCodeType

    Private _CallBaseAmount As CallBaseAmountType

    Private _CallExtensionAmount As CallExtensionAmountType

    ''' <summary>
    ''' Price and Country have no Namespace argument, so they are written in this type's aggregate
    ''' namespace and not next to the basic component elements.
    ''' </summary>
    Private _Price As PriceType

    Private _Country As CountryType

    ''' <summary>
    ''' The collection fields are created in the constructor and cannot be replaced from outside
    ''' because their setters are private. The Specified properties and the serializer depend on
    ''' them never being Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Private _exchangeRate As Collection(Of ExchangeRateType)

    <System.Xml.Serialization.XmlIgnore()> _
    Private _allowanceCharge As Collection(Of AllowanceChargeType)

    <System.Xml.Serialization.XmlIgnore()> _
    Private _taxTotal As Collection(Of TaxTotalType)

    <System.Xml.Serialization.XmlIgnore()> _
    Private _callDuty As Collection(Of DutyType)

    <System.Xml.Serialization.XmlIgnore()> _
    Private _timeDuty As Collection(Of DutyType)

    ''' <summary>
    ''' No Order is given on any element, so the declaration order of these properties is the order
    ''' the child elements are written in. Keep it in the schema's sequence, or a schema check of
    ''' the output rejects it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Id As IdType
        Get
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = Value
        End Set
    End Property

    ''' <summary>
    ''' Datum des Anrufs oder der sonstigen Inanspruchnahme eines Telekommunikationsdienstleistungsangebotes
    ''' 
    ''' [R023] Das Datum des Anrufs oder der sonstigen Inanspruchnahme eines
    '''Telekommunikationsdienstleistungsangebotes MUSS übermittelt werden.
    '''&lt;TelecommunicationsService&gt;
    '''  &lt;CallDate&gt;YYYY-MM-DD&lt;/CallDate&gt;
    '''&lt;/TelecommunicationsService&gt;
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("CallDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property CallDate As CallDateType
        Get
            Return Me._CallDate
        End Get
        Set(ByVal value As CallDateType)
            Me._CallDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Die Zeit zu der der Anruf oder die sonstige Inanspruchnahme eines Telekommunikationsdienstleistungsangebotes stattfand
    ''' 
    ''' [R024] Die Uhrzeit, zu der der Anruf oder die sonstige Inanspruchnahme des
    ''' Telekommunikationsdienstleistungsangebotes stattfand, MUSS übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;CallTime&gt;hh:mm:ss&lt;/CallTime&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("CallTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property CallTime As CallTimeType
        Get
            Return Me._CallTime
        End Get
        Set(ByVal value As CallTimeType)
            Me._CallTime = Value
        End Set
    End Property

    ''' <summary>
    ''' Die angerufene Nummer
    ''' 
    ''' [R025] Die angerufene Nummer MUSS übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;ServiceNumberCalled&gt;0172 123456&lt;/ServiceNumberCalled&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("ServiceNumberCalled", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ServiceNumberCalled As ServiceNumberCalledType
        Get
            Return Me._ServiceNumberCalled
        End Get
        Set(ByVal value As ServiceNumberCalledType)
            Me._ServiceNumberCalled = Value
        End Set
    End Property

    ''' <summary>
    ''' Kategorie des Telekommunikationsdienstleistungsangebotes
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TelecommunicationsServiceCategory", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TelecommunicationsServiceCategory As TelecommunicationsServiceCategoryType
        Get
            Return Me._TelecommunicationsServiceCategory
        End Get
        Set(ByVal value As TelecommunicationsServiceCategoryType)
            Me._TelecommunicationsServiceCategory = Value
        End Set
    End Property

    ''' <summary>
    ''' Code für die Kategorie des Telekommunikationsdienstleistungsangebotes
    ''' 
    ''' [R021] Die Kategorie des Telekommunikationsdienstleistungsangebotes MUSS
    ''' übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;TelecommunicationsServiceCategory&gt;Auslandstelefonie&lt;/TelecommunicationsServiceCategory&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TelecommunicationsServiceCategoryCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TelecommunicationsServiceCategoryCode As TelecommunicationsServiceCategoryCodeType
        Get
            Return Me._TelecommunicationsServiceCategoryCode
        End Get
        Set(ByVal value As TelecommunicationsServiceCategoryCodeType)
            Me._TelecommunicationsServiceCategoryCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Titel des abgerufenen Films oder der Veranstaltung.
    ''' 
    ''' [R040] Der Kategoriebezeichner für Bezahlfernsehen (z.B. Filmtitel, Caller-ID) KANN
    ''' übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;MovieTitle&gt;Platoon&lt;/MovieTitle&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MovieTitle", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property MovieTitle As MovieTitleType
        Get
            Return Me._MovieTitle
        End Get
        Set(ByVal value As MovieTitleType)
            Me._MovieTitle = Value
        End Set
    End Property

    ''' <summary>
    ''' Bezeichnung des Unternehmens, für das die Telekommunikationsdienstleistungen erbracht wurden
    ''' 
    ''' [R041] Im Falle von Roaming-Gebühren KANN die Bezeichnung des Unternehmens, für das
    '''die Telekommunikationsdienstleistungen erbracht wurden, übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;RoamingPartnerName&gt;Roaming Network&lt;/RoamingPartnerName&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RoamingPartnerName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property RoamingPartnerName As RoamingPartnerNameType
        Get
            Return Me._RoamingPartnerName
        End Get
        Set(ByVal value As RoamingPartnerNameType)
            Me._RoamingPartnerName = Value
        End Set
    End Property

    ''' <summary>
    ''' Information, ob es sich bei der Inanspruchnahme des Telekommunikationsdienstleistungsangebotes um einen gewünschten Abruf kostenpflichtiger Bezahlfernsehen Programme handelt
    ''' 
    ''' [R042] Im Falle eines gewünschten Abrufes kostenpflichtiger Bezahlfernsehen-Programme
    '''KANN ein entsprechender Flag (true)übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;PayPerView&gt;true&lt;/PayPerView&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PayPerView", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PayPerView As PayPerViewType
        Get
            Return Me._PayPerView
        End Get
        Set(ByVal value As PayPerViewType)
            Me._PayPerView = Value
        End Set
    End Property

    ''' <summary>
    ''' Menge der Einheiten, die durch das Telekommunikationsdienstleistungsangebot erbracht werden.
    ''' 
    ''' [R053] Die Anzahl der Einheiten, die durch das Telekommunikationsdienstleistungsangebot
    ''' erbracht werden, MUSS übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;Quantity unitCode=&quot;MIN&quot;&gt;1&lt;/Quantity&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Quantity As QuantityType
        Get
            Return Me._Quantity
        End Get
        Set(ByVal value As QuantityType)
            Me._Quantity = Value
        End Set
    End Property

    ''' <summary>
    ''' Angabe zum Typ des Anrufes
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TelecommunicationsServiceCall", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TelecommunicationsServiceCall As TelecommunicationsServiceCallType
        Get
            Return Me._TelecommunicationsServiceCall
        End Get
        Set(ByVal value As TelecommunicationsServiceCallType)
            Me._TelecommunicationsServiceCall = Value
        End Set
    End Property

    ''' <summary>
    ''' Code für den Typ des Anrufes
    ''' 
    ''' [R022] Der Typ des Anrufes MUSS übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;TelecommunicationsServiceCall&gt;Mobile&lt;/TelecommunicationsServiceCall&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TelecommunicationsServiceCallCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TelecommunicationsServiceCallCode As TelecommunicationsServiceCallCodeType
        Get
            Return Me._TelecommunicationsServiceCallCode
        End Get
        Set(ByVal value As TelecommunicationsServiceCallCodeType)
            Me._TelecommunicationsServiceCallCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Anfangspreis
    ''' 
    ''' [R043] Falls ein Anfangspreis in Rechnung gestellt wird, KANN dieser übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;CallBaseAmount currency=&quot;EUR&quot;&gt;50&lt;/CallBaseAmount&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CallBaseAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property CallBaseAmount As CallBaseAmountType
        Get
            Return Me._CallBaseAmount
        End Get
        Set(ByVal value As CallBaseAmountType)
            Me._CallBaseAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Gebühren für zusätzliche Leistungen
    ''' 
    ''' [R044] Falls Gebühren für zusätzliche Leistungen in Rechnung gestellt werden, KANN diese
    '''übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;CallExtensionAmount currency=&quot;EUR&quot;&gt;50&lt;/CallExtensionAmount&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CallExtensionAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property CallExtensionAmount As CallExtensionAmountType
        Get
            Return Me._CallExtensionAmount
        End Get
        Set(ByVal value As CallExtensionAmountType)
            Me._CallExtensionAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Preis des durch die Kennzahl gekennzeichneten Einzelangebotes
    ''' 
    ''' [R045] Falls zusätzliche Leistungen in Rechnung gestellt werden, KANN der Einzelpreis der
    '''Leistung übermittelt werden.
    ''' &lt;Price&gt;
    '''  &lt;PriceAmount&gt;1,03&lt;/PriceAmount&gt;
    ''' &lt;/Price&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Price")> _
    Public Property Price As PriceType
        Get
            Return Me._Price
        End Get
        Set(ByVal value As PriceType)
            Me._Price = Value
        End Set
    End Property

    ''' <summary>
    ''' Land des Anrufes oder der Telekommunikationsdienstleistung
    ''' 
    ''' [R046] Der Abrechnungsstandort KANN übermittelt werden
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;Country&gt;
    '''    &lt;IdentificationCode&gt;DE&lt;/IdentificationCode&gt;
    '''    &lt;Name&gt;Deutschland&lt;/Name&gt;
    '''  &lt;/Country&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Country")> _
    Public Property Country As CountryType
        Get
            Return Me._Country
        End Get
        Set(ByVal value As CountryType)
            Me._Country = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer fills this list through the getter when reading, adding one item per
    ''' ExchangeRate element, so the instance created in the constructor must already exist. Items
    ''' are written as repeated ExchangeRate elements directly under the parent, with no wrapper
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ExchangeRate")> _
    Public Property ExchangeRate As Collection(Of ExchangeRateType)
        Get
            Return Me._exchangeRate
        End Get
        Private Set(ByVal value As Collection(Of ExchangeRateType))
            Me._exchangeRate = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer consults a public Boolean named after the member plus Specified and skips the
    ''' element when it returns False. It is read-only and derived from the item count, so adding an
    ''' item is enough to get the element written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property ExchangeRateSpecified As Boolean
        Get
            Return Me.ExchangeRate.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' A parameterless public constructor is required by XmlSerializer. Creating every list here is
    ''' what lets the getters and the Specified checks run on a fresh or deserialized instance.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Me._exchangeRate = New Collection(Of ExchangeRateType)()

        Me._allowanceCharge = New Collection(Of AllowanceChargeType)()

        Me._taxTotal = New Collection(Of TaxTotalType)()

        Me._callDuty = New Collection(Of DutyType)()

        Me._timeDuty = New Collection(Of DutyType)()
    End Sub

    ''' <summary>
    ''' Ein Gruppierungselement für Nachlass-/Zuschlagsinformationen auf Inanspruchnahme des Telekommunikationsdienstleistungsangebotes
    ''' 
    ''' [R054] Die Inanspruchnahme des Telekommunikationsdienstleistungsangebotes KANN einen
    '''Nachlass oder Zuschlag erhalten.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;AllowanceCharge&gt;
    '''    &lt;ChargeIndicator&gt;false&lt;/ChargeIndicator&gt;
    '''    &lt;Amount currencyID="EUR"&gt;10&lt;/Amount&gt;
    '''  &lt;/AllowanceCharge&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AllowanceCharge")> _
    Public Property AllowanceCharge As Collection(Of AllowanceChargeType)
        Get
            Return Me._allowanceCharge
        End Get
        Private Set(ByVal value As Collection(Of AllowanceChargeType))
            Me._allowanceCharge = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty AllowanceCharge list writes no element. Allowances and charges share the list, with
    ''' ChargeIndicator telling them apart.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property AllowanceChargeSpecified As Boolean
        Get
            Return Me.AllowanceCharge.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Eine Gruppe von Geschäftsbegriffen, z.B. zur Festlegung des Steuerbetrags und des
    '''steuerpflichtigen Betrags (Basis) für die Inanspruchnahme des Telekommunikationsdienstleistungsangebotes
    ''' 
    ''' [R055] Die Informationen zur Besteuerung für die Inanspruchnahme des Telekommunikationsdienstleistungsangebotes
    '''KANN übermittelt werden.
    ''' &lt;TelecommunicationsService&gt;
    '''  &lt;TaxTotal&gt;
    '''    &lt;TaxAmount currencyID="EUR"&gt;100&lt;/TaxAmount&gt;
    '''  &lt;/TaxTotal&gt;
    ''' &lt;/TelecommunicationsService&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TaxTotal")> _
    Public Property TaxTotal As Collection(Of TaxTotalType)
        Get
            Return Me._taxTotal
        End Get
        Private Set(ByVal value As Collection(Of TaxTotalType))
            Me._taxTotal = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty TaxTotal list writes no TaxTotal element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property TaxTotalSpecified As Boolean
        Get
            Return Me.TaxTotal.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' CallDuty and TimeDuty hold the same DutyType but are separate lists with their own element
    ''' names. The list an entry is added to decides which element name a reader sees.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CallDuty")> _
    Public Property CallDuty As Collection(Of DutyType)
        Get
            Return Me._callDuty
        End Get
        Private Set(ByVal value As Collection(Of DutyType))
            Me._callDuty = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty CallDuty list writes no element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property CallDutySpecified As Boolean
        Get
            Return Me.CallDuty.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TimeDuty")> _
    Public Property TimeDuty As Collection(Of DutyType)
        Get
            Return Me._timeDuty
        End Get
        Private Set(ByVal value As Collection(Of DutyType))
            Me._timeDuty = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty TimeDuty list writes no element. Each duty list is checked on its own.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property TimeDutySpecified As Boolean
        Get
            Return Me.TimeDuty.Count <> 0
        End Get
    End Property

End Class
