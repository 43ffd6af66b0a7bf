' Defines the XML-serializable data model for a document whose root element is "FN": a header
' carrying app and device details, followed by repeated "DS" data sets. XmlFNLogistik and
' XmlFNContract share the header and the root name "FN" and differ only in the item type of their
' DS list. The root name alone cannot tell the two apart, so an XmlSerializer must be built for
' the concrete class that is expected. Every data set class turns its child nodes into typed
' properties, and most string members start as "" rather than Nothing.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace EntityJALVEVIA
''' <summary>
''' Shared header for both root document types. Serialized on its own, without a subclass, its root
''' element would be named after the class, because this XmlRoot sets no ElementName.
''' </summary>
<Serializable()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(AnonymousType:=True)>
<XmlRootAttribute([Namespace]:="", IsNullable:=False)>
Public Class FNHeader
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Filled from a nested "App" element. It has no initializer, so it stays Nothing when the
    ''' element is missing or when the object is built in code.
    ''' </summary>
    Public Property App As FNApp
    Public Property Filename As String = ""
    Public Property VersionID As String = ""
    Public Property Authorisation As String = ""

    Public Property Language As String = ""
    Public Property OrgRoot As String = ""

    ''' <summary>
    ''' These read-only shortcuts return "" while App is Nothing, so callers need no null check.
    ''' XmlSerializer skips read-only properties, so none of these values is written to or read from
    ''' XML.
    ''' </summary>
    Public ReadOnly Property App_Version As String
        Get
            If (App Is Nothing) Then Return ""
            Return App.Version
        End Get
    End Property
    Public ReadOnly Property App_DEVICE_ID As String
        Get
            If (App Is Nothing) Then Return ""
            Return App.DEVICE_ID
        End Get
    End Property
    Public ReadOnly Property App_DEVICE_MODEL As String
        Get
            If (App Is Nothing) Then Return ""
            Return App.DEVICE_MODEL
        End Get
    End Property
    Public ReadOnly Property App_DEVICE_NAME As String
        Get
            If (App Is Nothing) Then Return ""
            Return App.DEVICE_NAME
        End Get
    End Property
    Public ReadOnly Property App_DEVICE_MANUFACTURER As String
        Get
            If (App Is Nothing) Then Return ""
            Return App.DEVICE_MANUFACTURER
        End Get
    End Property

End Class
''' <summary>
''' Logistics variant of the "FN" root. Each DS item is an FNDS, which can hold any of the logistics
''' document kinds.
''' </summary>
<Serializable()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(AnonymousType:=True)>
<XmlRootAttribute([Namespace]:="", IsNullable:=False, ElementName:="FN")>
Public Class XmlFNLogistik
    Inherits FNHeader
    Public Sub New()

    End Sub


    ''' <summary>
    ''' XmlElement without a wrapper name puts each item directly under the root as its own "DS"
    ''' element. The list has no initializer, so a document built in code must assign one before
    ''' adding items.
    ''' </summary>
    <XmlElementAttribute("DS")>
    Public Property DS() As System.Collections.Generic.List(Of FNDS)
End Class
''' <summary>
''' Contract variant of the same "FN" root, with FNDSContract items in DS.
''' </summary>
<Serializable()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(AnonymousType:=True)>
<XmlRootAttribute([Namespace]:="", IsNullable:=False, ElementName:="FN")>
Public Class XmlFNContract
    Inherits FNHeader
    Public Sub New()

    End Sub
    <XmlElementAttribute("DS")>
    Public Property DS() As System.Collections.Generic.List(Of FNDSContract)
End Class
''' <summary>
''' Holds app version and device identity. FNHeader reaches these values through its App_
''' properties.
''' </summary>
<Serializable()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(AnonymousType:=True)>
Public Class FNApp
    Public Sub New()

    End Sub
    Public Property Version As String = ""
    Public Property DEVICE_ID As String = ""
    Public Property DEVICE_MODEL As String = ""
    Public Property DEVICE_NAME As String = ""
    Public Property DEVICE_MANUFACTURER As String = ""
End Class


<Serializable()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDS


    Public Sub New()
        Marker = ""
    End Sub
    ''' <summary>
    ''' The constructor assigns "" again, so Marker is never Nothing after construction.
    ''' </summary>
    Public Property Marker As String = ""

    ''' <summary>
    ''' This follows XmlSerializer's "Specified" convention. While it is False, Marker is left out
    ''' of the output, even when Marker has a value. On deserialization it becomes True when a
    ''' Marker element is present. It is never written to XML itself.
    ''' </summary>
    <XmlIgnore()>
    Public Property MarkerSpecified As Boolean

    Public Property TransportDeliveryNote As FNDSTransportDeliveryNote
    Public Property DeliveryConfirmation As FNDSDeliveryConfirmation

    Public Property TransportOrder As FNDSTransportOrder
    Public Property SupplyInformation As FNDSSupplyInformation
    Public Property AcceptanceNote As FNDSAcceptanceNote
    Public Property SupplierDeliveryNote As FNDSSupplierDeliveryNote

    ''' <summary>
    ''' With XmlElement on an array, each "Transport" node appears directly under DS with no
    ''' wrapper. A Nothing array writes no nodes at all.
    ''' </summary>
    <XmlElement("Transport")>
    Public Property Transport As FNDSTransport()
    Public Property Address As FNDSAddress
    <XmlElement("Project")>
    Public Property Project As FNDSProject()

    <XmlElement("Picture")>
    Public Property Picture As FNDSPicture()

    <XmlElement("Documents")>
    Public Property DocumentsNG As FNDSDocumentNG()



    ''' <summary>
    ''' The XML name differs from the property name. This array reads and writes "Stapelhohen"
    ''' nodes, just as DocumentsNG maps to "Documents" and SignaturesNG to "Signatures".
    ''' </summary>
    <XmlElement("Stapelhohen")>
    Public Property Stapels As FNDSStapel()

    <XmlElement("CertificationNG")>
    Public Property CertificationNG As FNDSCertificationNG()
    <XmlElement("Signatures")>
    Public Property SignaturesNG As FNDSSignatureNG()
    <XmlElement("Status")>
    Public Property Status As FNDSStatus()

    <XmlElement("Status_TO")>
    Public Property Status_TO As FNDSStatus_TO

    ''' <summary>
    ''' Single element named "KARTE_GEO", unlike the repeated arrays around it.
    ''' </summary>
    <XmlElement("KARTE_GEO")>
    Public Property KarteGeo As FNDSKarte

    <XmlElement("BillingInformation")>
    Public Property BillingInformation As FNDSBillingInformation()

    <XmlElement("WoodYardInformation")>
    Public Property WoodYardInformation As FNDSWoodYardInformation()


End Class
<Serializable()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSContract


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Contract data uses List(Of) rather than arrays. With XmlElement, each item is still a
    ''' repeated, unwrapped element under DS.
    ''' </summary>
    <XmlElement("Contract")>
    Public Property Vertrag As FNDSVertragNG
    <XmlElement("ContractQuantities")>
    Public Property VertragMenge As List(Of FNDSVertragMengeNG)
    <XmlElement("ContractPrices")>
    Public Property VertragPreis As List(Of FNDSVertragPreisNG)
    Public Property Address As FNDSAddress
    <XmlElement("CertificationNG")>
    Public Property CertificationNG As List(Of FNDSCertificationNG)
    <XmlElement("Signatures")>
    Public Property SignaturesNG As List(Of FNDSSignatureNG)
End Class


<Serializable()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSAcceptanceNote

    Public Sub New()

    End Sub

    Public Property AcceptanceNoteNumber As String = ""
    ''' <summary>
    ''' Members marked XmlIgnore, up to EINGABE_TARA, live only in memory. They are never read from
    ''' or written to XML, so they stay "" after deserialization unless code sets them.
    ''' </summary>
    <XmlIgnore()>
    Public Property UA_ID As String = ""
    <XmlIgnore()>
    Public Property FUHR_ID As String = ""
    <XmlIgnore()>
    Public Property MESS_DATUM As String = ""
    <XmlIgnore()>
    Public Property MESS_TIME_IN As String = ""
    <XmlIgnore()>
    Public Property MESS_TIME_OUT As String = ""
    <XmlIgnore()>
    Public Property KU_UEBRNR_ID As String = ""
    <XmlIgnore()>
    Public Property FUHR_BRUTTO As String = ""
    <XmlIgnore()>
    Public Property FUHR_TARA As String = ""
    <XmlIgnore()>
    Public Property FUHR_NETTO As String = ""
    <XmlIgnore()>
    Public Property EH_GES_MENGE As String = ""
    <XmlIgnore()>
    Public Property EINGABE_BRUTTO As String = ""
    <XmlIgnore()>
    Public Property EINGABE_TARA As String = ""
    Public Property GUID As String = ""
    Public Property GUID2 As String = ""
    Public Property CreationDate As String = ""
    Public Property CreationTime As String = ""

    ''' <summary>
    ''' Starts as an empty list, so callers can add to it without a null check. Each entry becomes
    ''' its own "Certification" text element. An empty list writes none.
    ''' </summary>
    <XmlElement("Certification")>
    Public Property Certification As New List(Of String)
    Public Property Quantity As String = ""
    Public Property QuantityUnit As String = ""
    Public Property DeliveryReaction As String = ""
    Public Property ForestTerritory As String = ""
    Public Property Origin As String = ""

    ''' <summary>
    ''' The getter passes the stored text through FunctionHelper.RemoveCarriageChar with " " as the
    ''' second argument. Serialization uses the getter, so that result is what gets written out. The
    ''' setter stores the raw value unchanged.
    ''' </summary>
    Public Property AdditionalInformation As String
        Get
            Return FunctionHelper.RemoveCarriageChar(_AdditionalInformation, " ")
        End Get
        Set(value As String)
            _AdditionalInformation = value
        End Set
    End Property
    Private _AdditionalInformation As String = ""

    Public Property ClearingUnit As String = ""
    Public Property NumberOfLoadingPoints As String = ""
    Public Property SnowChains As String = ""
    Public Property PreTransportation As String = ""
    Public Property CustomersContractNumber As String = ""
    Public Property SuppliersContractNumber As String = ""
    Public Property SuppliersInformationNumber As String = ""
    Public Property DeliveryConfirmationNumber As String = ""
    Public Property TransportPurchaseRequisitionNumber As String = ""
    Public Property TransportOrderNumber As String = ""
    Public Property TransportDeliveryNumber As String = ""
    Public Property SupplierDeliveryNumber As String = ""
    Public Property TransportOrderGUID As String = ""
    Public Property TransportOrderGUID2 As String = ""
    Public Property TransportDeliveryNoteGUID As String = ""
    Public Property TransportDeliveryNoteGUID2 As String = ""

End Class
''' <summary>
''' Delivery confirmation data set. It inherits members from FNDSFreiFields in addition to its own.
''' </summary>
<Serializable()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSDeliveryConfirmation
    Inherits FNDSFreiFields


    Public Sub New()

    End Sub
    Public Property ConfirmationOfDeliveryNumber As String = ""
    Public Property GUID As String = ""
    Public Property GUID2 As String = ""
    Public Property CreationDate As String = ""
    Public Property CreationTime As String = ""

    ''' <summary>
    ''' Same behavior as the acceptance note list: each entry becomes a repeated "Certification"
    ''' element.
    ''' </summary>
    <XmlElement("Certification")>
    Public Property Certification As New List(Of String)

    Public Property Assortment As String = ""
    Public Property Species As String = ""
    Public Property Quality As String = ""
    Public Property Quantity As String = ""
    Public Property QuantityUnit As String = ""
    Public Property MeansOfTransportation As String = ""
    Public Property StartDate As String = ""
    Public Property StartTime As String = ""
    Public Property FinishDate As String = ""
    Public Property FinishTime As String = ""
    Public Property DeliveryAddressPositionNumber As String = ""
    Public Property CustomersContractNumber As String = ""
    Public Property SuppliersContractNumber As String = ""
    Public Property CustomersDeliverypositionnumber As String = ""
    Public Property SuppliersProjectNumber As String = ""
    Public Property Parity As String = ""
    Public Property SuppliersInformationNumber As String = ""

    ''' <summary>
    ''' As on the acceptance note, reads and XML output go through RemoveCarriageChar, while the
    ''' backing field keeps whatever was assigned.
    ''' </summary>
    Public Property AdditionalInformation As String
        Get
            Return FunctionHelper.RemoveCarriageChar(_AdditionalInformation, " ")
        End Get
        Set(value As String)
            _AdditionalInformation = value
        End Set
    End Property
    Private _AdditionalInformation As String = ""

End Class

End Namespace
