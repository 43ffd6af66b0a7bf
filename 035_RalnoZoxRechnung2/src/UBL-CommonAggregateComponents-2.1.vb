' Defines data classes for UBL common aggregate components that XmlSerializer maps to and from
' XML: an item property range, a lot identification, a certificate and a package. Single values
' are plain references that start as Nothing. Repeatable elements are lists created in each
' constructor and exposed through getters with private setters, so callers and the serializer add
' items to the existing list. Each list has a read-only Boolean named after it plus "Specified",
' which XmlSerializer checks to decide whether to write the element. Basic values are written in
' the CommonBasicComponents-2 namespace, and nested aggregates are written in
' CommonAggregateComponents-2.
Option Strict Off
Option Explicit On


'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute("ItemPropertyRangeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ItemPropertyRange", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>  _
Public Class ItemPropertyRangeType
    
    ''' <summary>
    ''' Both bounds start as Nothing. The class owns no lists, so it needs no constructor, and a
    ''' bound left as Nothing is simply not written when the object is serialized.
    ''' </summary>
    Private _MinimumValue As MinimumValueType
    
    Private _MaximumValue As MaximumValueType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("MinimumValue", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property MinimumValue() As MinimumValueType
        Get
            Return Me._MinimumValue
        End Get
        Set
            Me._MinimumValue = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("MaximumValue", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property MaximumValue() As MaximumValueType
        Get
            ' Nothing here checks that the maximum is at least the minimum. Either bound can be
            ' set alone or left unset.
            Return Me._MaximumValue
        End Get
        Set
            Me._MaximumValue = Value
        End Set
    End Property
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute("LotIdentificationType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("LotIdentification", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>  _
Public Class LotIdentificationType
    
    ''' <summary>
    ''' The lot number and expiry date are optional single values. Like the range bounds, they stay
    ''' Nothing until assigned.
    ''' </summary>
    Private _LotNumberId As LotNumberIdType
    
    Private _ExpiryDate As ExpiryDateType
    
    ''' <summary>
    ''' This is the backing list for the repeatable AdditionalItemProperty element. The constructor
    ''' always fills it, and the setter is private, so code outside the class never sees Nothing
    ''' here.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _additionalItemProperty As System.Collections.ObjectModel.Collection(Of ItemPropertyType)
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("LotNumberID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property LotNumberId() As LotNumberIdType
        Get
            Return Me._LotNumberId
        End Get
        Set
            Me._LotNumberId = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ExpiryDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property ExpiryDate() As ExpiryDateType
        Get
            Return Me._ExpiryDate
        End Get
        Set
            Me._ExpiryDate = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalItemProperty")>  _
    Public Property AdditionalItemProperty() As System.Collections.ObjectModel.Collection(Of ItemPropertyType)
        Get
            ' The getter returns the live list, not a copy, so anything added to it is written
            ' out. This element has no Namespace argument, so it takes the
            ' CommonAggregateComponents-2 namespace of the enclosing type.
            Return Me._additionalItemProperty
        End Get
        Private Set
            Me._additionalItemProperty = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property AdditionalItemPropertySpecified() As Boolean
        Get
            ' XmlSerializer writes the list only when this returns True. For example, zero items
            ' write no AdditionalItemProperty element, and two items write two sibling elements.
            ' The property is read-only, so reading XML never sets it; it only reflects the list's
            ' current count.
            Return (Me.AdditionalItemProperty.Count<>0)
        End Get
    End Property
    
    Public Sub New()
        MyBase.New
        ' The list must exist before any Specified getter runs, because those getters call Count
        ' and would fail on Nothing.
        Me._additionalItemProperty = New System.Collections.ObjectModel.Collection(Of ItemPropertyType)
    End Sub
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute("CertificateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Certificate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>  _
Public Class CertificateType
    
    ''' <summary>
    ''' Id, CertificateTypeCode, CertificateTypeProperty and IssuerParty carry RequiredAttribute.
    ''' Only a DataAnnotations validator enforces that rule. XmlSerializer still writes and reads a
    ''' certificate with those members left Nothing.
    ''' </summary>
    Private _Id As IdType
    
    Private _CertificateTypeCode As CertificateTypeCodeType
    
    ''' <summary>
    ''' This member is named CertificateTypeProperty, but it is written as the CertificateType
    ''' element in the CommonBasicComponents-2 namespace, and its value type is CertificateTypeType.
    ''' </summary>
    Private _CertificateTypeProperty As CertificateTypeType
    
    ''' <summary>
    ''' The remarks, document reference and signature lists follow the same pattern as
    ''' AdditionalItemProperty: created once in the constructor, never replaced from outside, and
    ''' omitted from the XML when empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _remarks As System.Collections.ObjectModel.Collection(Of RemarksType)
    
    Private _IssuerParty As PartyType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _documentReference As System.Collections.ObjectModel.Collection(Of DocumentReferenceType)
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _signature As System.Collections.ObjectModel.Collection(Of SignatureType)
    
    '''<remarks/>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Id() As IdType
        Get
            ' On a member that is not a string, RequiredAttribute only tests for Nothing, so
            ' AllowEmptyStrings has no effect on this check.
            Return Me._Id
        End Get
        Set
            Me._Id = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("CertificateTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property CertificateTypeCode() As CertificateTypeCodeType
        Get
            Return Me._CertificateTypeCode
        End Get
        Set
            Me._CertificateTypeCode = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("CertificateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property CertificateTypeProperty() As CertificateTypeType
        Get
            Return Me._CertificateTypeProperty
        End Get
        Set
            Me._CertificateTypeProperty = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Remarks", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Remarks() As System.Collections.ObjectModel.Collection(Of RemarksType)
        Get
            ' Remarks are basic components, so each entry is written as its own Remarks element in
            ' the CommonBasicComponents-2 namespace.
            Return Me._remarks
        End Get
        Private Set
            Me._remarks = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property RemarksSpecified() As Boolean
        Get
            ' An empty Remarks list produces no Remarks element. Three entries produce three
            ' consecutive Remarks elements.
            Return (Me.Remarks.Count<>0)
        End Get
    End Property
    
    Public Sub New()
        MyBase.New
        ' All three lists are created here, so this constructor must run before the Specified
        ' getters are used. Deserialization goes through this parameterless constructor and then
        ' adds items to these same lists.
        Me._remarks = New System.Collections.ObjectModel.Collection(Of RemarksType)
        Me._documentReference = New System.Collections.ObjectModel.Collection(Of DocumentReferenceType)
        Me._signature = New System.Collections.ObjectModel.Collection(Of SignatureType)
    End Sub
    
    '''<remarks/>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("IssuerParty")>  _
    Public Property IssuerParty() As PartyType
        Get
            ' IssuerParty holds a whole PartyType aggregate, so the full party tree is written
            ' nested inside the certificate, in the aggregate namespace.
            Return Me._IssuerParty
        End Get
        Set
            Me._IssuerParty = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("DocumentReference")>  _
    Public Property DocumentReference() As System.Collections.ObjectModel.Collection(Of DocumentReferenceType)
        Get
            Return Me._documentReference
        End Get
        Private Set
            Me._documentReference = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property DocumentReferenceSpecified() As Boolean
        Get
            ' If this returns False, the serializer writes no DocumentReference elements, even
            ' though the list itself exists.
            Return (Me.DocumentReference.Count<>0)
        End Get
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Signature")>  _
    Public Property Signature() As System.Collections.ObjectModel.Collection(Of SignatureType)
        Get
            Return Me._signature
        End Get
        Private Set
            Me._signature = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property SignatureSpecified() As Boolean
        Get
            ' This works the same way for signatures: the count of items decides whether any
            ' Signature element is written.
            Return (Me.Signature.Count<>0)
        End Get
    End Property
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute("PackageType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualPackage)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContainedPackage)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContainingPackage)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Package)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReferencedPackage)),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>  _
Public Class PackageType
    
    ''' <summary>
    ''' Through the XmlInclude list on the class, XmlSerializer knows ActualPackage,
    ''' ContainedPackage, ContainingPackage, Package and ReferencedPackage. It can therefore accept
    ''' instances of those types wherever a PackageType is declared, including items of the
    ''' ContainedPackage list.
    ''' </summary>
    Private _Id As IdType
    
    Private _Quantity As QuantityType
    
    Private _ReturnableMaterialIndicator As ReturnableMaterialIndicatorType
    
    Private _PackageLevelCode As PackageLevelCodeType
    
    Private _PackagingTypeCode As PackagingTypeCodeType
    
    ''' <summary>
    ''' The packing material, contained package, goods item, measurement dimension and delivery unit
    ''' lists are the five list fields of this class. The constructor creates each one, and no
    ''' public setter can replace them.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _packingMaterial As System.Collections.ObjectModel.Collection(Of PackingMaterialType)
    
    Private _TraceId As TraceIdType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _containedPackage As System.Collections.ObjectModel.Collection(Of PackageType)
    
    Private _ContainingTransportEquipment As TransportEquipmentType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _goodsItem As System.Collections.ObjectModel.Collection(Of GoodsItemType)
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _measurementDimension As System.Collections.ObjectModel.Collection(Of DimensionType)
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _deliveryUnit As System.Collections.ObjectModel.Collection(Of DeliveryUnitType)
    
    Private _Delivery As DeliveryType
    
    Private _Pickup As PickupType
    
    Private _Despatch As DespatchType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Quantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Quantity() As QuantityType
        Get
            Return Me._Quantity
        End Get
        Set
            Me._Quantity = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ReturnableMaterialIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property ReturnableMaterialIndicator() As ReturnableMaterialIndicatorType
        Get
            Return Me._ReturnableMaterialIndicator
        End Get
        Set
            Me._ReturnableMaterialIndicator = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("PackageLevelCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property PackageLevelCode() As PackageLevelCodeType
        Get
            Return Me._PackageLevelCode
        End Get
        Set
            Me._PackageLevelCode = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("PackagingTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property PackagingTypeCode() As PackagingTypeCodeType
        Get
            Return Me._PackagingTypeCode
        End Get
        Set
            Me._PackagingTypeCode = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("PackingMaterial", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property PackingMaterial() As System.Collections.ObjectModel.Collection(Of PackingMaterialType)
        Get
            ' Packing material is a basic component, so each entry is written in the
            ' CommonBasicComponents-2 namespace, unlike the other lists in this class.
            Return Me._packingMaterial
        End Get
        Private Set
            Me._packingMaterial = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property PackingMaterialSpecified() As Boolean
        Get
            ' The serializer writes no PackingMaterial element for an empty list. Each item it
            ' does write becomes one element.
            Return (Me.PackingMaterial.Count<>0)
        End Get
    End Property
    
    ''' <summary>
    ''' Only the five list fields are created here. Id, Quantity, the codes, TraceId and the single
    ''' aggregates stay Nothing and are left out of the XML until assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._packingMaterial = New System.Collections.ObjectModel.Collection(Of PackingMaterialType)
        ' A new package starts with no children, so it writes no ContainedPackage element until a
        ' child is added to this list.
        Me._containedPackage = New System.Collections.ObjectModel.Collection(Of PackageType)
        Me._goodsItem = New System.Collections.ObjectModel.Collection(Of GoodsItemType)
        Me._measurementDimension = New System.Collections.ObjectModel.Collection(Of DimensionType)
        Me._deliveryUnit = New System.Collections.ObjectModel.Collection(Of DeliveryUnitType)
    End Sub
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("TraceID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property TraceId() As TraceIdType
        Get
            Return Me._TraceId
        End Get
        Set
            Me._TraceId = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ContainedPackage")>  _
    Public Property ContainedPackage() As System.Collections.ObjectModel.Collection(Of PackageType)
        Get
            Return Me._containedPackage
        End Get
        Private Set
            Me._containedPackage = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property ContainedPackageSpecified() As Boolean
        Get
            ' This checks only this level's list. A child package's own ContainedPackage list
            ' decides separately, through its own Specified property, whether it is written.
            Return (Me.ContainedPackage.Count<>0)
        End Get
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ContainingTransportEquipment")>  _
    Public Property ContainingTransportEquipment() As TransportEquipmentType
        Get
            ' ContainingTransportEquipment is one optional aggregate, and Nothing means no element
            ' is written. It is not a list, so it has no Specified property.
            Return Me._ContainingTransportEquipment
        End Get
        Set
            Me._ContainingTransportEquipment = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("GoodsItem")>  _
    Public Property GoodsItem() As System.Collections.ObjectModel.Collection(Of GoodsItemType)
        Get
            Return Me._goodsItem
        End Get
        Private Set
            Me._goodsItem = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property GoodsItemSpecified() As Boolean
        Get
            ' A goods item is written only while this list holds at least one entry, for example
            ' after GoodsItem.Add on a new package.
            Return (Me.GoodsItem.Count<>0)
        End Get
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("MeasurementDimension")>  _
    Public Property MeasurementDimension() As System.Collections.ObjectModel.Collection(Of DimensionType)
        Get
            Return Me._measurementDimension
        End Get
        Private Set
            Me._measurementDimension = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property MeasurementDimensionSpecified() As Boolean
        Get
            ' This works the same way for dimensions: zero entries write no MeasurementDimension
            ' element, and each entry writes one.
            Return (Me.MeasurementDimension.Count<>0)
        End Get
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("DeliveryUnit")>  _
    Public Property DeliveryUnit() As System.Collections.ObjectModel.Collection(Of DeliveryUnitType)
        Get
            Return Me._deliveryUnit
        End Get
        Private Set
            Me._deliveryUnit = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property DeliveryUnitSpecified() As Boolean
        Get
            ' This is the last Specified check of the class, with the same rule: the DeliveryUnit
            ' element appears only when the list is not empty.
            Return (Me.DeliveryUnit.Count<>0)
        End Get
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Delivery")>  _
    Public Property Delivery() As DeliveryType
        Get
            ' Delivery, Pickup and Despatch are independent optional aggregates. Any combination
            ' of them can be set, and each one that is still Nothing is left out of the XML.
            Return Me._Delivery
        End Get
        Set
            Me._Delivery = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Pickup")>  _
    Public Property Pickup() As PickupType
        Get
            Return Me._Pickup
        End Get
        Set
            Me._Pickup = Value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Despatch")>  _
    Public Property Despatch() As DespatchType
        Get
            ' Like the other single aggregates, the setter replaces the whole Despatch reference.
            ' Assigning Nothing removes the element from the next serialized output.
            Return Me._Despatch
        End Get
        Set
            Me._Despatch = Value
        End Set
    End Property
End Class
