' Holds a transport order on top of FNDSFreiFields. It carries numbers and identifiers, creation
' date and time, and quantity and residual amount with units. It also carries start and finish
' values with a second set of Original values, trafficability, clearing unit, certifications and
' several contract and reference numbers. Every string and the certification list start empty, so
' XmlSerializer writes each string element even when unset. Only AdditionalInformation is changed
' on read, and everything else, dates included, passes through as text. The Imports line lets the
' class write XmlElement without the namespace prefix.
Imports System.Xml.Serialization

Namespace EntityJALVEVIA

<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSTransportOrder
    Inherits FNDSFreiFields

    Private transportOrderNumberField As String = ""
    Private externalTransportOrderNumberField As String = ""
    Private gUIDField As String = ""
    Private gUID2Field As String = ""
    ''' <summary>
    ''' The order has only GUID_GROUPING, whereas FNDSTransportDeliveryNote also has NUMMER_GROUPING
    ''' and GUID_LADUNG.
    ''' </summary>
    Private gUIDGroupingField As String = ""
    Private creationDateField As String = ""
    Private creationTimeField As String = ""
    Private quantityField As String = ""
    Private quantityUnitField As String = ""
    Private startDateField As String = ""
    Private startTimeField As String = ""
    Private finishDateField As String = ""
    Private finishTimeField As String = ""
    Private startDateOriginalField As String = ""
    Private startTimeOriginalField As String = ""
    Private finishDateOriginalField As String = ""
    Private finishTimeOriginalField As String = ""
    Private trafficabilityField As String = ""
    Private trafficRestrictionField As String = ""
    Private additionalInformationField As String = ""
    Private clearingUnitField As String = ""
    Private customersContractNumberField As String = ""
    Private suppliersContractNumberField As String = ""
    Private suppliersInformationNumberField As String = ""
    Private carrierContractNumberField As String = ""
    Private deliveryConfirmationNumberField As String = ""
    Private transportPurchaseNumberField As String = ""
    Private serviceContractNumberField As String = ""
    Private suppliersProjectNumberField As String = ""
    Private preTransportationField As String = ""
    Private certificationField As List(Of String) = New List(Of String)()
    Private residualAmountField As String = ""
    Private rAQuantityUnitField As String = ""

    ''' <summary>
    ''' TransportOrderNumber and ExternalTransportOrderNumber are separate values, and nothing fills
    ''' one from the other.
    ''' </summary>
    Public Property TransportOrderNumber() As String
        Get
            Return Me.transportOrderNumberField
        End Get
        Set
            Me.transportOrderNumberField = value
        End Set
    End Property

    Public Property ExternalTransportOrderNumber() As String
        Get
            Return Me.externalTransportOrderNumberField
        End Get
        Set
            Me.externalTransportOrderNumberField = value
        End Set
    End Property

    Public Property GUID() As String
        Get
            Return Me.gUIDField
        End Get
        Set
            Me.gUIDField = value
        End Set
    End Property

    Public Property GUID2() As String
        Get
            Return Me.gUID2Field
        End Get
        Set
            Me.gUID2Field = value
        End Set
    End Property

    Public Property GUID_GROUPING() As String
        Get
            Return Me.gUIDGroupingField
        End Get
        Set
            Me.gUIDGroupingField = value
        End Set
    End Property

    Public Property CreationDate() As String
        Get
            Return Me.creationDateField
        End Get
        Set
            Me.creationDateField = value
        End Set
    End Property

    Public Property CreationTime() As String
        Get
            Return Me.creationTimeField
        End Get
        Set
            Me.creationTimeField = value
        End Set
    End Property

    ''' <summary>
    ''' The short XmlElement form works through the Imports line. Each list entry becomes its own
    ''' Certification element, and an empty list writes none.
    ''' </summary>
    <XmlElement("Certification")>
    Public Property Certification() As List(Of String)
        Get
            Return Me.certificationField
        End Get
        Set
            Me.certificationField = value
        End Set
    End Property


    Public Property Quantity() As String
        Get
            Return Me.quantityField
        End Get
        Set
            Me.quantityField = value
        End Set
    End Property

    Public Property QuantityUnit() As String
        Get
            Return Me.quantityUnitField
        End Get
        Set
            Me.quantityUnitField = value
        End Set
    End Property

    ''' <summary>
    ''' Dates and times are split into separate strings. They are not parsed, and nothing checks
    ''' that the finish lies after the start.
    ''' </summary>
    Public Property StartDate() As String
        Get
            Return Me.startDateField
        End Get
        Set
            Me.startDateField = value
        End Set
    End Property

    Public Property StartTime() As String
        Get
            Return Me.startTimeField
        End Get
        Set
            Me.startTimeField = value
        End Set
    End Property

    Public Property FinishDate() As String
        Get
            Return Me.finishDateField
        End Get
        Set
            Me.finishDateField = value
        End Set
    End Property

    Public Property FinishTime() As String
        Get
            Return Me.finishTimeField
        End Get
        Set
            Me.finishTimeField = value
        End Set
    End Property

    ''' <summary>
    ''' The Original start and finish properties are independent of StartDate, StartTime, FinishDate
    ''' and FinishTime. Setting one set never updates the other, and nothing here copies current
    ''' values into them, so they hold only what a caller or the XML assigned.
    ''' </summary>
    Public Property StartDateOriginal() As String
        Get
            Return Me.startDateOriginalField
        End Get
        Set
            Me.startDateOriginalField = value
        End Set
    End Property

    Public Property StartTimeOriginal() As String
        Get
            Return Me.startTimeOriginalField
        End Get
        Set
            Me.startTimeOriginalField = value
        End Set
    End Property

    Public Property FinishDateOriginal() As String
        Get
            Return Me.finishDateOriginalField
        End Get
        Set
            Me.finishDateOriginalField = value
        End Set
    End Property

    Public Property FinishTimeOriginal() As String
        Get
            Return Me.finishTimeOriginalField
        End Get
        Set
            Me.finishTimeOriginalField = value
        End Set
    End Property

    ''' <summary>
    ''' Trafficability and TrafficRestriction are free text, and no set of allowed values is
    ''' enforced.
    ''' </summary>
    Public Property Trafficability() As String
        Get
            Return Me.trafficabilityField
        End Get
        Set
            Me.trafficabilityField = value
        End Set
    End Property

    Public Property TrafficRestriction() As String
        Get
            Return Me.trafficRestrictionField
        End Get
        Set
            Me.trafficRestrictionField = value
        End Set
    End Property

    ''' <summary>
    ''' This getter passes the raw text through FunctionHelper.RemoveCarriageChar with a space
    ''' argument, so the returned and serialized value can differ from what the setter stored.
    ''' </summary>
    Public Property AdditionalInformation() As String
        Get
            Return FunctionHelper.RemoveCarriageChar(Me.additionalInformationField, " ")
        End Get
        Set
            Me.additionalInformationField = value
        End Set
    End Property

    Public Property ClearingUnit() As String
        Get
            Return Me.clearingUnitField
        End Get
        Set
            Me.clearingUnitField = value
        End Set
    End Property

    Public Property CustomersContractNumber() As String
        Get
            Return Me.customersContractNumberField
        End Get
        Set
            Me.customersContractNumberField = value
        End Set
    End Property

    Public Property SuppliersContractNumber() As String
        Get
            Return Me.suppliersContractNumberField
        End Get
        Set
            Me.suppliersContractNumberField = value
        End Set
    End Property

    Public Property SuppliersInformationNumber() As String
        Get
            Return Me.suppliersInformationNumberField
        End Get
        Set
            Me.suppliersInformationNumberField = value
        End Set
    End Property

    Public Property CarrierContractNumber() As String
        Get
            Return Me.carrierContractNumberField
        End Get
        Set
            Me.carrierContractNumberField = value
        End Set
    End Property

    Public Property DeliveryConfirmationNumber() As String
        Get
            Return Me.deliveryConfirmationNumberField
        End Get
        Set
            Me.deliveryConfirmationNumberField = value
        End Set
    End Property

    ''' <summary>
    ''' The property is named TransportPurchaseNumber here, while the delivery note uses
    ''' TransportPurchaseRequisitionNumber. Their element names differ, so the two values do not map
    ''' onto each other by name.
    ''' </summary>
    Public Property TransportPurchaseNumber() As String
        Get
            Return Me.transportPurchaseNumberField
        End Get
        Set
            Me.transportPurchaseNumberField = value
        End Set
    End Property

    ''' <summary>
    ''' ServiceContractNumber and SuppliersProjectNumber exist on the order but not on
    ''' FNDSTransportDeliveryNote, so they have no counterpart there.
    ''' </summary>
    Public Property ServiceContractNumber() As String
        Get
            Return Me.serviceContractNumberField
        End Get
        Set
            Me.serviceContractNumberField = value
        End Set
    End Property

    Public Property SuppliersProjectNumber() As String
        Get
            Return Me.suppliersProjectNumberField
        End Get
        Set
            Me.suppliersProjectNumberField = value
        End Set
    End Property

    Public Property PreTransportation() As String
        Get
            Return Me.preTransportationField
        End Get
        Set
            Me.preTransportationField = value
        End Set
    End Property

    ''' <summary>
    ''' ResidualAmount and RAQuantityUnit pair up like Quantity and QuantityUnit, and their element
    ''' names match those in FNDSTransportDeliveryNote.
    ''' </summary>
    Public Property ResidualAmount() As String
        Get
            Return Me.residualAmountField
        End Get
        Set
            Me.residualAmountField = value
        End Set
    End Property

    Public Property RAQuantityUnit() As String
        Get
            Return Me.rAQuantityUnitField
        End Get
        Set
            Me.rAQuantityUnitField = value
        End Set
    End Property


End Class
End Namespace
