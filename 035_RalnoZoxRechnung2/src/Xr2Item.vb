Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' Part of the Item Class:
''' Identifications, Classifications and properties of an Item 
''' (e.g. goods or services)
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlInclude(GetType(Item))>
<System.Xml.Serialization.XmlInclude(GetType(SupplyItem))>
<System.Xml.Serialization.XmlTypeAttribute("ItemType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ItemType
    'Source: Item,"Details"
    '------------------------------------------------------------------------
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As System.Collections.ObjectModel.Collection(Of DescriptionType)

    ''' <summary>
    ''' ItemType is the declared base for Item and SupplyItem. The XmlInclude attributes let the
    ''' serializer write either subtype through a property typed ItemType, marked with xsi:type,
    ''' and read it back as that subtype. A single-valued field such as this one stays Nothing
    ''' until it is set, and a Nothing value writes no element.
    ''' </summary>
    Private _PackQuantity As PackQuantityType

    Private _PackSizeNumeric As PackSizeNumericType

    Private _CatalogueIndicator As CatalogueIndicatorType

    Private _Name As NameType

    Private _HazardousRiskIndicator As HazardousRiskIndicatorType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _additionalInformation As System.Collections.ObjectModel.Collection(Of AdditionalInformationType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _keyword As System.Collections.ObjectModel.Collection(Of KeywordType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _brandName As System.Collections.ObjectModel.Collection(Of BrandNameType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _modelName As System.Collections.ObjectModel.Collection(Of ModelNameType)

    Private _BuyersItemIdentification As ItemIdentificationType

    Private _SellersItemIdentification As ItemIdentificationType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _manufacturersItemIdentification As System.Collections.ObjectModel.Collection(Of ItemIdentificationType)

    Private _StandardItemIdentification As ItemIdentificationType

    Private _CatalogueItemIdentification As ItemIdentificationType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _additionalItemIdentification As System.Collections.ObjectModel.Collection(Of ItemIdentificationType)

    Private _CatalogueDocumentReference As DocumentReferenceType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _itemSpecificationDocumentReference As System.Collections.ObjectModel.Collection(Of DocumentReferenceType)

    Private _OriginCountry As CountryType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _commodityClassification As System.Collections.ObjectModel.Collection(Of CommodityClassificationType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _transactionConditions As System.Collections.ObjectModel.Collection(Of TransactionConditionsType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _hazardousItem As System.Collections.ObjectModel.Collection(Of HazardousItemType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _classifiedTaxCategory As System.Collections.ObjectModel.Collection(Of TaxCategoryType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _additionalItemProperty As System.Collections.ObjectModel.Collection(Of ItemPropertyType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _manufacturerParty As System.Collections.ObjectModel.Collection(Of PartyType)

    Private _InformationContentProviderParty As PartyType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _originAddress As System.Collections.ObjectModel.Collection(Of AddressType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _itemInstance As System.Collections.ObjectModel.Collection(Of ItemInstanceType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _certificate As System.Collections.ObjectModel.Collection(Of CertificateType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _dimension As System.Collections.ObjectModel.Collection(Of DimensionType)
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property NUMBER" 
    ''' F-101 / F-001 / BT-156
    ''' Card.Min 1 - Max 1
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description As System.Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            ' No XmlElement in this class sets Order. The serializer therefore writes elements
            ' in the order it finds the members, which in practice is the order they are
            ' declared here. The UBL schema checks element sequence, so keep properties in
            ' this order when adding or moving one.
            Return Me._description
        End Get
        Set
            ' Unlike most collection properties here, this setter is public, so a caller may
            ' replace the whole list. The replacement must not be Nothing, because
            ' DescriptionSpecified reads its Count without a null check and would throw during
            ' serialization.
            Me._description = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the Description collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            ' XmlSerializer treats a Boolean named after a member plus "Specified" as the
            ' switch for writing that member. An empty list returns False, so no Description
            ' element is written. The minimum of one in the summary is therefore not enforced
            ' by this class.
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor. Every collection field is
    ''' created here because each Specified property reads Count on it. Most collection
    ''' properties also have only a private setter, so callers add to these instances rather
    ''' than replace them. When reading XML, the serializer adds items to the instance the
    ''' getter returns.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._description = New System.Collections.ObjectModel.Collection(Of DescriptionType)()
        Me._additionalInformation = New System.Collections.ObjectModel.Collection(Of AdditionalInformationType)()
        Me._keyword = New System.Collections.ObjectModel.Collection(Of KeywordType)()
        Me._brandName = New System.Collections.ObjectModel.Collection(Of BrandNameType)()
        Me._modelName = New System.Collections.ObjectModel.Collection(Of ModelNameType)()
        Me._manufacturersItemIdentification = New System.Collections.ObjectModel.Collection(Of ItemIdentificationType)()
        Me._additionalItemIdentification = New System.Collections.ObjectModel.Collection(Of ItemIdentificationType)()
        Me._itemSpecificationDocumentReference = New System.Collections.ObjectModel.Collection(Of DocumentReferenceType)()
        Me._commodityClassification = New System.Collections.ObjectModel.Collection(Of CommodityClassificationType)()
        Me._transactionConditions = New System.Collections.ObjectModel.Collection(Of TransactionConditionsType)()
        Me._hazardousItem = New System.Collections.ObjectModel.Collection(Of HazardousItemType)()
        Me._classifiedTaxCategory = New System.Collections.ObjectModel.Collection(Of TaxCategoryType)()
        Me._additionalItemProperty = New System.Collections.ObjectModel.Collection(Of ItemPropertyType)()
        Me._manufacturerParty = New System.Collections.ObjectModel.Collection(Of PartyType)()
        Me._originAddress = New System.Collections.ObjectModel.Collection(Of AddressType)()
        Me._itemInstance = New System.Collections.ObjectModel.Collection(Of ItemInstanceType)()
        Me._certificate = New System.Collections.ObjectModel.Collection(Of CertificateType)()
        Me._dimension = New System.Collections.ObjectModel.Collection(Of DimensionType)()
    End Sub
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property NUMBER" 
    ''' BT-149/BT-156
    ''' Card.Min 0 - Max 1
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PackQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PackQuantity As PackQuantityType
        Get
            Return Me._PackQuantity
        End Get
        Set
            Me._PackQuantity = Value
        End Set
    End Property

    ''' <summary>
    ''' Part of the: Item,Identification() "Property NUMBER" 
    ''' BT-152/BT-156
    ''' Card.Min 0 - Max 1
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PackSizeNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PackSizeNumeric As PackSizeNumericType
        Get
            Return Me._PackSizeNumeric
        End Get
        Set
            Me._PackSizeNumeric = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property YesNo" 
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CatalogueIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CatalogueIndicator As CatalogueIndicatorType
        Get
            Return Me._CatalogueIndicator
        End Get
        Set
            Me._CatalogueIndicator = Value
        End Set
    End Property

    ''' <summary>
    ''' Part of the: Item,Identification() "Property TEXT" 
    ''' BT-153 / BT-155
    ''' Card.Min 1 - Max 1
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Name", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name As NameType
        Get
            ' Name is a single element with no Specified companion, so it is written whenever
            ' it is not Nothing. Nothing in this class enforces the minimum of one listed in
            ' the summary.
            Return Me._Name
        End Get
        Set
            Me._Name = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property YesNo" 
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("HazardousRiskIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property HazardousRiskIndicator As HazardousRiskIndicatorType
        Get
            Return _HazardousRiskIndicator
        End Get
        Set
            _HazardousRiskIndicator = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property TEXT" 
    ''' BT-160
    ''' Card.Min 0 - Max N
    ''' Value to use: AdditionalInformation=HasFlag(PropertyType.XXX), if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalInformation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AdditionalInformation As System.Collections.ObjectModel.Collection(Of AdditionalInformationType)
        Get
            ' The setter is private, so callers fill this list with Add on the returned
            ' instance. Keeping the instance from the constructor is what keeps
            ' AdditionalInformationSpecified from meeting Nothing.
            Return Me._additionalInformation
        End Get
        Private Set
            Me._additionalInformation = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the AdditionalInformation collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AdditionalInformationSpecified As Boolean
        Get
            ' This Specified property is read-only, so it only affects output: an empty list
            ' writes no AdditionalInformation element. The other read-only Specified
            ' properties in this class follow the same rule for their own lists.
            Return Me.AdditionalInformation.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property TEXT" 
    ''' BT-138
    ''' Card.Min 0 - Max N
    ''' Value to use: Keyword=HasFlag(PropertyType.XXX), if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Keyword", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Keyword As System.Collections.ObjectModel.Collection(Of KeywordType)
        Get
            Return Me._keyword
        End Get
        Private Set
            Me._keyword = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the Keyword collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property KeywordSpecified As Boolean
        Get
            Return Me.Keyword.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property TEXT" 
    ''' BT-156
    ''' Value to use: BrandName=HasFlag(PropertyType.XXX), if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BrandName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property BrandName As System.Collections.ObjectModel.Collection(Of BrandNameType)
        Get
            Return Me._brandName
        End Get
        Private Set
            Me._brandName = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the BrandName collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property BrandNameSpecified As Boolean
        Get
            Return Me.BrandName.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property TEXT" 
    ''' BT-155
    ''' Value to use: ModelName=HasFlag(PropertyType.XXX), if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ModelName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ModelName As System.Collections.ObjectModel.Collection(Of ModelNameType)
        Get
            Return Me._modelName
        End Get
        Private Set
            Me._modelName = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the ModelName collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ModelNameSpecified As Boolean
        Get
            Return Me.ModelName.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property IdType" 
    ''' BT-156 Item buyers item identification
    ''' Card.Min 0 - Max 1
    ''' Value to use: Line.Item.BuyersItemIdentification
    ''' Warning Class ItemIdentificationType!
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BuyersItemIdentification")>
    Public Overloads Property BuyersItemIdentification As ItemIdentificationType
        Get
            ' This XmlElement names no Namespace, so the element takes the namespace of the
            ' containing type, CommonAggregateComponents-2. The elements above that name
            ' CommonBasicComponents-2 explicitly differ from it. The other identification,
            ' reference, country, party, address and classification elements in this class
            ' follow the same rule.
            Return Me._BuyersItemIdentification
        End Get
        Set
            Me._BuyersItemIdentification = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property IdType" 
    ''' BT-155 Item sellers item identification
    ''' Card.Min 0 - Max 1
    ''' Value to use: Line.Item.SellersItemIdentification
    ''' Warning Class ItemIdentificationType!
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SellersItemIdentification")>
    Public Overloads Property SellersItemIdentification As ItemIdentificationType
        Get
            Return Me._SellersItemIdentification
        End Get
        Set
            Me._SellersItemIdentification = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property IdType" 
    ''' Card.Min 0 - Max N
    ''' Value to use: ManufacturersItemIdentification=HasFlag(PropertyType.XXX), if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ManufacturersItemIdentification")>
    Public Property ManufacturersItemIdentification As System.Collections.ObjectModel.Collection(Of ItemIdentificationType)
        Get
            ' No public setter: add manufacturer identifications to this list instead of
            ' assigning a new one.
            Return Me._manufacturersItemIdentification
        End Get
        Private Set
            Me._manufacturersItemIdentification = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the ManufacturersItemIdentification collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ManufacturersItemIdentificationSpecified As Boolean
        Get
            Return Me.ManufacturersItemIdentification.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property IdType" 
    ''' BT-157-1-2 Standard identifier
    ''' Card.Min 0 - Max 1
    ''' Code BT-157-1-codeDP58  e.g.0088
    ''' MUST be from recognized Identifier List  (EAN or GTIN 14) 
    ''' Check with: System.BarCodes.LookupConverter.GetCheckDigitValue(Value) 
    ''' Codeliste
    ''' Value to use: StandardItemIdentification=HasFlag(PropertyType.XXX), if exists
    ''' Warning Class ItemIdentification!
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("StandardItemIdentification")>
    Public Overloads Property StandardItemIdentification As ItemIdentificationType
        Get
            ' The setter stores the value unchanged. Any identifier-list or check-digit test
            ' named in the summary has to happen before assignment.
            Return Me._StandardItemIdentification
        End Get
        Set
            Me._StandardItemIdentification = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property IdType" 
    ''' Card.Min 0 - Max 1
    ''' Value to use: CatalogueItemIdentification=XXX, if exists
    ''' Warning Class ItemIdentification!
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CatalogueItemIdentification")>
    Public Overloads Property CatalogueItemIdentification As ItemIdentificationType
        Get
            Return Me._CatalogueItemIdentification
        End Get
        Set
            Me._CatalogueItemIdentification = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property TEXT" 
    ''' BT-158
    ''' Card.Min 0 - Max N
    ''' Value to use: AdditionalItemIdentification=TEXT
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalItemIdentification")>
    Public Property AdditionalItemIdentification As System.Collections.ObjectModel.Collection(Of ItemIdentificationType)
        Get
            Return Me._additionalItemIdentification
        End Get
        Private Set
            Me._additionalItemIdentification = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the AdditionalItemIdentification collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AdditionalItemIdentificationSpecified As Boolean
        Get
            Return Me.AdditionalItemIdentification.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property TEXT" 
    ''' BT-159
    ''' Card.Min 0 - Max 1 
    ''' Value to use: CatalogueDocumentReference=TEXT
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CatalogueDocumentReference")>
    Public Property CatalogueDocumentReference As DocumentReferenceType
        Get
            Return Me._CatalogueDocumentReference
        End Get
        Set
            Me._CatalogueDocumentReference = Value
        End Set
    End Property

    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property DocumentType"
    ''' Card.Min 0 - Max N
    ''' Value to use: ItemSpecificationDocumentReference=XXX
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ItemSpecificationDocumentReference")>
    Public Property ItemSpecificationDocumentReference As System.Collections.ObjectModel.Collection(Of DocumentReferenceType)
        Get
            Return Me._itemSpecificationDocumentReference
        End Get
        Private Set
            Me._itemSpecificationDocumentReference = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the ItemSpecificationDocumentReference collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ItemSpecificationDocumentReferenceSpecified As Boolean
        Get
            Return Me.ItemSpecificationDocumentReference.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Identification() "Property CountryType" 
    ''' Card.Min 0 - Max 1
    ''' Value to use: OriginCountry=XXX, if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OriginCountry")>
    Public Overloads Property OriginCountry As CountryType
        Get
            Return Me._OriginCountry
        End Get
        Set
            Me._OriginCountry = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Classification() "Property CodeType" 
    ''' Card.Min 0 - Max N
    ''' Value to use: CommodityClassification=XXX, if exists
    ''' Inherits from CodeType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CommodityClassification")>
    Public Property CommodityClassification As System.Collections.ObjectModel.Collection(Of CommodityClassificationType)
        Get
            ' Items added here may be any of the CommodityClassificationType subclasses listed
            ' on that type. The serializer marks each one with xsi:type.
            Return Me._commodityClassification
        End Get
        Private Set
            Me._commodityClassification = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the CommodityClassification collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property CommodityClassificationSpecified As Boolean
        Get
            Return Me.CommodityClassification.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Classification() "Property TransactionConditionsType" 
    ''' NOT USED
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TransactionConditions")>
    Public Property TransactionConditions As System.Collections.ObjectModel.Collection(Of TransactionConditionsType)
        Get
            Return Me._transactionConditions
        End Get
        Private Set
            Me._transactionConditions = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the TransactionConditions collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property TransactionConditionsSpecified As Boolean
        Get
            Return Me.TransactionConditions.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Classification() "Property HazardousItemType" 
    ''' NOT USED                                                      
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("HazardousItem")>
    Public Property HazardousItem As System.Collections.ObjectModel.Collection(Of HazardousItemType)
        Get
            Return Me._hazardousItem
        End Get
        Private Set
            Me._hazardousItem = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the HazardousItem collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property HazardousItemSpecified As Boolean
        Get
            Return Me.HazardousItem.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Classification() "Property TaxCategoryType" 
    ''' BG-74,BV-30,BT-151
    ''' Card.Min 0 - Max N
    ''' Value to use: ClassifiedTaxCategory=XXX, if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ClassifiedTaxCategory")>
    Public Property ClassifiedTaxCategory As System.Collections.ObjectModel.Collection(Of TaxCategoryType)
        Get
            ' This setter is public, like Description. A replacement list must not be Nothing,
            ' because ClassifiedTaxCategorySpecified reads its Count without a null check.
            Return Me._classifiedTaxCategory
        End Get
        Set
            Me._classifiedTaxCategory = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the ClassifiedTaxCategory collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ClassifiedTaxCategorySpecified As Boolean
        Get
            ' An empty list returns False, so no ClassifiedTaxCategory element is written.
            ' This holds even though the summary ties this member to the line tax category.
            Return Me.ClassifiedTaxCategory.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Property() "Property ItemPropertyType" 
    ''' BG-32, 
    ''' Card.Min 0 - Max N
    ''' Value to use: AdditionalItemProperty=XXX, if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalItemProperty")>
    Public Property AdditionalItemProperty As System.Collections.ObjectModel.Collection(Of ItemPropertyType)
        Get
            Return Me._additionalItemProperty
        End Get
        Private Set
            Me._additionalItemProperty = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the AdditionalItemProperty collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AdditionalItemPropertySpecified As Boolean
        Get
            Return Me.AdditionalItemProperty.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Property() "Property TPartyType" 
    ''' NOT USED
    ''' Card.Min 0 - Max N
    ''' Value to use: ManufacturerParty=XXX, if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ManufacturerParty")>
    Public Property ManufacturerParty As System.Collections.ObjectModel.Collection(Of PartyType)
        Get
            Return Me._manufacturerParty
        End Get
        Private Set
            Me._manufacturerParty = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the ManufacturerParty collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ManufacturerPartySpecified As Boolean
        Get
            Return Me.ManufacturerParty.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Property() "Property TPartyType" 
    ''' NOT USED
    ''' Card.Min 0 - Max 1
    ''' Value to use: InformationContentProviderParty=XXX, if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InformationContentProviderParty")>
    Public Overloads Property InformationContentProviderParty As PartyType
        Get
            Return Me._InformationContentProviderParty
        End Get
        Set
            Me._InformationContentProviderParty = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Property() "Property AddressType.CountryType" 
    ''' BG-26 PARTY XXXXXX
    ''' Value to use                                                      
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OriginAddress")>
    Public Property OriginAddress As System.Collections.ObjectModel.Collection(Of AddressType)
        Get
            Return Me._originAddress
        End Get
        Private Set
            Me._originAddress = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the OriginAddress collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property OriginAddressSpecified As Boolean
        Get
            Return Me.OriginAddress.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Objects() "Property ItemInstanceType" 
    ''' NOT USED
    ''' Card.Min 0 - Max N
    ''' Value to use: ItemInstance=XXX, if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ItemInstance")>
    Public Property ItemInstance As System.Collections.ObjectModel.Collection(Of ItemInstanceType)
        Get
            Return Me._itemInstance
        End Get
        Private Set
            Me._itemInstance = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the ItemInstance collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ItemInstanceSpecified As Boolean
        Get
            Return Me.ItemInstance.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Objects() "Property CertificateType" 
    ''' NOT USED
    ''' Card.Min 0 - Max N
    ''' Value to use: Certificate=XXX, if exists
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Certificate")>
    Public Property Certificate As System.Collections.ObjectModel.Collection(Of CertificateType)
        Get
            Return Me._certificate
        End Get
        Private Set
            Me._certificate = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the Certificate collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property CertificateSpecified As Boolean
        Get
            Return Me.Certificate.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Objects() "Property DimensionType" 
    ''' Card.Min 0 - Max N
    ''' Value to use: Dimension=TEXT
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Dimension")>
    Public Property Dimension As System.Collections.ObjectModel.Collection(Of DimensionType)
        Get
            Return Me._dimension
        End Get
        Private Set
            Me._dimension = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the Dimension collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DimensionSpecified As Boolean
        Get
            Return Me.Dimension.Count <> 0
        End Get
    End Property
End Class
'------------------------------------------------------------------------
''' <summary>
''' Part of the Item Class:
''' Exception of use of Identification Classes
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlInclude(GetType(AdditionalItemIdentification))>
<System.Xml.Serialization.XmlInclude(GetType(BuyersItemIdentification))>
<System.Xml.Serialization.XmlInclude(GetType(CatalogueItemIdentification))>
<System.Xml.Serialization.XmlInclude(GetType(ItemIdentification))>
<System.Xml.Serialization.XmlInclude(GetType(ManufacturersItemIdentification))>
<System.Xml.Serialization.XmlInclude(GetType(SellersItemIdentification))>
<System.Xml.Serialization.XmlInclude(GetType(StandardItemIdentification))>
<System.Xml.Serialization.XmlTypeAttribute("ItemIdentificationType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ItemIdentificationType
    ''' <summary>
    ''' ItemIdentificationType is the base for the seven identification subclasses in
    ''' XmlInclude. A property typed ItemIdentificationType that holds one of them is written
    ''' with xsi:type, so it deserializes as that subclass. Its single-valued members start as
    ''' Nothing and are omitted until set.
    ''' </summary>
    Private _Id As IdType

    Private _ExtendedId As ExtendedIdType

    Private _BarcodeSymbologyId As BarcodeSymbologyIdType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _physicalAttribute As System.Collections.ObjectModel.Collection(Of PhysicalAttributeType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _measurementDimension As System.Collections.ObjectModel.Collection(Of DimensionType)

    Private _IssuerParty As PartyType

    ''' <summary>
    ''' Represents the basis identification of an item.
    ''' Card.Min 0 - Max 1
    ''' BT-,codeES00101  e.g.0088
    ''' MUST be from recognized Identifier List  (EAN or GTIN 14) 
    ''' Check with: System.BarCodes.LookupConverter.GetCheckDigitValue(Value) 
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    <Required(AllowEmptyStrings:=True)>
    Public Property Id As IdType
        Get
            ' Required is read only by a DataAnnotations Validator, not by XmlSerializer, so
            ' serializing never checks it. IdType is not String, so AllowEmptyStrings has no
            ' effect here: only Nothing fails validation. A Nothing Id writes no ID element.
            Return Me._Id
        End Get
        Set
            Me._Id = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of Identification, expands the ID Property of Class
    ''' Card.Min 0 - Max 1
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ExtendedID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ExtendedId As ExtendedIdType
        Get
            Return Me._ExtendedId
        End Get
        Set
            Me._ExtendedId = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of Identification, expands the ID Property of Class
    ''' Card.Min 0 - Max 1
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BarcodeSymbologyID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property BarcodeSymbologyId As BarcodeSymbologyIdType
        Get
            Return Me._BarcodeSymbologyId
        End Get
        Set
            Me._BarcodeSymbologyId = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of Identification, expands the ID Property of Class
    ''' Card.Min 0 - Max N
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PhysicalAttribute")>
    Public Property PhysicalAttribute As System.Collections.ObjectModel.Collection(Of PhysicalAttributeType)
        Get
            ' No public setter: fill this list with Add. The instance created in the
            ' constructor must stay in place for PhysicalAttributeSpecified to read its Count.
            Return Me._physicalAttribute
        End Get
        Private Set
            Me._physicalAttribute = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the PhysicalAttribute collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PhysicalAttributeSpecified As Boolean
        Get
            Return Me.PhysicalAttribute.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both collections are created here so that PhysicalAttributeSpecified and
    ''' MeasurementDimensionSpecified never see Nothing. XmlSerializer also relies on this
    ''' public parameterless constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._physicalAttribute = New System.Collections.ObjectModel.Collection(Of PhysicalAttributeType)()
        Me._measurementDimension = New System.Collections.ObjectModel.Collection(Of DimensionType)()
    End Sub
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of Identification, expands the ID Property of Class
    ''' BG-26 PARTY DESCRIPTION
    ''' NOT USED
    ''' <section/>
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MeasurementDimension")>
    Public Property MeasurementDimension As System.Collections.ObjectModel.Collection(Of DimensionType)
        Get
            ' Like PhysicalAttribute, this list is filled through the getter. An empty list
            ' writes no MeasurementDimension element.
            Return Me._measurementDimension
        End Get
        Private Set
            Me._measurementDimension = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the MeasurementDimension collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property MeasurementDimensionSpecified As Boolean
        Get
            Return Me.MeasurementDimension.Count <> 0
        End Get
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of Identification, expands the ID Property of Class
    ''' BG-26 PARTY DESCRIPTION
    ''' NOT USED
    ''' <section/>
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IssuerParty")>
    Public Overloads Property IssuerParty As PartyType
        Get
            ' IssuerParty is a single element with no Specified companion, so it is written
            ' whenever it is not Nothing.
            Return Me._IssuerParty
        End Get
        Set
            Me._IssuerParty = Value
        End Set
    End Property
End Class

''' <summary>
''' XmlRoot lets a PhysicalAttributeType be serialized on its own as a PhysicalAttribute element
''' in the aggregate namespace. Inside ItemIdentificationType, the element name comes from the
''' XmlElement on the property instead. Without a Specified companion, each single-valued member
''' here is written only when it is not Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PhysicalAttributeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PhysicalAttribute", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class PhysicalAttributeType
    Private _AttributeId As AttributeIdType
    Private _PositionCode As PositionCodeType
    Private _DescriptionCode As DescriptionCodeType
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _description As System.Collections.ObjectModel.Collection(Of DescriptionType)

    ''' <summary>
    ''' PhysicalAttribute ID
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AttributeID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    <Required(AllowEmptyStrings:=True)>
    Public Property AttributeId As AttributeIdType
        Get
            ' Same rule as ItemIdentificationType.Id: only a DataAnnotations Validator reads
            ' Required, and only Nothing fails it.
            Return Me._AttributeId
        End Get
        Set
            Me._AttributeId = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' PhysicalAttribute Position in the Product or Place
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PositionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PositionCode As PositionCodeType
        Get
            Return Me._PositionCode
        End Get
        Set
            Me._PositionCode = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' PhysicalAttribute Description code
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DescriptionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DescriptionCode As DescriptionCodeType
        Get
            Return Me._DescriptionCode
        End Get
        Set
            Me._DescriptionCode = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' PhysicalAttribute Description
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description As System.Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            ' Unlike ItemType.Description, this setter is private. Callers add to the instance
            ' created in the constructor, which is what DescriptionSpecified reads.
            Return Me._description
        End Get
        Private Set
            Me._description = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a value indicating whether the Description collection is not empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates the Description list so DescriptionSpecified can read Count. The three code
    ''' members start as Nothing and write no element until set.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._description = New System.Collections.ObjectModel.Collection(Of DescriptionType)()
    End Sub
End Class

''' <summary>
''' CommodityClassificationType is the base of the five classification subclasses in XmlInclude,
''' so a list typed with this base can hold any of them, each written with xsi:type. All four
''' codes start as Nothing. An instance added to a list with none of them set still writes an
''' empty CommodityClassification element, because only empty lists are left out.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlInclude(GetType(AdditionalCommodityClassification))>
<System.Xml.Serialization.XmlInclude(GetType(CommodityClassification))>
<System.Xml.Serialization.XmlInclude(GetType(MainCommodityClassification))>
<System.Xml.Serialization.XmlInclude(GetType(SupportedCommodityClassification))>
<System.Xml.Serialization.XmlInclude(GetType(UnsupportedCommodityClassification))>
<System.Xml.Serialization.XmlTypeAttribute("CommodityClassificationType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class CommodityClassificationType
    Private _NatureCode As NatureCodeType

    Private _CargoTypeCode As CargoTypeCodeType

    Private _CommodityCode As CommodityCodeType

    Private _ItemClassificationCode As ItemClassificationCodeType

    ''' <summary>
    ''' Kept public and parameterless because XmlSerializer needs such a constructor. It sets no
    ''' members, so every code starts as Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Objects() "Property CodeType" 
    ''' NOT USED
    ''' Value has listid 
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("NatureCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NatureCode As NatureCodeType
        Get
            Return Me._NatureCode
        End Get
        Set
            Me._NatureCode = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Objects() "Property CodeType" 
    ''' NOT USED
    ''' Value has listid 
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CargoTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CargoTypeCode As CargoTypeCodeType
        Get
            Return Me._CargoTypeCode
        End Get
        Set
            Me._CargoTypeCode = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Objects() "Property CodeType" 
    ''' NOT USED
    ''' Value has listid 
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CommodityCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CommodityCode As CommodityCodeType
        Get
            Return Me._CommodityCode
        End Get
        Set
            Me._CommodityCode = Value
        End Set
    End Property
    '------------------------------------------------------------------------
    ''' <summary>
    ''' Part of the: Item,Objects() "Property CodeType" 
    ''' NOT USED
    ''' Value has listid
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ItemClassificationCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ItemClassificationCode As ItemClassificationCodeType
        Get
            Return Me._ItemClassificationCode
        End Get
        Set
            Me._ItemClassificationCode = Value
        End Set
    End Property
End Class
