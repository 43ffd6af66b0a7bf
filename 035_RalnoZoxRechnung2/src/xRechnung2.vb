Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
'''A short statement that draws the reader's attention
''' to the business document. Unlike INSTRUCTION NOTE 
'''(below), drawing attention is an end in itself.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MarkAttentionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MarkAttention", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MarkAttentionType
    Inherits TextType

End Class

''' <summary>
'''Identifies if a package requires special care in handling 
'''and storage.  Values: true / 1 / yes or  false / 0 / no 
'''or not indicated
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MarkCareIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MarkCareIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MarkCareIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
'''Instruction on the special care needed in handling the particular package.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MarkCareType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MarkCare", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MarkCareType
    Inherits TextType

End Class

''' <summary>
'''Monetary value of a property as declared by the owner/shipper for security purposes.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MarketValueAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MarketValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MarketValueAmountType
    Inherits AmountType

End Class

''' <summary>
'''Corresponds to UNTDID 7405 component
'''This is the character sequence used to identify or differentiate goods. Depending on the convention being used, this could be the identity
'''given by the manufacturer or distributor to the goods to make it possible to identify the physical package with a particular shipment
'''and/or the contents in the absence of a packing list; or visible markings on a package indicating that it contains dangerous goods and/or
'''the storage handling requirements for that package.
'''For transport logistics, must be in accordance with the relevant provisions of the UN/CEFACT Recommendation No. 22 which refers to
''' applicable ISO markings. 
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MarkingIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MarkingID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MarkingIdType
    Inherits IdentifierType

End Class

''' <summary>
'''Codes indicating mathematical operations between values
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MathematicOperatorCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MathematicOperatorCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MathematicOperatorCodeType
    Inherits CodeType

End Class

''' <summary>
'''The maximum amount to be paid in advertisement within a defined period. This may be used in the procurement process.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumAdvertisementAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumAdvertisementAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumAdvertisementAmountType
    Inherits AmountType

End Class

''' <summary>
'''The maximum amount allowed for the identified business function, such as payroll deduction.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumAmountType
    Inherits AmountType

End Class

''' <summary>
'''A maximum quantity of products allowed for backordering.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumBackorderQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumBackorderQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumBackorderQuantityType
    Inherits QuantityType

End Class

''' <summary>
'''The maximum number of copies
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumCopiesNumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumCopiesNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumCopiesNumericType
    Inherits NumericType

End Class

''' <summary>
'''A non-monetary allowance in terms of measure.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumMeasureType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumMeasureType
    Inherits MeasureType

End Class

''' <summary>
'''The maximum number of items allowed for the requested transaction.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumNumberNumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumNumberNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumNumberNumericType
    Inherits NumericType

End Class

''' <summary>
'''The maximum quantity allowed for ordering when utilising the APC mechanism.  Optionally includes the unit of measure.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumOperatorQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumOperatorQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumOperatorQuantityType
    Inherits QuantityType

End Class

''' <summary>
'''In Supplier Portfolio Analysis, the value specifies the limit for the procured item that is allowed to be purchased from a supplier.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumOrderQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumOrderQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumOrderQuantityType
    Inherits QuantityType

End Class

''' <summary>
'''The maximum amount allowed for the business event that is being processed.  This element is used for example to specify the maximum amount allowed as a tip, or the maximum amount of cash back allowed.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumPaidAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumPaidAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumPaidAmountType
    Inherits AmountType

End Class

''' <summary>
'''Maximum number of payment instructions which are allowed for the bank.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumPaymentInstructionsNumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumPaymentInstructionsNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumPaymentInstructionsNumericType
    Inherits NumericType

End Class

''' <summary>
'''The maximum percent applied for the business process.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumPercentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumPercentType
    Inherits PercentType

End Class

''' <summary>
'''The maximum quantity of products for a particular purpose.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumQuantityType
    Inherits QuantityType

End Class

''' <summary>
'''The maximum value that the identified business function can accept.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumValueType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumValue", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumValueType
    Inherits TextType

End Class

''' <summary>
'''The maximum variant quantity that can be placed on a particular procured item.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaximumVariantQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaximumVariantQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MaximumVariantQuantityType
    Inherits QuantityType

End Class

''' <summary>
'''A measure that is acceptable within the business process.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MeasureType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("Measure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MeasureType2
    Inherits MeasureType

End Class

''' <summary>
'''A First Aid guide code.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MedicalFirstAidGuideCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MedicalFirstAidGuideCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MedicalFirstAidGuideCodeType
    Inherits CodeType

End Class

''' <summary>
'''The code of the Meter Constant.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MeterConstantCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MeterConstantCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MeterConstantCodeType
    Inherits CodeType

End Class

''' <summary>
'''A multiplier needed to convert the meter reading to a number  with a meter unit accepted by the utility inorder to calculate consumption.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MeterConstantType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MeterConstant", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MeterConstantType
    Inherits TextType

End Class

''' <summary>
'''A name of the meter.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MeterNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MeterName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MeterNameType
    Inherits TextType

End Class

''' <summary>
'''A number as marked or embossed on a utility meter.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MeterNumberType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MeterNumber", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MeterNumberType
    Inherits TextType

End Class

''' <summary>
'''Comments to the meter reading
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MeterReadingCommentsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MeterReadingComments", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MeterReadingCommentsType
    Inherits TextType

End Class

''' <summary>
'''The code of the type of meter reading.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MeterReadingTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MeterReadingTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MeterReadingTypeCodeType
    Inherits CodeType

End Class

''' <summary>
'''The type of meter reading.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MeterReadingTypeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MeterReadingType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MeterReadingTypeType
    Inherits TextType

End Class

''' <summary>
'''The middle name of the Party.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MiddleNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MiddleName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MiddleNameType
    Inherits NameType

End Class

''' <summary>
'''Type codes used for expressing the nature or format of an item,
'''for example using IMT:imt:mime-type list.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MimeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MimeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MimeCodeType
    Inherits CodeType

End Class

''' <summary>
'''The minimum amount to be paid for the identified business function.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MinimumAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MinimumAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MinimumAmountType
    Inherits AmountType

End Class

''' <summary>
'''A minimum quantity of products allowed for backordering.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MinimumBackorderQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MinimumBackorderQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MinimumBackorderQuantityType
    Inherits QuantityType

End Class

''' <summary>
'''A minimum requirement of a procured item specifying the next acceptable bid level.
'''
''' Usage note: In the range of "between x and y" the minimum X would be specified.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MinimumImprovementBidType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MinimumImprovementBid", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MinimumImprovementBidType
    Inherits TextType

End Class

''' <summary>
'''Specifies the minimum stock quantity below which resupply is required.
'''
''' A value may be defined as having the same characteristics and units as the ordering unit.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MinimumInventoryQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MinimumInventoryQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MinimumInventoryQuantityType
    Inherits QuantityType

End Class

''' <summary>
'''A  minimum non-monetary allowance in terms of measure.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MinimumMeasureType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MinimumMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MinimumMeasureType
    Inherits MeasureType

End Class

''' <summary>
'''Indicates the minimum number of resources the buyer requires from the supplier.
'''
''' Usage note:
'''
''' Value defaults to '1' if not specified.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MinimumNumberNumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MinimumNumberNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MinimumNumberNumericType
    Inherits NumericType

End Class

''' <summary>
'''Indicates the minimum quantity that can be ordered.
'''
''' Usage note: Value defaults to 1 if no value specified.
'''
''' The first is the minimum quantity to be ordered; the second optional numeric is the minimum quantity step interval for the orderable unit.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MinimumOrderQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MinimumOrderQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MinimumOrderQuantityType
    Inherits QuantityType

End Class

''' <summary>
'''The minimum percent applied for the business process.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MinimumPercentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MinimumPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MinimumPercentType
    Inherits PercentType

End Class

''' <summary>
'''Indicates the minimum quantity.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MinimumQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MinimumQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MinimumQuantityType
    Inherits QuantityType

End Class

''' <summary>
'''The minimum value that the identified business function can accept.
'''
'''Usage note:  Value is 'xxx-yyy' where 'xxx' is the minimum value and 'yyy' is the maximum value.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MinimumValueType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MinimumValue", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MinimumValueType
    Inherits TextType

End Class

''' <summary>
'''Corresponds to UNCL2077
'''Code recognized by the International Maritime Organisation (IMO) representing a specific event type.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MiscellaneousEventTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MiscellaneousEventTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MiscellaneousEventTypeCodeType
    Inherits CodeType

End Class

''' <summary>
'''The model name.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("ModelNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("ModelName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class ModelNameType
    Inherits NameType

End Class

''' <summary>
'''The scope or subject matter of a money
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MonetaryScopeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MonetaryScope", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MonetaryScopeType
    Inherits TextType

End Class

''' <summary>
'''The title of the obtained item presented in the marketplace.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MovieTitleType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MovieTitle", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class MovieTitleType
    Inherits TextType

End Class
