' Three serializable classes map decimal values plus their qualifying attributes to and from XML
' through the .NET XmlSerializer: a measured value with a unit, a plain number with a format hint,
' and a counted quantity with a unit and details of the unit code list. Each class keeps its
' number as the element's text content and each qualifier as an XML attribute, so one element
' carries one number and its metadata. Every property is a plain field-backed accessor with no
' validation, conversion or cross-field checks, so callers may set any mix of values in any order.
' The XmlInclude lists on each class let a serializer built for the base type also read and write
' the named derived types.
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' The Description attribute holds component metadata as an XML fragment in a string, readable at
''' run time through TypeDescriptor or reflection; nothing in this class parses or enforces it. The
''' XmlType and XmlRoot attributes fix the schema type name and namespace, and the root name is used
''' only when an instance is serialized as the top-level element. Each XmlInclude registers a
''' subtype so that a property typed as MeasureType can hold a subclass instance, which the
''' serializer then marks with xsi:type.
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000013</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">CCT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Measure. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A numeric value determined by measuring an object along with the specified unit of measure.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Measure</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">decimal</ccts:PrimitiveType>"),  _
 System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.Xml.Serialization.XmlTypeAttribute("MeasureType", Namespace:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("MeasureType", Namespace:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AltitudeMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseUnitMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ComparedValueMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DurationMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GrossTonnageMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GrossVolumeMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GrossWeightMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChargeableWeightMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LatitudeDegreesMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LatitudeMinutesMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LeadTimeMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LoadingLengthMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LongitudeDegreesMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LongitudeMinutesMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetNetWeightMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetTonnageMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetVolumeMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetWeightMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PostEventNotificationDurationMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PreEventNotificationDurationMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SourceValueMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TareWeightMeasureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueMeasureType))>  _
Public Class MeasureType
    
    ''' <summary>
    ''' Backing store for Value. Being a Decimal rather than a nullable type, it starts at 0 on a
    ''' new instance and can never be missing, so the element text is always written.
    ''' </summary>
    Private _Value As Decimal
    
    ''' <summary>
    ''' Backing store for UnitCode. It stays Nothing until a caller sets it, which leaves the
    ''' unitCode attribute out of the output.
    ''' </summary>
    Private _UnitCode As String
    
    ''' <summary>
    ''' Backing store for UnitCodeListVersionId. It is independent of _UnitCode, so a version can be
    ''' stored even when no unit code is set.
    ''' </summary>
    Private _UnitCodeListVersionId As String
    
    ''' <summary>
    ''' XmlText makes the decimal the element's character content instead of a child element. For
    ''' example, Value 2.5 with UnitCode "ABC" serializes as an element whose text is 2.5 and which
    ''' carries unitCode="ABC"; the element name comes from whatever property holds the object, not
    ''' from this class.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()>  _
    Public Property Value() As Decimal
        Get
            ' Returns the stored decimal unchanged, with no rounding or scaling applied.
            Return Me._Value
        End Get
        Set
            ' Accepts any Decimal, including zero and negatives; no range check is made here, so
            ' any limit on measured values has to be enforced by callers.
            Me._Value = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to the unitCode attribute. The setter does not check the string against any list of
    ''' units, so an empty or unknown code is stored and written as given.
    ''' </summary>
    <System.ComponentModel.Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000013-SC2</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Measure Unit. Code</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The type of unit of measure.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Measure Unit</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType> <ccts:UsageRule xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Reference UNECE Rec. 20 and X12 355</ccts:UsageRule>")>  _
    <System.Xml.Serialization.XmlAttributeAttribute("unitCode")>  _
    Public Property UnitCode() As String
        Get
            ' Returns whatever was last assigned, Nothing by default; XmlSerializer skips an
            ' attribute whose string value is Nothing, so an unset unit is simply absent from the
            ' XML.
            Return Me._UnitCode
        End Get
        Set
            ' Stores the reference as-is; an empty string differs from Nothing here, because an
            ' empty string is still written as unitCode="".
            Me._UnitCode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to the unitCodeListVersionID attribute. The attribute name spells "ID" in capitals
    ''' while the property ends in "Id", so renaming the property is safe but changing the attribute
    ''' argument would change the XML.
    ''' </summary>
    <System.ComponentModel.Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000013-SC3</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Measure Unit. Code List Version. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The version of the measure unit code list.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Measure Unit</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code List Version</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    <System.Xml.Serialization.XmlAttributeAttribute("unitCodeListVersionID")>  _
    Public Property UnitCodeListVersionId() As String
        Get
            ' Returns the stored version text, Nothing if it was never set, in which case the
            ' attribute is omitted.
            Return Me._UnitCodeListVersionId
        End Get
        Set
            ' No link to UnitCode is kept, so clearing the unit code leaves any version value in
            ' place and still serialized.
            Me._UnitCodeListVersionId = value
        End Set
    End Property
End Class

''' <summary>
''' Same shape as MeasureType but without a unit: the decimal is the element text and Format is the
''' only attribute. The XmlInclude list registers the percent, rate and numeric subtypes so that a
''' property typed as NumericType can round-trip any of them through xsi:type.
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000014</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">CCT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Numeric. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Numeric information that is assigned or is determined by calculation, counting, or sequencing. It does not require a unit of quantity or unit of measure.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Numeric</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>"),  _
 System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.Xml.Serialization.XmlTypeAttribute("NumericType", Namespace:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("NumericType", Namespace:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AirFlowPercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AmountRateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BudgetYearNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CalculationRateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CalculationSequenceNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FrozenPeriodDaysNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HumidityPercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineCountNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineNumberNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumCopiesNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumNumberNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumPaymentInstructionsNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumPercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumNumberNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumPercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MultiplierFactorNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderableUnitFactorRateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderIntervalDaysNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderQuantityIncrementNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PackSizeNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PartecipationPercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ParticipationPercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PaymentPercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PenaltySurchargePercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProgressPercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReliabilityPercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReminderSequenceNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ResidentOccupantsNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SequenceNumericType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SettlementDiscountPercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SourceCurrencyBaseRateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TargetCurrencyBaseRateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TargetServicePercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TierRatePercentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(WeightNumericType))>  _
Public Class NumericType
    
    ''' <summary>
    ''' Backing store for Value; a Decimal, so it defaults to 0 and is always emitted as element
    ''' text.
    ''' </summary>
    Private _Value As Decimal
    
    ''' <summary>
    ''' Backing store for Format; Nothing until set, which leaves the format attribute out.
    ''' </summary>
    Private _Format As String
    
    ''' <summary>
    ''' XmlText puts the number directly in the element body. The serializer writes the decimal in a
    ''' culture-independent form, so the output does not change with the machine's regional
    ''' settings.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()>  _
    Public Property Value() As Decimal
        Get
            ' Returns the decimal as stored; Format has no effect on this value.
            Return Me._Value
        End Get
        Set
            ' Any Decimal is accepted; nothing ties the value to the Format text, so 0.5 with a
            ' format saying "integer" is stored without complaint.
            Me._Value = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to the format attribute. It is free text that only describes the number; neither
    ''' serialization nor these accessors interpret or enforce it.
    ''' </summary>
    <System.ComponentModel.Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000014-SC2</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Numeric. Format. Text</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Whether the number is an integer, decimal, real number or percentage.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Numeric</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Format</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Text</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    <System.Xml.Serialization.XmlAttributeAttribute("format")>  _
    Public Property Format() As String
        Get
            ' Returns the stored text, or Nothing when unset, in which case no format attribute is
            ' written.
            Return Me._Format
        End Get
        Set
            ' Stores the string without trimming or checking it.
            Me._Format = value
        End Set
    End Property
End Class

''' <summary>
''' Counted amount with an optional unit and three optional attributes naming the code list that
''' defines the unit. As with the other two classes, the decimal becomes element text and each
''' string property becomes its own attribute, and the XmlInclude list lets the serializer handle
''' the many quantity subtypes through a base-typed property.
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000018</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">CCT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Quantity. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A counted number of non-monetary units possibly including fractions.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Quantity</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">decimal</ccts:PrimitiveType>"),  _
 System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.Xml.Serialization.XmlTypeAttribute("QuantityType", Namespace:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("QuantityType", Namespace:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualTemperatureReductionQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BackorderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BasicConsumedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BatchQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsignmentQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumerUnitQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionEnergyQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionWaterQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContentUnitQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CreditedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CrewQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomsTariffQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DebitedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DeliveredQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DifferenceTemperatureReductionQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EmployeeQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedConsumedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedOverallContractQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExpectedOperatorQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExpectedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GasPressureQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChargeableQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChildConsignmentQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InvoicedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestMeterQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumBackorderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumOperatorQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumOrderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumVariantQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumBackorderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumInventoryQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumOrderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MultipleOrderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NormalTemperatureReductionQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OperatingYearsQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OutstandingQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OversupplyQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PackQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PassengerQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PerformanceValueQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PreviousMeterQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(QuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(QuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedElectronicTenderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedForeignTenderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedTenderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RejectedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReturnableQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SharesNumberQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ShortQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TargetInventoryQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ThresholdQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeDeltaDaysQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalConsumedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalDeliveredQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalGoodsItemQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalMeteredQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalPackageQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalPackagesQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalTransportHandlingUnitQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(VarianceQuantityType))>  _
Public Class QuantityType
    
    ''' <summary>
    ''' Backing store for Value; defaults to 0 and is always written, so a quantity that was never
    ''' set reads back as zero rather than as missing.
    ''' </summary>
    Private _Value As Decimal
    
    ''' <summary>
    ''' Backing store for UnitCode; Nothing by default, which omits the unitCode attribute.
    ''' </summary>
    Private _UnitCode As String
    
    ''' <summary>
    ''' Backing store for UnitCodeListId. Like the two agency fields below, it is set on its own,
    ''' with no rule that they appear together or alongside a unit code.
    ''' </summary>
    Private _UnitCodeListId As String
    
    ''' <summary>
    ''' Backing store for UnitCodeListAgencyId; Nothing by default, which omits the attribute.
    ''' </summary>
    Private _UnitCodeListAgencyId As String
    
    ''' <summary>
    ''' Backing store for UnitCodeListAgencyName; Nothing by default, which omits the attribute.
    ''' </summary>
    Private _UnitCodeListAgencyName As String
    
    ''' <summary>
    ''' The quantity is the element's text content. Fractions are allowed because the type is
    ''' Decimal; for example, Value 1.5 with UnitCode "ABC" and no list attributes is written as
    ''' text 1.5 with a single unitCode attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()>  _
    Public Property Value() As Decimal
        Get
            ' Returns the stored decimal unchanged.
            Return Me._Value
        End Get
        Set
            ' No sign or range check is made, so negative quantities are stored and serialized as
            ' given; any business rule against them has to live elsewhere.
            Me._Value = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to the unitCode attribute. The name matches MeasureType's unit attribute, but the two
    ''' classes are unrelated types and share no code.
    ''' </summary>
    <System.ComponentModel.Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000018-SC2</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Quantity. Unit. Code</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The unit of the quantity</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Quantity</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Unit Code</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    <System.Xml.Serialization.XmlAttributeAttribute("unitCode")>  _
    Public Property UnitCode() As String
        Get
            ' Returns the stored code, Nothing when unset, in which case the attribute is dropped
            ' on output.
            Return Me._UnitCode
        End Get
        Set
            ' Stores the string as given, with no lookup against the list named by UnitCodeListId.
            Me._UnitCode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to the unitCodeListID attribute, naming which list the unit code belongs to. It may be
    ''' set without a unit code, and the serializer will still write it.
    ''' </summary>
    <System.ComponentModel.Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000018-SC3</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Quantity Unit. Code List. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The quantity unit code list.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Quantity Unit</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code List</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    <System.Xml.Serialization.XmlAttributeAttribute("unitCodeListID")>  _
    Public Property UnitCodeListId() As String
        Get
            ' Returns the list identifier or Nothing; Nothing omits unitCodeListID from the XML.
            Return Me._UnitCodeListId
        End Get
        Set
            ' Stored verbatim; no check is made that the identifier matches the agency fields.
            Me._UnitCodeListId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to the unitCodeListAgencyID attribute. The usage rule in the Description names a
    ''' default list, but the code applies no default: when this is Nothing, the attribute is simply
    ''' omitted.
    ''' </summary>
    <System.ComponentModel.Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000018-SC4</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Quantity Unit. Code List Agency. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The identification of the agency that maintains the quantity unit code list</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Quantity Unit</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code List Agency</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType> <ccts:UsageRule xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Defaults to the UN/EDIFACT data element 3055 code list.</ccts:UsageRule>")>  _
    <System.Xml.Serialization.XmlAttributeAttribute("unitCodeListAgencyID")>  _
    Public Property UnitCodeListAgencyId() As String
        Get
            ' Returns the agency identifier, or Nothing when unset.
            Return Me._UnitCodeListAgencyId
        End Get
        Set
            ' Stored without validation; the identifier and the agency name below are kept
            ' separately and never compared.
            Me._UnitCodeListAgencyId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to the unitCodeListAgencyName attribute, a human-readable counterpart to the agency
    ''' identifier. Either one may be set without the other.
    ''' </summary>
    <System.ComponentModel.Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000018-SC5</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Quantity Unit. Code List Agency Name. Text</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The name of the agency which maintains the quantity unit code list.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Quantity Unit</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code List Agency Name</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Text</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    <System.Xml.Serialization.XmlAttributeAttribute("unitCodeListAgencyName")>  _
    Public Property UnitCodeListAgencyName() As String
        Get
            ' Returns the agency name, or Nothing, in which case the attribute is not written.
            Return Me._UnitCodeListAgencyName
        End Get
        Set
            ' Stores the name as given; an empty string is still written as an empty attribute,
            ' unlike Nothing.
            Me._UnitCodeListAgencyName = value
        End Set
    End Property
End Class
    
