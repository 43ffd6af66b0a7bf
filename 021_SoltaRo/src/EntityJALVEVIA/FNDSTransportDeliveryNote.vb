' Holds a transport delivery note on top of FNDSFreiFields. It carries its own numbers and
' identifiers, grouping and load references, quantity and residual amount with their units, origin
' and territory, certifications, contract and reference numbers, and transport order references.
' All fields start as empty strings or an empty list, so every string element is written even when
' unset. Only AdditionalInformation changes on read, and all other values, including counts and
' dates, stay unparsed text.
Namespace EntityJALVEVIA
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSTransportDeliveryNote
    Inherits FNDSFreiFields

    Private transportationDeliveryNoteNumberField As String = ""
    Private externalDeliveryNoteNumberField As String = ""
    Private gUIDField As String = ""
    Private gUID2Field As String = ""
    Private nummerGroupingField As String = ""
    Private gUIDGroupingField As String = ""
    Private guidLadungGroupingField As String = ""
    Private creationDateField As String = ""
    Private creationTimeField As String = ""
    Private quantityField As String = ""
    Private quantityUnitField As String = ""
    Private residualAmountField As String = ""
    Private rAQuantityUnitField As String = ""
    Private forestTerritoryField As String = ""
    Private originField As String = ""
    ''' <summary>
    ''' The certification list is created here so that callers can add entries straight away; an
    ''' empty list writes no Certification elements.
    ''' </summary>
    Private certificationField As List(Of String) = New List(Of String)()
    Private clearingUnitField As String = ""
    Private additionalInformationField As String = ""
    Private numberOfLoadingPointsField As String = ""
    Private snowChainsField As String = ""
    Private preTransportationField As String = ""
    Private acceptanceNoteNumberField As String = ""
    Private customersContractNumberField As String = ""
    Private suppliersContractNumberField As String = ""
    Private suppliersInformationNumberField As String = ""
    Private carrierContractNumberField As String = ""
    Private deliveryConfirmationNumberField As String = ""
    Private transportPurchaseRequisitionNumberField As String = ""
    Private transportOrderNumberField As String = ""
    Private transportOrderGUIDField As String = ""
    Private transportOrderGUID2Field As String = ""

    Public Property TransportationDeliveryNoteNumber() As String
        Get
            Return Me.transportationDeliveryNoteNumberField
        End Get
        Set
            Me.transportationDeliveryNoteNumberField = value
        End Set
    End Property

    Public Property ExternalDeliveryNoteNumber() As String
        Get
            Return Me.externalDeliveryNoteNumberField
        End Get
        Set
            Me.externalDeliveryNoteNumberField = value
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

    ''' <summary>
    ''' The grouping properties use upper-case names with underscores, NUMMER_GROUPING,
    ''' GUID_GROUPING and GUID_LADUNG, and those names become the XML element names.
    ''' </summary>
    Public Property GUID_GROUPING() As String
        Get
            Return Me.gUIDGroupingField
        End Get
        Set
            Me.gUIDGroupingField = value
        End Set
    End Property


    Public Property NUMMER_GROUPING() As String
        Get
            Return Me.nummerGroupingField
        End Get
        Set
            Me.nummerGroupingField = value
        End Set
    End Property


    ''' <summary>
    ''' GUID_LADUNG reads and writes guidLadungGroupingField. The element name comes from the
    ''' property, not the field, so the field's name has no effect on the XML.
    ''' </summary>
    Public Property GUID_LADUNG() As String
        Get
            Return Me.guidLadungGroupingField
        End Get
        Set
            Me.guidLadungGroupingField = value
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
    ''' Quantity and ResidualAmount each have their own unit field, QuantityUnit and RAQuantityUnit.
    ''' Nothing checks that the units agree or that either amount is numeric.
    ''' </summary>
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

    Public Property ForestTerritory() As String
        Get
            Return Me.forestTerritoryField
        End Get
        Set
            Me.forestTerritoryField = value
        End Set
    End Property

    Public Property Origin() As String
        Get
            Return Me.originField
        End Get
        Set
            Me.originField = value
        End Set
    End Property

    ''' <summary>
    ''' Each list entry becomes its own Certification element with no wrapper. Assigning Nothing
    ''' here makes the getter return Nothing instead of an empty list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Certification")>
    Public Property Certification() As List(Of String)
        Get
            Return Me.certificationField
        End Get
        Set
            Me.certificationField = value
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

    ''' <summary>
    ''' This getter passes the raw text through FunctionHelper.RemoveCarriageChar with a space
    ''' argument, so the returned and serialized value can differ from the stored one.
    ''' </summary>
    Public Property AdditionalInformation() As String
        Get
            Return FunctionHelper.RemoveCarriageChar(Me.additionalInformationField, " ")
        End Get
        Set
            Me.additionalInformationField = value
        End Set
    End Property

    ''' <summary>
    ''' The count is kept as text, so a value like "3" is not parsed, and callers converting it must
    ''' also handle the empty default.
    ''' </summary>
    Public Property NumberOfLoadingPoints() As String
        Get
            Return Me.numberOfLoadingPointsField
        End Get
        Set
            Me.numberOfLoadingPointsField = value
        End Set
    End Property

    ''' <summary>
    ''' SnowChains is a free string rather than a Boolean, so no particular spelling of yes or no is
    ''' enforced here.
    ''' </summary>
    Public Property SnowChains() As String
        Get
            Return Me.snowChainsField
        End Get
        Set
            Me.snowChainsField = value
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

    Public Property AcceptanceNoteNumber() As String
        Get
            Return Me.acceptanceNoteNumberField
        End Get
        Set
            Me.acceptanceNoteNumberField = value
        End Set
    End Property


    ''' <summary>
    ''' The contract and reference numbers are stored independently, and none is derived from
    ''' another.
    ''' </summary>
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

    Public Property TransportPurchaseRequisitionNumber() As String
        Get
            Return Me.transportPurchaseRequisitionNumberField
        End Get
        Set
            Me.transportPurchaseRequisitionNumberField = value
        End Set
    End Property

    ''' <summary>
    ''' These three reference strings match the names of the number and identifiers on
    ''' FNDSTransportOrder. Nothing in this class copies them from an order object, so the caller
    ''' must fill them.
    ''' </summary>
    Public Property TransportOrderNumber() As String
        Get
            Return Me.transportOrderNumberField
        End Get
        Set
            Me.transportOrderNumberField = value
        End Set
    End Property

    Public Property TransportOrderGUID() As String
        Get
            Return Me.transportOrderGUIDField
        End Get
        Set
            Me.transportOrderGUIDField = value
        End Set
    End Property

    Public Property TransportOrderGUID2() As String
        Get
            Return Me.transportOrderGUID2Field
        End Get
        Set
            Me.transportOrderGUID2Field = value
        End Set
    End Property

End Class
End Namespace
