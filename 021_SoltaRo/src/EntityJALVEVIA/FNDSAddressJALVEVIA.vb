' Defines the XML-serializable address data. FNDSAddress holds one FNDSAddressJALVEVIA per party
' role, such as customer, supplier, carrier, driver or delivery address. FNDSAddressJALVEVIA
' carries the name, contact, bank and coordinate strings of one party. XmlSerializer writes each
' role as a child element named after the role and leaves out any role that is Nothing. Several
' getters clean the stored text with Trim, FunctionHelper.RemoveCarriageChar or separator
' stripping, while every setter stores its input unchanged. The XML therefore carries the cleaned
' form, and the raw value survives only in the field or, for the coordinates, in the read-only
' Orig properties.
Namespace EntityJALVEVIA
''' <summary>
''' Serializable permits runtime serialization of the object graph. AnonymousType:=True gives
''' XmlSerializer no named schema type for the class. DesignerCategory("code") makes the class open
''' in the code editor instead of a designer.
''' </summary>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSAddress

    ''' <summary>
    ''' Role fields start as Nothing, unlike the string fields of the address type, so a role
    ''' appears in the XML only after a caller assigns an object to it. Each role holds at most one
    ''' address, and a second assignment replaces the first.
    ''' </summary>
    Private customerField As FNDSAddressJALVEVIA
    Private purchasingAgentField As FNDSAddressJALVEVIA
    Private supplierField As FNDSAddressJALVEVIA
    Private subSupplierField As FNDSAddressJALVEVIA
    Private originatorField As FNDSAddressJALVEVIA
    Private carrierField As FNDSAddressJALVEVIA
    Private driverField As FNDSAddressJALVEVIA
    Private pickUpAddressField As FNDSAddressJALVEVIA
    Private logisticsCoordinatorField As FNDSAddressJALVEVIA
    Private logisticsContactPersonField As FNDSAddressJALVEVIA
    Private payerOfTransportationCostsField As FNDSAddressJALVEVIA
    Private deliveryAddressField As FNDSAddressJALVEVIA

    ''' <summary>
    ''' The type given matches the declared type, so the attribute only fixes the element name; all
    ''' roles share FNDSAddressJALVEVIA.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Customer", GetType(FNDSAddressJALVEVIA))>
    Public Property Customer() As FNDSAddressJALVEVIA
        Get
            Return Me.customerField
        End Get
        Set
            Me.customerField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PurchasingAgent", GetType(FNDSAddressJALVEVIA))>
    Public Property PurchasingAgent() As FNDSAddressJALVEVIA
        Get
            Return Me.purchasingAgentField
        End Get
        Set
            Me.purchasingAgentField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Supplier", GetType(FNDSAddressJALVEVIA))>
    Public Property Supplier() As FNDSAddressJALVEVIA
        Get
            Return Me.supplierField
        End Get
        Set
            Me.supplierField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SubSupplier", GetType(FNDSAddressJALVEVIA))>
    Public Property SubSupplier() As FNDSAddressJALVEVIA
        Get
            Return Me.subSupplierField
        End Get
        Set
            Me.subSupplierField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Originator", GetType(FNDSAddressJALVEVIA))>
    Public Property Originator() As FNDSAddressJALVEVIA
        Get
            Return Me.originatorField
        End Get
        Set
            Me.originatorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Carrier", GetType(FNDSAddressJALVEVIA))>
    Public Property Carrier() As FNDSAddressJALVEVIA
        Get
            Return Me.carrierField
        End Get
        Set
            Me.carrierField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Driver", GetType(FNDSAddressJALVEVIA))>
    Public Property Driver() As FNDSAddressJALVEVIA
        Get
            Return Me.driverField
        End Get
        Set
            Me.driverField = value
        End Set
    End Property

    ''' <summary>
    ''' Pick-up and delivery places use the same type as the parties, so their names, coordinates
    ''' and cleaning rules come from FNDSAddressJALVEVIA as well.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PickUpAddress", GetType(FNDSAddressJALVEVIA))>
    Public Property PickUpAddress() As FNDSAddressJALVEVIA
        Get
            Return Me.pickUpAddressField
        End Get
        Set
            Me.pickUpAddressField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LogisticsCoordinator", GetType(FNDSAddressJALVEVIA))>
    Public Property LogisticsCoordinator() As FNDSAddressJALVEVIA
        Get
            Return Me.logisticsCoordinatorField
        End Get
        Set
            Me.logisticsCoordinatorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LogisticsContactPerson", GetType(FNDSAddressJALVEVIA))>
    Public Property LogisticsContactPerson() As FNDSAddressJALVEVIA
        Get
            Return Me.logisticsContactPersonField
        End Get
        Set
            Me.logisticsContactPersonField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PayerOfTransportationCosts", GetType(FNDSAddressJALVEVIA))>
    Public Property PayerOfTransportationCosts() As FNDSAddressJALVEVIA
        Get
            Return Me.payerOfTransportationCostsField
        End Get
        Set
            Me.payerOfTransportationCostsField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DeliveryAddress", GetType(FNDSAddressJALVEVIA))>
    Public Property DeliveryAddress() As FNDSAddressJALVEVIA
        Get
            Return Me.deliveryAddressField
        End Get
        Set
            Me.deliveryAddressField = value
        End Set
    End Property
End Class

''' <summary>
''' Every string field starts as an empty string, not Nothing. As a result XmlSerializer writes an
''' empty element for each field a caller never set, and plain getters return Nothing only if a
''' caller assigns it.
''' </summary>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSAddressJALVEVIA

    Private adrIdField As String = ""
    Private positionNumberField As String = ""
    Private addresstypeField As String = ""
    Private idField As String = ""
    Private addressnameField As String = ""
    Private firstNameField As String = ""
    Private surnameField As String = ""
    Private countryCodeField As String = ""
    Private zipCodeField As String = ""
    Private cityField As String = ""
    Private streetField As String = ""
    Private emailField As String = ""
    Private techEmailField As String = ""
    Private phoneNumberField As String = ""
    Private mobilePhoneNumberField As String = ""
    Private telefaxNumberField As String = ""
    Private uRLField As String = ""
    Private vATNumberField As String = ""
    Private bankCodeField As String = ""
    Private accountNumberField As String = ""
    Private iBANField As String = ""
    Private bICField As String = ""

    Private xCoordinateField As String = ""
    Private yCoordinateField As String = ""
    Private graticuleField As String = ""

    ''' <summary>
    ''' XmlIgnore keeps AdrID out of the XML in both directions: it is never written, and a
    ''' deserialized address keeps the empty initial value, so code must set it after reading.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property AdrID() As String
        Get
            Return Me.adrIdField
        End Get
        Set
            Me.adrIdField = value
        End Set
    End Property

    Public Property PositionNumber() As String
        Get
            Return Me.positionNumberField
        End Get
        Set
            Me.positionNumberField = value
        End Set
    End Property

    ''' <summary>
    ''' Trim removes leading and trailing spaces only on read. A value set as " 01 " is stored as is
    ''' but returned and serialized as "01", so comparing the field and the property can give
    ''' different results.
    ''' </summary>
    Public Property Addresstype() As String
        Get
            Return Trim(Me.addresstypeField)
        End Get
        Set
            Me.addresstypeField = value
        End Set
    End Property

    ''' <summary>
    ''' The brackets only escape the identifier; the element name is still ID.
    ''' </summary>
    Public Property [ID]() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property

    ''' <summary>
    ''' The name, city and street getters pass the raw text through
    ''' FunctionHelper.RemoveCarriageChar with a single space as the second argument. The serialized
    ''' text is the helper's output, while the field keeps what the setter received.
    ''' </summary>
    Public Property Addressname() As String
        Get
            Return FunctionHelper.RemoveCarriageChar(Me.addressnameField, " ")
        End Get
        Set
            Me.addressnameField = value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            Return FunctionHelper.RemoveCarriageChar(Me.firstNameField, " ")
        End Get
        Set
            Me.firstNameField = value
        End Set
    End Property

    Public Property Surname() As String
        Get
            Return FunctionHelper.RemoveCarriageChar(Me.surnameField, " ")
        End Get
        Set
            Me.surnameField = value
        End Set
    End Property

    ''' <summary>
    ''' Country and zip codes are returned exactly as stored, without the trimming or cleaning
    ''' applied to the name fields, so stray spaces reach the XML.
    ''' </summary>
    Public Property CountryCode() As String
        Get
            Return Me.countryCodeField
        End Get
        Set
            Me.countryCodeField = value
        End Set
    End Property

    Public Property ZipCode() As String
        Get
            Return Me.zipCodeField
        End Get
        Set
            Me.zipCodeField = value
        End Set
    End Property

    Public Property City() As String
        Get
            Return FunctionHelper.RemoveCarriageChar(Me.cityField, " ")
        End Get
        Set
            Me.cityField = value
        End Set
    End Property

    Public Property Street() As String
        Get
            Return FunctionHelper.RemoveCarriageChar(Me.streetField, " ")
        End Get
        Set
            Me.streetField = value
        End Set
    End Property

    ''' <summary>
    ''' Trim runs first, so the helper receives the value without outer spaces; the helper's own
    ''' result is not trimmed again.
    ''' </summary>
    Public Property Email() As String
        Get
            Return FunctionHelper.RemoveCarriageChar(Trim(Me.emailField), " ")
        End Get
        Set
            Me.emailField = value
        End Set
    End Property

    ''' <summary>
    ''' TechEmail is only trimmed. Unlike Email it does not go through
    ''' FunctionHelper.RemoveCarriageChar, so the characters inside it come back exactly as stored.
    ''' </summary>
    Public Property TechEmail() As String
        Get
            Return Trim(Me.techEmailField)
        End Get
        Set
            Me.techEmailField = value
        End Set
    End Property

    ''' <summary>
    ''' Phone, fax, URL, tax and bank values pass through unchanged in both directions. No format or
    ''' check-digit validation happens here, so IBAN and BIC reach the XML exactly as set.
    ''' </summary>
    Public Property PhoneNumber() As String
        Get
            Return Me.phoneNumberField
        End Get
        Set
            Me.phoneNumberField = value
        End Set
    End Property

    Public Property MobilePhoneNumber() As String
        Get
            Return Me.mobilePhoneNumberField
        End Get
        Set
            Me.mobilePhoneNumberField = value
        End Set
    End Property

    Public Property TelefaxNumber() As String
        Get
            Return Me.telefaxNumberField
        End Get
        Set
            Me.telefaxNumberField = value
        End Set
    End Property

    Public Property URL() As String
        Get
            Return Me.uRLField
        End Get
        Set
            Me.uRLField = value
        End Set
    End Property

    Public Property VATNumber() As String
        Get
            Return Me.vATNumberField
        End Get
        Set
            Me.vATNumberField = value
        End Set
    End Property

    Public Property BankCode() As String
        Get
            Return Me.bankCodeField
        End Get
        Set
            Me.bankCodeField = value
        End Set
    End Property

    Public Property AccountNumber() As String
        Get
            Return Me.accountNumberField
        End Get
        Set
            Me.accountNumberField = value
        End Set
    End Property

    Public Property IBAN() As String
        Get
            Return Me.iBANField
        End Get
        Set
            Me.iBANField = value
        End Set
    End Property

    Public Property BIC() As String
        Get
            Return Me.bICField
        End Get
        Set
            Me.bICField = value
        End Set
    End Property

    ''' <summary>
    ''' Both separators are removed, then Left keeps at most 10 characters. For example,
    ''' "12.345,678901234" becomes "12345678901234" and then "1234567890", while a shorter stripped
    ''' value is returned whole. XmlSerializer uses this getter, so the XML carries the stripped,
    ''' cut form, and reading that XML back stores it as the new raw value. Separators and any
    ''' characters past the tenth are therefore lost on a round trip.
    ''' </summary>
    Public Property XCoordinate As String
        Get
            'hier wird erzwungen, dass die Punkte des Kommastrings entfernt werden, damit die Summe auch stimmt
            Return Left(Replace(Replace(xCoordinateField, ",", ""), ".", ""), 10)
        End Get
        Set(ByVal value As String)
            Me.xCoordinateField = value
        End Set
    End Property

    ''' <summary>
    ''' Being read-only, this property is skipped by XmlSerializer, so the unstripped value is
    ''' reachable only in code and never appears in the XML.
    ''' </summary>
    Public ReadOnly Property XCoordinateOrig As String
        Get
            'diese Property liefert den originalen Wert
            Return xCoordinateField
        End Get
    End Property

    ''' <summary>
    ''' Applies the same stripping and 10-character cut as XCoordinate, independently.
    ''' "7.1234567890" becomes "71234567890" and then "7123456789".
    ''' </summary>
    Public Property YCoordinate As String
        Get
            'hier wird erzwungen, dass die Punkte des Kommastrings entfernt werden, damit die Summe auch stimmt
            Return Left(Replace(Replace(yCoordinateField, ",", ""), ".", ""), 10)
        End Get
        Set(ByVal value As String)
            Me.yCoordinateField = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only like XCoordinateOrig, so it is not part of the XML.
    ''' </summary>
    Public ReadOnly Property YCoordinateOrig As String
        Get
            'diese Property liefert den originalen Wert
            Return yCoordinateField
        End Get
    End Property

    ''' <summary>
    ''' Graticule is stored and returned unchanged, unlike the coordinate getters, so any separators
    ''' in it reach the XML.
    ''' </summary>
    Public Property Graticule() As String
        Get
            Return Me.graticuleField
        End Get
        Set
            Me.graticuleField = value
        End Set
    End Property


End Class
End Namespace
