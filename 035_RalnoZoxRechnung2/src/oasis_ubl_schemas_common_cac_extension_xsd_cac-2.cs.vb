' Holds a UBL notification requirement for XML serialization: a required notification type code,
' two optional duration measures, and repeating lists of parties, periods and locations. The
' constructor creates each list, so callers and XmlSerializer add items through the getters
' instead of replacing the lists. Each list has a read-only companion flag that XmlSerializer
' finds by its Specified suffix, which drops an empty list from the output.
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations

<System.Serializable>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Xml.Serialization.XmlType("NotificationRequirementType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Diagnostics.DebuggerStepThrough>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlRoot("NotificationRequirement", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class NotificationRequirementType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _notifyParty As Collection(Of PartyType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _notificationPeriod As Collection(Of PeriodType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _notificationLocation As Collection(Of LocationType)

    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElement("NotificationTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NotificationTypeCode As NotificationTypeCodeType

    ''' <summary>
    ''' These are optional single elements: when one is left as Nothing, XmlSerializer writes no
    ''' element for it.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("PostEventNotificationDurationMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PostEventNotificationDurationMeasure As PostEventNotificationDurationMeasureType

    <System.Xml.Serialization.XmlElement("PreEventNotificationDurationMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PreEventNotificationDurationMeasure As PreEventNotificationDurationMeasureType

    ''' <summary>
    ''' NotifyParty, NotificationPeriod and NotificationLocation give no Namespace, so they take the
    ''' aggregate-components namespace from the XmlType, unlike the basic-component elements above.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("NotifyParty")>
    Public Property NotifyParty As Collection(Of PartyType)
        Get
            Return _notifyParty
        End Get
        Private Set(value As Collection(Of PartyType))
            _notifyParty = value
        End Set
    End Property

    ''' <summary>
    ''' The flag is derived from the list rather than stored, so it cannot drift from the content.
    ''' One party gives True and an empty list gives False. It has no setter, so nothing outside the
    ''' class can change it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NotifyPartySpecified As Boolean
        Get
            Return NotifyParty.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Every list starts empty, which keeps the Count calls in the Specified flags from hitting
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        _notifyParty = New Collection(Of PartyType)
        _notificationPeriod = New Collection(Of PeriodType)
        _notificationLocation = New Collection(Of LocationType)
    End Sub

    <System.Xml.Serialization.XmlElement("NotificationPeriod")>
    Public Property NotificationPeriod As Collection(Of PeriodType)
        Get
            Return _notificationPeriod
        End Get
        Private Set(value As Collection(Of PeriodType))
            _notificationPeriod = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NotificationPeriodSpecified As Boolean
        Get
            Return NotificationPeriod.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElement("NotificationLocation")>
    Public Property NotificationLocation As Collection(Of LocationType)
        Get
            Return _notificationLocation
        End Get
        Private Set(value As Collection(Of LocationType))
            _notificationLocation = value
        End Set
    End Property

    ''' <summary>
    ''' This applies the same count rule as NotifyPartySpecified, but to locations: zero locations
    ''' means no NotificationLocation element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NotificationLocationSpecified As Boolean
        Get
            Return NotificationLocation.Count <> 0
        End Get
    End Property
End Class
