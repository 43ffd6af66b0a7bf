' Declares serializer-mapped classes for the common basic components of the UBL 2 schemas. Each
' class derives from a generic base (text, code, identifier, indicator, amount, quantity, measure,
' date or percent) and adds no members, so its content always comes from that base. Only the XML
' naming differs from class to class. XmlTypeAttribute gives the schema type name that
' XmlSerializer uses, for example in xsi:type when a derived instance stands in for its base.
' XmlRootAttribute gives the element name used when an instance is serialized as the document
' root. Every class shares one target namespace, so XML type names must stay unique within this
' set.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.CodeDom.Compiler

''' <summary>
''' The .NET name cannot be PercentType here, because that name already refers to the base class.
''' The XML type name is still "PercentType" and the root element is "Percent". Renaming this class
''' therefore leaves the serialized form unchanged, but code that refers to PercentType1 by name
''' would break.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PercentType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("Percent", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PercentType1
    Inherits PercentType
End Class

''' <summary>
''' Holds a code value with the same shape as CodeType. As a document root it is written as the
''' PerformanceMetricTypeCode element. When it is a property of another class, that property's own
''' element attribute sets the element name instead.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PerformanceMetricTypeCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PerformanceMetricTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PerformanceMetricTypeCodeType
    Inherits CodeType
End Class

''' <summary>
''' Carries a quantity with no members of its own, so units and value handling are whatever
''' QuantityType defines. Changing the Inherits line would change the serialized content of every
''' PerformanceValueQuantity element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PerformanceValueQuantityType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PerformanceValueQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PerformanceValueQuantityType
    Inherits QuantityType
End Class

''' <summary>
''' The XML names spell "ID" in capitals while the .NET name uses "Id". XmlSerializer only looks at
''' the attribute strings, so the mismatch in casing has no effect on the output.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PerformingCarrierAssignedIDType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PerformingCarrierAssignedID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PerformingCarrierAssignedIdType
    Inherits IdentifierType
End Class

''' <summary>
''' A plain text element, with its content model taken entirely from TextType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PersonalSituationType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PersonalSituation", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PersonalSituationType
    Inherits TextType
End Class

''' <summary>
''' Phone numbers are kept as free text through TextType, not as an identifier or a number. No
''' format or length check happens in this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PhoneNumberType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PhoneNumber", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PhoneNumberType
    Inherits TextType
End Class

''' <summary>
''' Text element for a placard endorsement. It behaves exactly like TextType apart from the type and
''' root names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PlacardEndorsementType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PlacardEndorsement", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PlacardEndorsementType
    Inherits TextType
End Class

''' <summary>
''' Placard notation is also text. This class and PlacardEndorsementType share one base but produce
''' different element names, so they cannot be swapped without changing the XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PlacardNotationType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PlacardNotation", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PlacardNotationType
    Inherits TextType
End Class

''' <summary>
''' Inherits DateType, so how the date is parsed and written follows that base class. This class
''' only supplies the PlannedDate names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PlannedDateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PlannedDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PlannedDateType
    Inherits DateType
End Class

''' <summary>
''' Although the name suggests an identifier, this class derives from TextType and not from
''' IdentifierType. Its content follows the text model.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PlotIdentificationType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PlotIdentification", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PlotIdentificationType
    Inherits TextType
End Class

''' <summary>
''' Code-valued element. Like the other CodeType subclasses in this set, it accepts whatever
''' CodeType accepts, because no list of allowed values is defined here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PositionCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PositionCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PositionCodeType
    Inherits CodeType
End Class

''' <summary>
''' A measure taken from MeasureType. The amount and its unit are stored and serialized as the base
''' class defines. This class only maps the PostEventNotificationDurationMeasure names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PostEventNotificationDurationMeasureType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PostEventNotificationDurationMeasure", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PostEventNotificationDurationMeasureType
    Inherits MeasureType
End Class

''' <summary>
''' Postal zone as free text. No postal-code pattern is enforced at this level.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PostalZoneType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PostalZone", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PostalZoneType
    Inherits TextType
End Class

''' <summary>
''' Text element for a postbox. It is separate from PostalZoneType only in its XML names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PostboxType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("Postbox", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PostboxType
    Inherits TextType
End Class

''' <summary>
''' Boolean-style flag through IndicatorType. How true and false are written is decided by the base
''' class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PowerIndicatorType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PowerIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PowerIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
''' Another IndicatorType subclass. Its root element is PreCarriageIndicator and its schema type is
''' PreCarriageIndicatorType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PreCarriageIndicatorType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PreCarriageIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PreCarriageIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
''' Mirrors PostEventNotificationDurationMeasureType with the same MeasureType base. Only the "Pre"
''' XML names differ, so the two are told apart in the XML only by element or type name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PreEventNotificationDurationMeasureType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PreEventNotificationDurationMeasure", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PreEventNotificationDurationMeasureType
    Inherits MeasureType
End Class

''' <summary>
''' Code element that adds no constraints to CodeType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PreferenceCriterionCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PreferenceCriterionCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PreferenceCriterionCodeType
    Inherits CodeType
End Class

''' <summary>
''' Monetary value through AmountType, so how the currency is recorded follows that base. The class
''' contributes only the PrepaidAmount names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PrepaidAmountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PrepaidAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PrepaidAmountType
    Inherits AmountType
End Class

''' <summary>
''' Indicator for the prepaid case. It sits beside PrepaidAmountType, but the two are unrelated
''' types with different bases.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PrepaidIndicatorType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PrepaidIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PrepaidIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
''' Identifier element. As with the other ID classes here, the XML name keeps the capital "ID" while
''' the .NET name uses "Id".
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PrepaidPaymentReferenceIDType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PrepaidPaymentReferenceID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PrepaidPaymentReferenceIdType
    Inherits IdentifierType
End Class

''' <summary>
''' Code element for a previous cancellation reason, using the CodeType content model unchanged.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PreviousCancellationReasonCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PreviousCancellationReasonCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PreviousCancellationReasonCodeType
    Inherits CodeType
End Class

''' <summary>
''' Identifier type with the PreviousJobID names. All of its behaviour comes from IdentifierType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PreviousJobIDType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PreviousJobID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PreviousJobIdType
    Inherits IdentifierType
End Class

''' <summary>
''' Quantity element that mirrors PerformanceValueQuantityType in shape, differing only in its XML
''' names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PreviousMeterQuantityType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PreviousMeterQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PreviousMeterQuantityType
    Inherits QuantityType
End Class

''' <summary>
''' Date element whose content is handled by DateType, like PlannedDateType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PreviousMeterReadingDateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PreviousMeterReadingDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PreviousMeterReadingDateType
    Inherits DateType
End Class

''' <summary>
''' Code variant of the previous meter reading method. PreviousMeterReadingMethodType is its text
''' counterpart, and the two map to different element names even though they describe the same
''' thing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PreviousMeterReadingMethodCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PreviousMeterReadingMethodCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PreviousMeterReadingMethodCodeType
    Inherits CodeType
End Class

''' <summary>
''' Text variant of the previous meter reading method, derived from TextType. Its XML type name must
''' not clash with the code variant, and the two names here differ by the "Code" segment.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PreviousMeterReadingMethodType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PreviousMeterReadingMethod", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PreviousMeterReadingMethodType
    Inherits TextType
End Class

''' <summary>
''' Identifier element named PreviousVersionID in XML. It has no members beyond IdentifierType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PreviousVersionIDType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PreviousVersionID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PreviousVersionIdType
    Inherits IdentifierType
End Class

''' <summary>
''' Amount element for a price, with its value and currency as AmountType defines them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PriceAmountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PriceAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PriceAmountType
    Inherits AmountType
End Class

''' <summary>
''' Free-text reason for a price change, using the plain TextType model.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PriceChangeReasonType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PriceChangeReason", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PriceChangeReasonType
    Inherits TextType
End Class

''' <summary>
''' Code element for price evaluation. Values are not checked against any list in this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PriceEvaluationCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PriceEvaluationCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PriceEvaluationCodeType
    Inherits CodeType
End Class

''' <summary>
''' Text element for a description of a price revision formula. The formula is carried as text and
''' is never evaluated.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PriceRevisionFormulaDescriptionType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PriceRevisionFormulaDescription", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PriceRevisionFormulaDescriptionType
    Inherits TextType
End Class

''' <summary>
''' Code form of the price type. PriceTypeType below is the text form, and each has its own element
''' name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PriceTypeCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PriceTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PriceTypeCodeType
    Inherits CodeType
End Class

''' <summary>
''' The doubled "Type" suffix follows the pattern used throughout the set: the element is PriceType,
''' and the schema type name adds "Type" to it. It derives from TextType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PriceTypeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PriceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PriceTypeType
    Inherits TextType
End Class

''' <summary>
''' Derives from the generic CodeType, not from a currency-specific base. Any value CodeType accepts
''' is written unchanged, and no currency list is checked here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PricingCurrencyCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PricingCurrencyCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PricingCurrencyCodeType
    Inherits CodeType
End Class

''' <summary>
''' Indicator element for a pricing update request, using the IndicatorType content.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PricingUpdateRequestIndicatorType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PricingUpdateRequestIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PricingUpdateRequestIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
''' Identifier element. Its value is serialized exactly as IdentifierType holds it, and no masking
''' or formatting is applied in this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PrimaryAccountNumberIDType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PrimaryAccountNumberID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PrimaryAccountNumberIdType
    Inherits IdentifierType
End Class

''' <summary>
''' Text qualifier with the PrintQualifier names and the TextType content model.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PrintQualifierType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PrintQualifier", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PrintQualifierType
    Inherits TextType
End Class

''' <summary>
''' Priority is held as text, not as a number or code. Comparing or sorting priorities therefore
''' needs the caller's own interpretation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PriorityType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("Priority", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PriorityType
    Inherits TextType
End Class

''' <summary>
''' Code element for privacy, adding nothing to CodeType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PrivacyCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PrivacyCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PrivacyCodeType
    Inherits CodeType
End Class

''' <summary>
''' Free-text description of a prize, derived from TextType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PrizeDescriptionType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PrizeDescription", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PrizeDescriptionType
    Inherits TextType
End Class

''' <summary>
''' Indicator paired with PrizeDescriptionType. The two are separate elements, and the flag's value
''' format comes from IndicatorType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("PrizeIndicatorType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("PrizeIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class PrizeIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
''' Code element for a procedure. Like every CodeType subclass here, it only renames the schema type
''' and root element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("ProcedureCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("ProcedureCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class ProcedureCodeType
    Inherits CodeType
End Class

''' <summary>
''' Text description of a process. Its content model is identical to the other TextType subclasses
''' in this set.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("ProcessDescriptionType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("ProcessDescription", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class ProcessDescriptionType
    Inherits TextType
End Class

''' <summary>
''' Code element for a process reason, and the last of the code-valued subclasses here. Any value
''' CodeType accepts is serialized under the ProcessReasonCode root name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.SerializableAttribute()>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlTypeAttribute("ProcessReasonCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRootAttribute("ProcessReasonCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class ProcessReasonCodeType
    Inherits CodeType
End Class
