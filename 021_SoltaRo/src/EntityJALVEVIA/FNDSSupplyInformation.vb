' Holds one supply information record as strings plus a list of certification strings, on top of
' what FNDSFreiFields contributes. Every string field starts empty, so XmlSerializer writes an
' empty element for each unset value. The certification list also starts empty and then produces
' no Certification elements. Only AdditionalInformation changes its value on read; every other
' getter returns the stored text, so quantities, dates and times are never parsed or validated
' here.
Namespace EntityJALVEVIA

<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSSupplyInformation
    Inherits FNDSFreiFields

    Private supplyInformationNumberField As String = ""
    Private gUIDField As String = ""
    Private gUID2Field As String = ""
    Private creationDateField As String = ""
    Private creationTimeField As String = ""
    Private assortmentField As String = ""
    Private speciesField As String = ""
    Private qualityField As String = ""
    Private quantityField As String = ""
    Private quantityUnitField As String = ""
    Private meansOfTransportationField As String = ""
    Private startDateField As String = ""
    Private startTimeField As String = ""
    Private finishDateField As String = ""
    Private finishTimeField As String = ""
    Private dailyVolumeField As String = ""

    Private supplyInformationOHUField As String = ""

    Private additionalInformationField As String = ""
    Private customersContractNumberField As String = ""
    Private suppliersContractNumberField As String = ""
    Private customerDeliveryPositionNumberField As String = ""
    Private suppliersProjectNumberField As String = ""
    Private parityField As String = ""
    ''' <summary>
    ''' Creating the list up front lets callers add certifications without assigning a list first.
    ''' If a caller assigns Nothing through the setter, the getter returns Nothing from then on.
    ''' </summary>
    Private certificationField As List(Of String) = New List(Of String)()

    Public Property SupplyInformationNumber() As String
        Get
            Return Me.supplyInformationNumberField
        End Get
        Set
            Me.supplyInformationNumberField = value
        End Set
    End Property

    ''' <summary>
    ''' GUID and GUID2 are two separate identifier strings; nothing here generates them or ties one
    ''' to the other.
    ''' </summary>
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
    ''' XmlElement on a list makes each entry its own Certification element directly inside the
    ''' record, with no enclosing array element. For example, a list of "A" and "B" becomes two
    ''' Certification elements in list order.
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


    Public Property Assortment() As String
        Get
            Return Me.assortmentField
        End Get
        Set
            Me.assortmentField = value
        End Set
    End Property

    Public Property Species() As String
        Get
            Return Me.speciesField
        End Get
        Set
            Me.speciesField = value
        End Set
    End Property

    Public Property Quality() As String
        Get
            Return Me.qualityField
        End Get
        Set
            Me.qualityField = value
        End Set
    End Property

    ''' <summary>
    ''' Quantity and QuantityUnit are independent strings; nothing checks that a unit accompanies a
    ''' quantity or that the quantity is numeric.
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

    ''' <summary>
    ''' The attribute repeats the property name, so the element name does not change. Here
    ''' MeansOfTransportation is a single string, whereas FNDSTransport pairs it with a transport
    ''' medium number.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MeansOfTransportation")>
    Public Property MeansOfTransportation() As String
        Get
            Return Me.meansOfTransportationField
        End Get
        Set
            Me.meansOfTransportationField = value
        End Set
    End Property

    ''' <summary>
    ''' Start and finish dates and times are four separate strings, with no check that the finish
    ''' comes after the start.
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

    Public Property DailyVolume() As String
        Get
            Return Me.dailyVolumeField
        End Get
        Set
            Me.dailyVolumeField = value
        End Set
    End Property

    ''' <summary>
    ''' The XML element name contains an umlaut that the property name lacks, and only this
    ''' attribute sets the serialized name. Incoming XML must use that exact spelling to fill the
    ''' property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SupplyInformationÖHU")>
    Public Property SupplyInformationOHU() As String
        Get
            Return Me.supplyInformationOHUField
        End Get
        Set
            Me.supplyInformationOHUField = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only getter in the class that changes its value. The text goes through
    ''' FunctionHelper.RemoveCarriageChar with a space argument before it is returned or serialized,
    ''' while the field keeps the raw input.
    ''' </summary>
    Public Property AdditionalInformation() As String
        Get
            Return FunctionHelper.RemoveCarriageChar(Me.additionalInformationField, " ")
        End Get
        Set
            Me.additionalInformationField = value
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

    ''' <summary>
    ''' The element name comes from the property, CustomersDeliverypositionNumber with a lower-case
    ''' p, not from the field's spelling. Renaming the property would rename the element and stop it
    ''' matching existing XML.
    ''' </summary>
    Public Property CustomersDeliverypositionNumber() As String
        Get
            Return Me.customerDeliveryPositionNumberField
        End Get
        Set
            Me.customerDeliveryPositionNumberField = value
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

    Public Property Parity() As String
        Get
            Return Me.parityField
        End Get
        Set
            Me.parityField = value
        End Set
    End Property
End Class

End Namespace
