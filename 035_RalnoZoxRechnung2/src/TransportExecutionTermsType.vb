' Holds the terms attached to a transport execution as an XML-serializable object in the UBL
' CommonAggregateComponents-2 namespace. Seven members are repeatable lists created in the
' constructor, each with a read-only Specified flag that the XML serializer checks before writing
' it. Four members are single PaymentTermsType references. The two special-terms lists and
' ChangeConditions are written into CommonBasicComponents-2, and the remaining members use the
' class namespace.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel
Imports System.Diagnostics


<Serializable(),  _
 DebuggerStepThrough(),  _
 DesignerCategory("code"),  _
 XmlType("TransportExecutionTermsType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 XmlRoot("TransportExecutionTerms", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>  _
Public Class TransportExecutionTermsType

<XmlIgnore()>  _
Private _transportUserSpecialTerms As Collection(Of TransportUserSpecialTermsType)

<XmlIgnore()>  _
Private _transportServiceProviderSpecialTerms As Collection(Of TransportServiceProviderSpecialTermsType)

<XmlIgnore()>  _
Private _changeConditions As Collection(Of ChangeConditionsType)

<XmlIgnore()>  _
Private _paymentTerms As Collection(Of PaymentTermsType)

<XmlIgnore()>  _
Private _deliveryTerms As Collection(Of DeliveryTermsType)

''' <summary>
''' PaymentTermsType is used for the PaymentTerms list and also for four single members. Only the
''' element name separates, for example, a BonusPaymentTerms value from an entry in PaymentTerms.
''' Renaming an XmlElement therefore changes which property receives the data when XML is read.
''' </summary>
Private _BonusPaymentTerms As PaymentTermsType

Private _CommissionPaymentTerms As PaymentTermsType

Private _PenaltyPaymentTerms As PaymentTermsType

<XmlIgnore()>  _
Private _environmentalEmission As Collection(Of EnvironmentalEmissionType)

<XmlIgnore()>  _
Private _notificationRequirement As Collection(Of NotificationRequirementType)

Private _ServiceChargePaymentTerms As PaymentTermsType

''' <summary>
''' The explicit CommonBasicComponents-2 namespace applies to this element only. An element with the
''' same name in the aggregate namespace would not bind here.
''' </summary>
<XmlElement("TransportUserSpecialTerms", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property TransportUserSpecialTerms() As Collection(Of TransportUserSpecialTermsType)
Get
Return Me._transportUserSpecialTerms
End Get
Private set
Me._transportUserSpecialTerms = value
End Set
End Property

''' <summary>
''' The XML serializer finds this flag by its Specified naming rule. Zero items give False and no
''' element is written; two items give True and two sibling TransportUserSpecialTerms elements.
''' </summary>
<XmlIgnore()>  _
Public ReadOnly Property TransportUserSpecialTermsSpecified() As Boolean
Get
Return ((Me.TransportUserSpecialTerms.Count <> 0))
End Get
End Property

''' <summary>
''' All seven lists are created here because the Specified getters call Count on them. Their setters
''' are private, so XML reading fills these instances instead of assigning new ones.
''' </summary>
Public Sub New
MyBase.New
Me._transportUserSpecialTerms = New Collection(Of TransportUserSpecialTermsType)
Me._transportServiceProviderSpecialTerms = New Collection(Of TransportServiceProviderSpecialTermsType)
Me._changeConditions = New Collection(Of ChangeConditionsType)
Me._paymentTerms = New Collection(Of PaymentTermsType)
Me._deliveryTerms = New Collection(Of DeliveryTermsType)
Me._environmentalEmission = New Collection(Of EnvironmentalEmissionType)
Me._notificationRequirement = New Collection(Of NotificationRequirementType)
End Sub

<XmlElement("TransportServiceProviderSpecialTerms", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property TransportServiceProviderSpecialTerms() As Collection(Of TransportServiceProviderSpecialTermsType)
Get
Return Me._transportServiceProviderSpecialTerms
End Get
Private set
Me._transportServiceProviderSpecialTerms = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property TransportServiceProviderSpecialTermsSpecified() As Boolean
Get
Return ((Me.TransportServiceProviderSpecialTerms.Count <> 0))
End Get
End Property

<XmlElement("ChangeConditions", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Property ChangeConditions() As Collection(Of ChangeConditionsType)
Get
Return Me._changeConditions
End Get
Private set
Me._changeConditions = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property ChangeConditionsSpecified() As Boolean
Get
Return ((Me.ChangeConditions.Count <> 0))
End Get
End Property

''' <summary>
''' PaymentTerms uses the class namespace, unlike ChangeConditions just above. One element sequence
''' of this type therefore mixes the two namespaces when it is read or written.
''' </summary>
<XmlElement("PaymentTerms")>  _
Public Property PaymentTerms() As Collection(Of PaymentTermsType)
Get
Return Me._paymentTerms
End Get
Private set
Me._paymentTerms = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property PaymentTermsSpecified() As Boolean
Get
Return ((Me.PaymentTerms.Count <> 0))
End Get
End Property

<XmlElement("DeliveryTerms")>  _
Public Property DeliveryTerms() As Collection(Of DeliveryTermsType)
Get
Return Me._deliveryTerms
End Get
Private set
Me._deliveryTerms = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property DeliveryTermsSpecified() As Boolean
Get
Return ((Me.DeliveryTerms.Count <> 0))
End Get
End Property

''' <summary>
''' The single payment-terms members have no Specified flag. Each is written only when it is not
''' Nothing, and it stays Nothing when its element is absent on reading.
''' </summary>
<XmlElement("BonusPaymentTerms")>  _
Public Property BonusPaymentTerms() As PaymentTermsType
Get
Return Me._BonusPaymentTerms
End Get
Set
Me._BonusPaymentTerms = value
End Set
End Property

<XmlElement("CommissionPaymentTerms")>  _
Public Property CommissionPaymentTerms() As PaymentTermsType
Get
Return Me._CommissionPaymentTerms
End Get
Set
Me._CommissionPaymentTerms = value
End Set
End Property

<XmlElement("PenaltyPaymentTerms")>  _
Public Property PenaltyPaymentTerms() As PaymentTermsType
Get
Return Me._PenaltyPaymentTerms
End Get
Set
Me._PenaltyPaymentTerms = value
End Set
End Property

''' <summary>
''' EnvironmentalEmission and NotificationRequirement follow the same list pattern: callers add to
''' the returned instance, and an empty list writes nothing.
''' </summary>
<XmlElement("EnvironmentalEmission")>  _
Public Property EnvironmentalEmission() As Collection(Of EnvironmentalEmissionType)
Get
Return Me._environmentalEmission
End Get
Private set
Me._environmentalEmission = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property EnvironmentalEmissionSpecified() As Boolean
Get
Return ((Me.EnvironmentalEmission.Count <> 0))
End Get
End Property

<XmlElement("NotificationRequirement")>  _
Public Property NotificationRequirement() As Collection(Of NotificationRequirementType)
Get
Return Me._notificationRequirement
End Get
Private set
Me._notificationRequirement = value
End Set
End Property

<XmlIgnore()>  _
Public ReadOnly Property NotificationRequirementSpecified() As Boolean
Get
Return ((Me.NotificationRequirement.Count <> 0))
End Get
End Property

<XmlElement("ServiceChargePaymentTerms")>  _
Public Property ServiceChargePaymentTerms() As PaymentTermsType
Get
Return Me._ServiceChargePaymentTerms
End Get
Set
Me._ServiceChargePaymentTerms = value
End Set
End Property
End Class
