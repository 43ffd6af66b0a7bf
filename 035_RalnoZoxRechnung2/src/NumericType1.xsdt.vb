Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Numeric information that is assigned or is determined by calculation, counting, or sequencing. It does not require a unit of quantity or unit of measure.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT0000014</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Numeric. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Numeric information that is assigned or is determined by calculation, counting, or sequencing. It does not require a unit of quantity or unit of measure.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Numeric</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>"), GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("NumericType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), XmlRoot("NumericType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), XmlInclude(GetType(BudgetYearNumericType)), XmlInclude(GetType(CalculationSequenceNumericType)), XmlInclude(GetType(FrozenPeriodDaysNumericType)), XmlInclude(GetType(LineCountNumericType)), XmlInclude(GetType(LineNumberNumericType)), XmlInclude(GetType(MaximumCopiesNumericType)), XmlInclude(GetType(MaximumNumberNumericType)), XmlInclude(GetType(MaximumPaymentInstructionsNumericType)), XmlInclude(GetType(MinimumNumberNumericType)), XmlInclude(GetType(MultiplierFactorNumericType)), XmlInclude(GetType(OrderIntervalDaysNumericType)), XmlInclude(GetType(OrderQuantityIncrementNumericType)), XmlInclude(GetType(PackSizeNumericType)), XmlInclude(GetType(ReminderSequenceNumericType)), XmlInclude(GetType(ResidentOccupantsNumericType)), XmlInclude(GetType(SequenceNumericType)), XmlInclude(GetType(WeightNumericType))>
Public Class NumericType1
    Inherits NumericType


End Class
