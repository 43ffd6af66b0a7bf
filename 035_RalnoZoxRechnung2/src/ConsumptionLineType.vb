Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' One consumption line, serializable on its own as a ConsumptionLine root element. ID,
''' ParentDocumentLineReferenceID, InvoicedQuantity and LineExtensionAmount go to the basic
''' components namespace. Period, Delivery, AllowanceCharge, TaxTotal, UtilityItem, Price and
''' UnstructuredPrice have no Namespace argument and share this type's aggregate namespace.
''' </summary>
<Serializable(), _
 DebuggerStepThrough(), _
 DesignerCategory("code"), _
 CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("ConsumptionLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ConsumptionLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class ConsumptionLineType

    ''' <summary>
    ''' Id, InvoicedQuantity, LineExtensionAmount and UtilityItem carry Required. DataAnnotations
    ''' validation fails only when one of them is Nothing, since AllowEmptyStrings has no effect on
    ''' non-string types. Serialization itself does not enforce this.
    ''' </summary>
    Private _Id As IdType

    Private _ParentDocumentLineReferenceId As ParentDocumentLineReferenceIdType

    Private _InvoicedQuantity As InvoicedQuantityType

    Private _LineExtensionAmount As LineExtensionAmountType

    Private _Period As PeriodType

    <System.Xml.Serialization.XmlIgnore()> _
    Private _delivery As Collection(Of DeliveryType)

    <System.Xml.Serialization.XmlIgnore()> _
    Private _allowanceCharge As Collection(Of AllowanceChargeType)

    <System.Xml.Serialization.XmlIgnore()> _
    Private _taxTotal As Collection(Of TaxTotalType)

    Private _UtilityItem As UtilityItemType

    Private _Price As PriceType

    Private _UnstructuredPrice As UnstructuredPriceType

    ''' <summary>
    ''' Eindeutige Kennung der Position
    ''' [R026] Die fortlaufende Positionsnummer [positionsnummer] MUSS übermittelt werden.
    ''' &lt;cac:InvoiceLine&gt;
    '''    &lt;cbc:ID&gt;1&lt;/cbc:ID&gt;
    ''' &lt;/cac:InvoiceLine&gt;
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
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
    ''' Die Referenz zur Bestell-Positions-ID  
    ''' [R027] Die Beziehung zur Bestellposition MUSS übermittelt werden, falls diese
    '''Information in den Geschäftsvorfall Vorinformationen enthalten ist.
    ''' &lt;cac:InvoiceLine&gt;
    '''   &lt;cbc:ParentDocumentLineReferenceID&gt;0815&lt;/cbc:ParentDocumentLineReferenceID&gt;
    ''' &lt;/cac:InvoiceLine&gt;
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ParentDocumentLineReferenceID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ParentDocumentLineReferenceId As ParentDocumentLineReferenceIdType
        Get
            Return Me._ParentDocumentLineReferenceId
        End Get
        Set(ByVal value As ParentDocumentLineReferenceIdType)
            Me._ParentDocumentLineReferenceId = Value
        End Set
    End Property

    ''' <summary>
    ''' Menge der berechneten Einheiten
    ''' ``
    ''' [R037] Die Menge der berechneten Einheiten [berechnungsmenge-nutzung] MUSS übermittelt
    '''werden.
    ''' [R038] Der Maßeinheitencode für die Menge der berechneten Einheiten
    ''' [maßeinheitencode-berechnungsmenge] SOLLTE übermittelt werden.
    ''' ``
    ''' &lt;InvoicedQuantity unitcode="C62"&gt;1&lt;/InvoicedQuantity&gt;
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("InvoicedQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property InvoicedQuantity As InvoicedQuantityType
        Get
            Return Me._InvoicedQuantity
        End Get
        Set(ByVal value As InvoicedQuantityType)
            Me._InvoicedQuantity = Value
        End Set
    End Property

    ''' <summary>
    ''' Gesamtwert nach Verrechnung von Zu-/-Abschlägen ohne Umsatzsteuer, ggf. ohne
    '''gewünschten Abruf kostenpflichtiger Bezahlfernsehen-Programme, falls für die Inanspruchnahme
    '''des Telekommunikationsdienstleistungsangebotes als Teiltrennungssatz übermittelt
    '''</summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("LineExtensionAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property LineExtensionAmount As LineExtensionAmountType
        Get
            Return Me._LineExtensionAmount
        End Get
        Set(ByVal value As LineExtensionAmountType)
            Me._LineExtensionAmount = Value
        End Set
    End Property

    ''' <summary>
    ''' Declaration order is the written element order because no Order is given. Keep the
    ''' properties in the schema's sequence. Nothing leaves out the Period element, and a line holds
    ''' at most one period.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Period")> _
    Public Property Period As PeriodType
        Get
            Return Me._Period
        End Get
        Set(ByVal value As PeriodType)
            Me._Period = Value
        End Set
    End Property

    ''' <summary>
    ''' Read through the getter: XmlSerializer adds one item per Delivery element to the list the
    ''' constructor created. Items are written unwrapped, directly under the line.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Delivery")> _
    Public Property Delivery As Collection(Of DeliveryType)
        Get
            Return Me._delivery
        End Get
        Private Set(ByVal value As Collection(Of DeliveryType))
            Me._delivery = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty Delivery list writes no Delivery element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property DeliverySpecified As Boolean
        Get
            Return Me.Delivery.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Every list must exist before deserialization adds to it and before any Specified check reads
    ''' its count.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Me._delivery = New Collection(Of DeliveryType)()

        Me._allowanceCharge = New Collection(Of AllowanceChargeType)()

        Me._taxTotal = New Collection(Of TaxTotalType)()
    End Sub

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
    ''' An empty AllowanceCharge list writes no element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property AllowanceChargeSpecified As Boolean
        Get
            Return Me.AllowanceCharge.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Eine Gruppe von Geschäftsbegriffen, z.B. zur Festlegung des Steuerbetrags und des
    '''steuerpflichtigen Betrags (Basis) für die Rechnungs- oder Vorauszahlungsposition.
    ''' [R031] Die Steuerinformationen SOLLTEN übermittelt werden, wenn die Umsatzsteuer
    '''[umsatzsteuerpflichtiges-element] für die Position der Rechnung ausgewiesen wird.
    ''' &lt;TaxTotal&gt;
    '''   &lt;TaxAmount currencyID="EUR"&gt;1&lt;/TaxAmount&gt;
    ''' &lt;/TaxTotal&gt;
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
    ''' An empty TaxTotal list writes no element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property TaxTotalSpecified As Boolean
        Get
            Return Me.TaxTotal.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' UtilityItem sits between TaxTotal and Price in the written output.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("UtilityItem")> _
    Public Property UtilityItem As UtilityItemType
        Get
            Return Me._UtilityItem
        End Get
        Set(ByVal value As UtilityItemType)
            Me._UtilityItem = Value
        End Set
    End Property

    ''' <summary>
    ''' Ein Gruppierungselement für Informationen über den Preis, der für die Position gilt.
    ''' ``
    ''' [R032] Der Nettoeinzelpreis [literal-nettopreis] MUSS übermittelt werden.
    ''' Er MUSS abzüglich der evtl. berechneten Zu- oder Abschläge pro Einheit verstanden
    '''werden und DARF NICHT bereits Umsatzsteuer enthalten.
    ''' ``
    ''' &lt;cac:Price&gt;
    '''   &lt;cbc:PriceAmount&gt;1.03&lt;/cbc:PriceAmount&gt;
    ''' &lt;/cac:Price&gt;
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
    ''' Price and UnstructuredPrice are independent properties. Nothing here makes them exclusive,
    ''' and both are written if both are set.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("UnstructuredPrice")> _
    Public Property UnstructuredPrice As UnstructuredPriceType
        Get
            Return Me._UnstructuredPrice
        End Get
        Set(ByVal value As UnstructuredPriceType)
            Me._UnstructuredPrice = Value
        End Set
    End Property

End Class
