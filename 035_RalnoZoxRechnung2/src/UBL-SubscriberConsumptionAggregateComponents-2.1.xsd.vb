''' <summary>
''' Maps the SubscriberConsumption and SupplierConsumption aggregates of UBL to classes that
''' XmlSerializer reads and writes, with the second nested inside the first through the
''' SupplierConsumption collection. A SubscriberConsumption holds the consumption point, the
''' subscriber party, optional on-account payments and an overall consumption. Each
''' SupplierConsumption holds supplier and customer parties, a consumption, an optional contract and
''' its consumption lines. Single values sit in fields that stay Nothing until set, and their
''' properties then emit no element. Repeatable elements sit in collections created with each
''' object, with read-only Specified flags that suppress empty lists, except ConsumptionLine, which
''' has no such flag.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("SubscriberConsumptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("SubscriberConsumption", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SubscriberConsumptionType

    ''' <summary>
    ''' ConsumptionID, SpecificationTypeCode, Note and TotalMeteredQuantity are basic components in
    ''' CommonBasicComponents-2. The party, point, payment and consumption members take the class's
    ''' aggregate namespace.
    ''' </summary>
    Private _ConsumptionId As ConsumptionIdType

    Private _SpecificationTypeCode As SpecificationTypeCodeType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As New System.Collections.ObjectModel.Collection(Of NoteType)

    ''' <summary>
    ''' The total is stored as given. Nothing in the class sums the consumption lines of the
    ''' supplier consumptions to produce or check it.
    ''' </summary>
    Private _TotalMeteredQuantity As TotalMeteredQuantityType

    Private _SubscriberParty As PartyType

    Private _UtilityConsumptionPoint As ConsumptionPointType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _onAccountPayment As New System.Collections.ObjectModel.Collection(Of OnAccountPaymentType)

    ''' <summary>
    ''' Optional at this level. The supplier-level Consumption is kept separately, and the class
    ''' does not link or total the two.
    ''' </summary>
    Private _Consumption As ConsumptionType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _supplierConsumption As New System.Collections.ObjectModel.Collection(Of SupplierConsumptionType)

    <System.Xml.Serialization.XmlElementAttribute("ConsumptionID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ConsumptionId() As ConsumptionIdType
        Get
            Return Me._ConsumptionId
        End Get
        Set
            Me._ConsumptionId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SpecificationTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SpecificationTypeCode() As SpecificationTypeCodeType
        Get
            Return Me._SpecificationTypeCode
        End Get
        Set
            Me._SpecificationTypeCode = value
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

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TotalMeteredQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TotalMeteredQuantity() As TotalMeteredQuantityType
        Get
            Return Me._TotalMeteredQuantity
        End Get
        Set
            Me._TotalMeteredQuantity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SubscriberParty")>
    Public Property SubscriberParty() As PartyType
        Get
            Return Me._SubscriberParty
        End Get
        Set
            Me._SubscriberParty = value
        End Set
    End Property

    ''' <summary>
    ''' The only Required member of SubscriberConsumption. A missing UtilityConsumptionPoint element
    ''' still deserializes, as Nothing, and is caught only by DataAnnotations validation.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("UtilityConsumptionPoint")>
    Public Property UtilityConsumptionPoint() As ConsumptionPointType
        Get
            Return Me._UtilityConsumptionPoint
        End Get
        Set
            Me._UtilityConsumptionPoint = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OnAccountPayment")>
    Public Property OnAccountPayment() As System.Collections.ObjectModel.Collection(Of OnAccountPaymentType)
        Get
            Return Me._onAccountPayment
        End Get
        Private Set
            Me._onAccountPayment = value
        End Set
    End Property

    ''' <summary>
    ''' With no payments on account added this returns False, so no OnAccountPayment element is
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property OnAccountPaymentSpecified() As Boolean
        Get
            Return Me.OnAccountPayment.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Consumption")>
    Public Property Consumption() As ConsumptionType
        Get
            Return Me._Consumption
        End Get
        Set
            Me._Consumption = value
        End Set
    End Property

    ''' <summary>
    ''' Each SupplierConsumption element becomes one SupplierConsumptionType appended here in
    ''' document order, so one subscriber consumption can carry several supplier consumptions.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SupplierConsumption")>
    Public Property SupplierConsumption() As System.Collections.ObjectModel.Collection(Of SupplierConsumptionType)
        Get
            Return Me._supplierConsumption
        End Get
        Private Set
            Me._supplierConsumption = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property SupplierConsumptionSpecified() As Boolean
        Get
            Return Me.SupplierConsumption.Count <> 0
        End Get
    End Property

End Class

''' <summary>
''' Describes one supplier consumption inside a subscriber consumption. Its XmlRoot lets it also be
''' serialized alone as a SupplierConsumption root element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("SupplierConsumptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("SupplierConsumption", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SupplierConsumptionType

    ''' <summary>
    ''' Several Description elements are kept here in order, and DescriptionSpecified hides the
    ''' element when the list is empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As New System.Collections.ObjectModel.Collection(Of DescriptionType)

    ''' <summary>
    ''' Both utility parties are plain PartyType values, told apart only by their element names.
    ''' </summary>
    Private _UtilitySupplierParty As PartyType

    Private _UtilityCustomerParty As PartyType

    Private _Consumption As ConsumptionType

    Private _Contract As ContractType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _consumptionLine As New System.Collections.ObjectModel.Collection(Of ConsumptionLineType)

    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As System.Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set
            Me._description = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("UtilitySupplierParty")>
    Public Property UtilitySupplierParty() As PartyType
        Get
            Return Me._UtilitySupplierParty
        End Get
        Set
            Me._UtilitySupplierParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("UtilityCustomerParty")>
    Public Property UtilityCustomerParty() As PartyType
        Get
            Return Me._UtilityCustomerParty
        End Get
        Set
            Me._UtilityCustomerParty = value
        End Set
    End Property

    ''' <summary>
    ''' Required here, unlike Consumption on SubscriberConsumptionType. A Nothing value fails only
    ''' DataAnnotations validation, not deserialization.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("Consumption")>
    Public Property Consumption() As ConsumptionType
        Get
            Return Me._Consumption
        End Get
        Set
            Me._Consumption = value
        End Set
    End Property

    ''' <summary>
    ''' Optional; when left as Nothing, no Contract element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Contract")>
    Public Property Contract() As ContractType
        Get
            Return Me._Contract
        End Get
        Set
            Me._Contract = value
        End Set
    End Property

    ''' <summary>
    ''' Required passes whenever the collection is non-null, and the field is created with the
    ''' object, so an empty ConsumptionLine list passes validation. With no Specified property, the
    ''' serializer writes one ConsumptionLine element per item, and none when the list is empty.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("ConsumptionLine")>
    Public Property ConsumptionLine() As System.Collections.ObjectModel.Collection(Of ConsumptionLineType)
        Get
            Return Me._consumptionLine
        End Get
        Private Set
            Me._consumptionLine = value
        End Set
    End Property

End Class
