Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' A numeric value determined by measuring an object using a specified unit of measure.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT0000013</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Measure. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A numeric value determined by measuring an object using a specified unit of measure.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Measure</ccts:RepresentationTermName> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Type</ccts:PropertyTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">decimal</ccts:PrimitiveType>"), GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MeasureType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), XmlRoot("MeasureType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), XmlInclude(GetType(AltitudeMeasureType)), XmlInclude(GetType(BaseUnitMeasureType)), XmlInclude(GetType(ComparedValueMeasureType)), XmlInclude(GetType(DurationMeasureType)), XmlInclude(GetType(GrossTonnageMeasureType)), XmlInclude(GetType(GrossVolumeMeasureType)), XmlInclude(GetType(GrossWeightMeasureType)), XmlInclude(GetType(ChargeableWeightMeasureType)), XmlInclude(GetType(LatitudeDegreesMeasureType)), XmlInclude(GetType(LatitudeMinutesMeasureType)), XmlInclude(GetType(LeadTimeMeasureType)), XmlInclude(GetType(LoadingLengthMeasureType)), XmlInclude(GetType(LongitudeDegreesMeasureType)), XmlInclude(GetType(LongitudeMinutesMeasureType)), XmlInclude(GetType(MaximumMeasureType)), XmlInclude(GetType(MeasureType)), XmlInclude(GetType(MinimumMeasureType)), XmlInclude(GetType(NetNetWeightMeasureType)), XmlInclude(GetType(NetTonnageMeasureType)), XmlInclude(GetType(NetVolumeMeasureType)), XmlInclude(GetType(NetWeightMeasureType)), XmlInclude(GetType(PostEventNotificationDurationMeasureType)), XmlInclude(GetType(PreEventNotificationDurationMeasureType)), XmlInclude(GetType(SourceValueMeasureType)), XmlInclude(GetType(TareWeightMeasureType)), XmlInclude(GetType(ValueMeasureType))>
Public Class MeasureType1
    Inherits MeasureType


End Class
