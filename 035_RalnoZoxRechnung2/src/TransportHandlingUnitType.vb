' Maps the UBL transport handling unit aggregate onto a class that XmlSerializer can read and
' write. Single-valued parts are plain auto-properties that stay Nothing until assigned. Every
' repeating part is a Collection(Of T) created in the constructor and exposed through a getter
' with a private setter. Each collection is paired with a read-only XxxSpecified flag that is true
' only when the collection holds items, and the serializer checks that flag to decide whether to
' write those elements at all. Because every flag reads Count directly, the flags rely on the
' constructor having filled every backing field first.
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel
Imports System.ComponentModel


''' <summary>
''' Element names come from the XmlElement attributes below. Elements that give no namespace fall
''' back to the CommonAggregateComponents-2 namespace declared here, while basic values are placed
''' explicitly in CommonBasicComponents-2. The two XmlInclude entries let the serializer accept
''' PackagedTransportHandlingUnit or TransportHandlingUnit instances where this type is declared,
''' marking them with xsi:type.
''' </summary>
<Serializable(), _
System.Diagnostics.DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("TransportHandlingUnitType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(PackagedTransportHandlingUnit)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(TransportHandlingUnit))> _
Public Class TransportHandlingUnitType

	''' <summary>
	''' These are the backing stores for the sixteen repeating properties, each assigned once in
	''' New. Nothing in this class calls the private setters afterwards, so each getter keeps
	''' returning the instance created there.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _handlingInstructions As Collection(Of HandlingInstructionsType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _damageRemarks As Collection(Of DamageRemarksType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _shippingMarks As Collection(Of ShippingMarksType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _handlingUnitDespatchLine As Collection(Of DespatchLineType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _actualPackage As Collection(Of PackageType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _receivedHandlingUnitReceiptLine As Collection(Of ReceiptLineType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _transportEquipment As Collection(Of TransportEquipmentType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _transportMeans As Collection(Of TransportMeansType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _hazardousGoodsTransit As Collection(Of HazardousGoodsTransitType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _measurementDimension As Collection(Of DimensionType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _goodsItem As Collection(Of GoodsItemType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _shipmentDocumentReference As Collection(Of DocumentReferenceType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _status As Collection(Of StatusType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _customsDeclaration As Collection(Of CustomsDeclarationType)
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _referencedShipment As Collection(Of ShipmentType)
	''' <summary>
	''' This field is kept apart from _actualPackage although both hold PackageType. Items added
	''' here serialize as Package elements, and items in ActualPackage serialize as ActualPackage
	''' elements.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Private _package As Collection(Of PackageType)

	''' <summary>Дополнительные или вспомогательные идентификаторы для единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property Id() As IdType
	''' <summary>Код, который содержит информацию о тaре.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="TransportHandlingUnitTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property TransportHandlingUnitTypeCode() As TransportHandlingUnitTypeCodeType
	''' <summary>Код, описывающий указания по обработке единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="HandlingCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property HandlingCode() As HandlingCodeType
	''' <summary>Текст, описывающий требования к обработке единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="HandlingInstructions", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property HandlingInstructions() As Collection(Of HandlingInstructionsType)
		Get
			' The getter returns the live collection rather than a copy, so callers add or remove
			' items on it directly. When reading XML, the serializer likewise appends each
			' HandlingInstructions element to this same instance.
			Return _handlingInstructions
		End Get
		Private Set(ByVal value As Collection(Of HandlingInstructionsType))
			' The setter is private, so outside code cannot assign Nothing and make the Count call
			' in HandlingInstructionsSpecified fail.
			_handlingInstructions = value
		End Set
	End Property
	''' <summary>
	''' XmlSerializer treats a public Boolean named after a member plus Specified as that member's
	''' presence switch. Being read-only, it only matters when writing, and XmlIgnore keeps it from
	''' becoming an element of its own.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property HandlingInstructionsSpecified() As Boolean
		Get
			' For example, a new instance has zero instructions, so this is False and no
			' HandlingInstructions element is written. After two Add calls it is True and two
			' sibling HandlingInstructions elements appear, with no wrapper element, because the
			' collection uses XmlElement rather than XmlArray.
			Return HandlingInstructions.Count <> 0
		End Get
	End Property
	''' <summary>
	''' Every collection must exist before any getter or Specified flag is used. A missing one would
	''' make its flag throw NullReferenceException on Count, and the serializer cannot assign a
	''' fresh collection through a private setter.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Me._handlingInstructions = New Collection(Of HandlingInstructionsType)
		Me._damageRemarks = New Collection(Of DamageRemarksType)
		Me._shippingMarks = New Collection(Of ShippingMarksType)
		Me._handlingUnitDespatchLine = New Collection(Of DespatchLineType)
		Me._actualPackage = New Collection(Of PackageType)
		Me._receivedHandlingUnitReceiptLine = New Collection(Of ReceiptLineType)
		Me._transportEquipment = New Collection(Of TransportEquipmentType)
		Me._transportMeans = New Collection(Of TransportMeansType)
		Me._hazardousGoodsTransit = New Collection(Of HazardousGoodsTransitType)
		Me._measurementDimension = New Collection(Of DimensionType)
		Me._goodsItem = New Collection(Of GoodsItemType)
		Me._shipmentDocumentReference = New Collection(Of DocumentReferenceType)
		Me._status = New Collection(Of StatusType)
		Me._customsDeclaration = New Collection(Of CustomsDeclarationType)
		Me._referencedShipment = New Collection(Of ShipmentType)
		' A new repeating member needs its field created here as well; otherwise its getter
		' returns Nothing and its Specified flag throws.
		Me._package = New Collection(Of PackageType)
	End Sub
	''' <summary>Указывает, содержит ли единица перевозки опасные грузы.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="HazardousRiskIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property HazardousRiskIndicator() As HazardousRiskIndicatorType
	''' <summary>Общее количество коммерческих деталей, содержащихся в единице перевозки, согласно спецификации.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="TotalGoodsItemQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property TotalGoodsItemQuantity() As TotalGoodsItemQuantityType
	''' <summary>Общее количество упаковок, содержащихся в единице перевозки, согласно спецификации.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="TotalPackageQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property TotalPackageQuantity() As TotalPackageQuantityType
	''' <summary>Информация об обнаруженных повреждениях единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="DamageRemarks", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property DamageRemarks() As Collection(Of DamageRemarksType)
		Get
			' This follows the same pattern as HandlingInstructions: the getter exposes the
			' collection built in the constructor so it can be edited in place.
			Return _damageRemarks
		End Get
		Private Set(ByVal value As Collection(Of DamageRemarksType))
			_damageRemarks = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property DamageRemarksSpecified() As Boolean
		Get
			' The flag counts the live DamageRemarks collection, so it changes as soon as remarks
			' are added or cleared; it holds no state of its own.
			Return DamageRemarks.Count <> 0
		End Get
	End Property
	''' <summary>Маркировки на наружной поверхности тары, используемые для идентификации отправлений.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="ShippingMarks", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property ShippingMarks() As Collection(Of ShippingMarksType)
		Get
			Return _shippingMarks
		End Get
		Private Set(ByVal value As Collection(Of ShippingMarksType))
			_shippingMarks = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property ShippingMarksSpecified() As Boolean
		Get
			Return ShippingMarks.Count <> 0
		End Get
	End Property
	''' <summary>Идентификатор, используемый для отслеживания единиц перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="TraceID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
	Public Property TraceId() As TraceIdType
	''' <summary>Строка накладной, в которой содержится перевозимый товар.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="HandlingUnitDespatchLine")> _
	Public Property HandlingUnitDespatchLine() As Collection(Of DespatchLineType)
		Get
			' No Namespace is given here, so the element takes this type's
			' CommonAggregateComponents-2 namespace, unlike the basic-component properties above.
			Return _handlingUnitDespatchLine
		End Get
		Private Set(ByVal value As Collection(Of DespatchLineType))
			_handlingUnitDespatchLine = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property HandlingUnitDespatchLineSpecified() As Boolean
		Get
			' The Me qualifier makes no difference; this reads the same property as the
			' unqualified form used by other flags in this class.
			Return Me.HandlingUnitDespatchLine.Count <> 0
		End Get
	End Property
	''' <summary>Фактическая упаковка единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="ActualPackage")> _
	Public Property ActualPackage() As Collection(Of PackageType)
		Get
			Return _actualPackage
		End Get
		Private Set(ByVal value As Collection(Of PackageType))
			_actualPackage = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property ActualPackageSpecified() As Boolean
		Get
			Return Me.ActualPackage.Count <> 0
		End Get
	End Property
	''' <summary>Информация о полученных товарах с единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="ReceivedHandlingUnitReceiptLine")> _
	Public Property ReceivedHandlingUnitReceiptLine() As Collection(Of ReceiptLineType)
		Get
			Return _receivedHandlingUnitReceiptLine
		End Get
		Private Set(ByVal value As Collection(Of ReceiptLineType))
			_receivedHandlingUnitReceiptLine = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property ReceivedHandlingUnitReceiptLineSpecified() As Boolean
		Get
			Return Me.ReceivedHandlingUnitReceiptLine.Count <> 0
		End Get
	End Property
	''' <summary>Транспортное (перевозочное) оборудование, заполненное или используемое экземпляром единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="TransportEquipment")> _
	Public Property TransportEquipment() As Collection(Of TransportEquipmentType)
		Get
			Return _transportEquipment
		End Get
		Private Set(ByVal value As Collection(Of TransportEquipmentType))
			_transportEquipment = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property TransportEquipmentSpecified() As Boolean
		Get
			Return Me.TransportEquipment.Count <> 0
		End Get
	End Property
	''' <summary>Средства транспорта, которые будут использоваться во время доставки этой упаковки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="TransportMeans")> _
	Public Property TransportMeans() As Collection(Of TransportMeansType)
		Get
			Return _transportMeans
		End Get
		Private Set(ByVal value As Collection(Of TransportMeansType))
			_transportMeans = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property TransportMeansSpecified() As Boolean
		Get
			Return Me.TransportMeans.Count <> 0
		End Get
	End Property
	''' <summary>Детали, описывающие опасности и (или) критерии упаковки для данной порции опасных грузов.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="HazardousGoodsTransit")> _
	Public Property HazardousGoodsTransit() As Collection(Of HazardousGoodsTransitType)
		Get
			Return _hazardousGoodsTransit
		End Get
		Private Set(ByVal value As Collection(Of HazardousGoodsTransitType))
			_hazardousGoodsTransit = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property HazardousGoodsTransitSpecified() As Boolean
		Get
			' HazardousGoodsTransit entries are HazardousGoodsTransitType objects that carry their
			' own codes and temperature limits. Nothing here ties them to the
			' HazardousRiskIndicator value, which is set separately.
			Return HazardousGoodsTransit.Count <> 0
		End Get
	End Property
	''' <summary>Общая протяженность, площадь или площадь, занимаемая единицей перевозки в транспортном средстве.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="MeasurementDimension")> _
	Public Property MeasurementDimension() As Collection(Of DimensionType)
		Get
			' MeasurementDimension is a list, whereas FloorSpaceMeasurementDimension and
			' PalletSpaceMeasurementDimension below are single DimensionType values that are
			' simply left out of the XML when Nothing.
			Return _measurementDimension
		End Get
		Private Set(ByVal value As Collection(Of DimensionType))
			_measurementDimension = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property MeasurementDimensionSpecified() As Boolean
		Get
			Return Me.MeasurementDimension.Count <> 0
		End Get
	End Property
	''' <summary>Минимальная температура, необходимая для этой единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="MinimumTemperature")> _
	Public Property MinimumTemperature() As TemperatureType
	''' <summary>Максимальная температура, необходимая для этой единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="MaximumTemperature")> _
	Public Property MaximumTemperature() As TemperatureType
	''' <summary>Информация о товаре, используемая для перевозки этой части товаров в упаковке или единице перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="GoodsItem")> _
	Public Property GoodsItem() As Collection(Of GoodsItemType)
		Get
			' GoodsItem holds the goods items carried in this unit. Its count is not linked to
			' TotalGoodsItemQuantity, which is a separate element that a caller sets by hand.
			Return _goodsItem
		End Get
		Private Set(ByVal value As Collection(Of GoodsItemType))
			_goodsItem = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property GoodsItemSpecified() As Boolean
		Get
			Return Me.GoodsItem.Count <> 0
		End Get
	End Property
	''' <summary>Общая площадь поверхности пола единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="FloorSpaceMeasurementDimension")> _
	Public Property FloorSpaceMeasurementDimension() As DimensionType
	''' <summary>Общий объем, который будет занимать единица перевозки, когда все поддоны будут размещены рядом друг с другом.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="PalletSpaceMeasurementDimension")> _
	Public Property PalletSpaceMeasurementDimension() As DimensionType
	''' <summary>Ссылки на документы, относящиеся к перевозке или доставке, но не относящиеся к самой упаковке.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="ShipmentDocumentReference")> _
	Public Property ShipmentDocumentReference() As Collection(Of DocumentReferenceType)
		Get
			Return _shipmentDocumentReference
		End Get
		Private Set(ByVal value As Collection(Of DocumentReferenceType))
			_shipmentDocumentReference = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property ShipmentDocumentReferenceSpecified() As Boolean
		Get
			Return Me.ShipmentDocumentReference.Count <> 0
		End Get
	End Property
	''' <summary>Описание статуса этой единицы перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="Status")> _
	Public Property Status() As Collection(Of StatusType)
		Get
			' Status may hold several entries, and each one becomes a Status element in the order
			' it was added.
			Return _status
		End Get
		Private Set(ByVal value As Collection(Of StatusType))
			_status = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property StatusSpecified() As Boolean
		Get
			Return Me.Status.Count <> 0
		End Get
	End Property
	''' <summary>Таможенный код, указанный в стране отправления, отъезда или экспорта, а также на странице назначения, прибытия или импорта, и мер, которые необходимо принять в отношении упаковки или транспортного оборудования, включающих упаковку, например, досмотра или наложения пломб.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="CustomsDeclaration")> _
	Public Property CustomsDeclaration() As Collection(Of CustomsDeclarationType)
		Get
			' Each CustomsDeclarationType added here is written as its own CustomsDeclaration
			' element. An empty collection writes none, because CustomsDeclarationSpecified
			' returns False.
			Return _customsDeclaration
		End Get
		Private Set(ByVal value As Collection(Of CustomsDeclarationType))
			_customsDeclaration = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property CustomsDeclarationSpecified() As Boolean
		Get
			Return CustomsDeclaration.Count <> 0
		End Get
	End Property
	''' <summary>Ссылка на перевозку.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="ReferencedShipment")> _
	Public Property ReferencedShipment() As Collection(Of ShipmentType)
		Get
			Return _referencedShipment
		End Get
		Private Set(ByVal value As Collection(Of ShipmentType))
			_referencedShipment = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property ReferencedShipmentSpecified() As Boolean
		Get
			Return Me.ReferencedShipment.Count <> 0
		End Get
	End Property
	''' <summary>Упаковка, связанная с единицей перевозки.</summary>
	<System.Xml.Serialization.XmlElement(ElementName:="Package")> _
	Public Property Package() As Collection(Of PackageType)
		Get
			' This returns the same instance that New created, so adding a PackageType here does
			' not touch ActualPackage even though both share the element type.
			Return _package
		End Get
		Private Set(ByVal value As Collection(Of PackageType))
			_package = value
		End Set
	End Property
	<System.Xml.Serialization.XmlIgnoreAttribute()> _
	Public ReadOnly Property PackageSpecified() As Boolean
		Get
			' This is the last presence flag. When all collections are empty and every
			' single-valued property is Nothing, the serializer writes this unit as an element
			' with no child elements.
			Return Me.Package.Count <> 0
		End Get
	End Property
End Class
