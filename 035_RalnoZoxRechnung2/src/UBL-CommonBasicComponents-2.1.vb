' Defines XML-serializable element classes for a run of UBL common basic components, from
' RejectReasonCode to RoundingAmount. Each class adds no members and takes all of its content and
' attributes from one shared base: CodeType, TextType, QuantityType, IdentifierType, PercentType,
' NumericType, DateType, TimeType, IndicatorType, AmountType or NameType. XmlSerializer reads each
' class's XmlType and XmlRoot attributes to bind it to a schema type name and a root element name
' in the CommonBasicComponents-2 namespace. The wire names therefore come from those strings, not
' from the class names. No class holds its own state or needs any call order, so behaviour changes
' belong in the base types.
Imports System.Xml.Serialization
Imports System.ComponentModel

''' <summary>
''' Serializes as element RejectReasonCode. Its namespace is the two string halves joined by the
''' ampersand, which gives urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2, and
''' every class here repeats that split. The value and any code-list attributes come entirely from
''' CodeType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RejectReasonCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RejectReasonCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RejectReasonCodeType
    Inherits CodeType
End Class

''' <summary>
''' Text element RejectReason built on TextType. The class relies on its implicit public
''' parameterless constructor, which XmlSerializer needs to create instances while reading. Any
''' constructor added here must keep a parameterless one, or deserialization of this element fails.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RejectReasonType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RejectReason", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RejectReasonType
    Inherits TextType
End Class

''' <summary>
''' Quantity element RejectedQuantity built on QuantityType. The XmlRoot name applies only when an
''' instance is itself the document root. A property of this type inside another class takes its
''' element name from that property's own serialization mapping instead.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RejectedQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RejectedQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RejectedQuantityType
    Inherits QuantityType
End Class

''' <summary>
''' Text element RejectionNote. It has the same shape as RejectReasonType and RemarksType but is a
''' separate class, so each schema type name maps to one .NET type. XmlSerializer raises an error
''' when two types reaching one serializer share an XmlType name and namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RejectionNoteType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RejectionNote", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RejectionNoteType
    Inherits TextType
End Class

''' <summary>
''' Identifier element ReleaseID. The class name spells Id, while both attribute strings keep ID.
''' Renaming the class leaves the serialized names unchanged, but editing the attribute strings
''' changes which element is read and written.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ReleaseIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ReleaseID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ReleaseIdType
    Inherits IdentifierType
End Class

''' <summary>
''' Percent element ReliabilityPercent. Any range or format rule on the percentage is whatever
''' PercentType enforces, because this class adds no validation of its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ReliabilityPercentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ReliabilityPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ReliabilityPercentType
    Inherits PercentType
End Class

''' <summary>
''' Text element Remarks on TextType. DebuggerStepThrough makes the debugger step over code in this
''' type, and DesignerCategory code makes Visual Studio open the file in the code editor rather than
''' a designer view.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RemarksType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("Remarks", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RemarksType
    Inherits TextType
End Class

''' <summary>
''' Numeric element ReminderSequenceNumeric on NumericType. The number itself and how it is
''' formatted during serialization both belong to the base class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ReminderSequenceNumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ReminderSequenceNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ReminderSequenceNumericType
    Inherits NumericType
End Class

''' <summary>
''' Code element ReminderTypeCode on CodeType. As in every class here, the root element name is the
''' XmlType name with its final Type removed, so ReminderTypeCodeType becomes ReminderTypeCode.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ReminderTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ReminderTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ReminderTypeCodeType
    Inherits CodeType
End Class

''' <summary>
''' Text element ReplenishmentOwnerDescription. It inherits the TextType value and whatever
''' attributes that base carries, and adds nothing of its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ReplenishmentOwnerDescriptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ReplenishmentOwnerDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ReplenishmentOwnerDescriptionType
    Inherits TextType
End Class

''' <summary>
''' Identifier element RequestForQuotationLineID. As with ReleaseIdType, the class spells Id but the
''' XML strings keep ID, so code that refers to the class must use the Id spelling.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequestForQuotationLineIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequestForQuotationLineID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequestForQuotationLineIdType
    Inherits IdentifierType
End Class

''' <summary>
''' Date element RequestedDeliveryDate. DateType fixes how the date text is parsed and written, so
''' every date element in this file shares that format.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequestedDeliveryDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequestedDeliveryDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequestedDeliveryDateType
    Inherits DateType
End Class

''' <summary>
''' Date element RequestedDespatchDate, spelled Despatch in both the class name and the XML names.
''' Any lookup by element name must match that exact spelling.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequestedDespatchDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequestedDespatchDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequestedDespatchDateType
    Inherits DateType
End Class

''' <summary>
''' Time element RequestedDespatchTime on TimeType. It pairs by name with RequestedDespatchDateType,
''' but the two are independent types that share no value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequestedDespatchTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequestedDespatchTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequestedDespatchTimeType
    Inherits TimeType
End Class

''' <summary>
''' Code element RequestedInvoiceCurrencyCode on CodeType. No currency code list is checked here, so
''' any value the base type accepts is serialized as it stands.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequestedInvoiceCurrencyCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequestedInvoiceCurrencyCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequestedInvoiceCurrencyCodeType
    Inherits CodeType
End Class

''' <summary>
''' Date element RequestedPublicationDate on DateType. SerializableAttribute marks the type for
''' runtime serialization but is not inherited, so a subclass of this type would need its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequestedPublicationDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequestedPublicationDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequestedPublicationDateType
    Inherits DateType
End Class

''' <summary>
''' Indicator element RequiredCurriculaIndicator on IndicatorType. The indicator value and its text
''' form come from the base class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequiredCurriculaIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequiredCurriculaIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequiredCurriculaIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
''' Identifier element RequiredCustomsID. The class spelling Id differs from the XML spelling ID,
''' the same split as the other identifier classes here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequiredCustomsIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequiredCustomsID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequiredCustomsIdType
    Inherits IdentifierType
End Class

''' <summary>
''' Date element RequiredDeliveryDate. It is separate from RequestedDeliveryDateType although both
''' wrap DateType. Because their XML names differ, using one class in place of the other changes
''' which element is written.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequiredDeliveryDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequiredDeliveryDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequiredDeliveryDateType
    Inherits DateType
End Class

''' <summary>
''' Time element RequiredDeliveryTime on TimeType. The time value and its serialized form belong
''' entirely to the base class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequiredDeliveryTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequiredDeliveryTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequiredDeliveryTimeType
    Inherits TimeType
End Class

''' <summary>
''' Amount element RequiredFeeAmount on AmountType. The amount and any attributes come from the
''' base, and this class applies no rounding or sign rule.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RequiredFeeAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RequiredFeeAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RequiredFeeAmountType
    Inherits AmountType
End Class

''' <summary>
''' Code element ResidenceTypeCode on CodeType. It is distinct from ResidenceTypeType, which is a
''' text element; the two names differ only by Code, so choose the class by the kind of element
''' needed.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ResidenceTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ResidenceTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ResidenceTypeCodeType
    Inherits CodeType
End Class

''' <summary>
''' Text element ResidenceType. The schema type name ResidenceTypeType repeats Type because the
''' element name already ends in it, and the class name copies that exactly.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ResidenceTypeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ResidenceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ResidenceTypeType
    Inherits TextType
End Class

''' <summary>
''' Numeric element ResidentOccupantsNumeric on NumericType. This class does not check that the
''' value is whole or non-negative.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ResidentOccupantsNumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ResidentOccupantsNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ResidentOccupantsNumericType
    Inherits NumericType
End Class

''' <summary>
''' Code element ResolutionCode on CodeType. It is one of four Resolution classes here; the code,
''' date, time and text variants each map to their own element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ResolutionCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ResolutionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ResolutionCodeType
    Inherits CodeType
End Class

''' <summary>
''' Date element ResolutionDate on DateType. XmlRoot gives the element a namespace, so serializing
''' an instance on its own writes a root element qualified by CommonBasicComponents-2.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ResolutionDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ResolutionDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ResolutionDateType
    Inherits DateType
End Class

''' <summary>
''' Time element ResolutionTime on TimeType. This class declares no members, so a change to time
''' handling belongs in TimeType and reaches every time element here at once.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ResolutionTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ResolutionTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ResolutionTimeType
    Inherits TimeType
End Class

''' <summary>
''' Text element Resolution. The schema type name ResolutionType matches the class name exactly,
''' unlike the identifier classes whose ID is spelled Id.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ResolutionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("Resolution", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ResolutionType
    Inherits TextType
End Class

''' <summary>
''' Code element ResponseCode on CodeType. The value and any list attributes are the base class's,
''' and this type only fixes the element name and namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ResponseCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ResponseCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ResponseCodeType
    Inherits CodeType
End Class

''' <summary>
''' Date element ResponseDate on DateType. It pairs by name with ResponseTimeType, but each is
''' serialized as its own element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ResponseDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ResponseDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ResponseDateType
    Inherits DateType
End Class

''' <summary>
''' Time element ResponseTime on TimeType. It carries no date part of its own, so a full timestamp
''' needs ResponseDateType as well.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ResponseTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ResponseTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ResponseTimeType
    Inherits TimeType
End Class

''' <summary>
''' Name element RetailEventName, built on NameType rather than TextType. Whatever distinguishes
''' those two bases lies in their own code, not here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RetailEventNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RetailEventName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RetailEventNameType
    Inherits NameType
End Class

''' <summary>
''' Code element RetailEventStatusCode on CodeType. No allowed status values are listed here, so any
''' code the base accepts round-trips unchanged.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RetailEventStatusCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RetailEventStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RetailEventStatusCodeType
    Inherits CodeType
End Class

''' <summary>
''' Indicator element ReturnabilityIndicator on IndicatorType. Its name is close to
''' ReturnableMaterialIndicator, but the two write different elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ReturnabilityIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ReturnabilityIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ReturnabilityIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
''' Indicator element ReturnableMaterialIndicator on IndicatorType. The value and its text form come
''' entirely from the base class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ReturnableMaterialIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ReturnableMaterialIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ReturnableMaterialIndicatorType
    Inherits IndicatorType
End Class

''' <summary>
''' Quantity element ReturnableQuantity. Like RejectedQuantityType, it carries only what
''' QuantityType defines.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ReturnableQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ReturnableQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class ReturnableQuantityType
    Inherits QuantityType
End Class

''' <summary>
''' Identifier element RevisedForecastLineID. The class spells Id while the XML strings keep ID,
''' matching the other identifier classes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RevisedForecastLineIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RevisedForecastLineID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RevisedForecastLineIdType
    Inherits IdentifierType
End Class

''' <summary>
''' Date element RevisionDate on DateType. It pairs by name with RevisionTimeType, and the two are
''' independent elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RevisionDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RevisionDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RevisionDateType
    Inherits DateType
End Class

''' <summary>
''' Code element RevisionStatusCode on CodeType. The class adds no restriction on which status codes
''' may appear.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RevisionStatusCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RevisionStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RevisionStatusCodeType
    Inherits CodeType
End Class

''' <summary>
''' Time element RevisionTime on TimeType. Parsing and formatting of the time are inherited
''' unchanged.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RevisionTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RevisionTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RevisionTimeType
    Inherits TimeType
End Class

''' <summary>
''' Name element RoamingPartnerName on NameType. The name value comes from the base, and this class
''' only binds the element name and namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RoamingPartnerNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RoamingPartnerName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RoamingPartnerNameType
    Inherits NameType
End Class

''' <summary>
''' Code element RoleCode on CodeType. It is distinct from RoleDescriptionType, which holds free
''' text rather than a code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RoleCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RoleCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RoleCodeType
    Inherits CodeType
End Class

''' <summary>
''' Text element RoleDescription on TextType. Its content and any attributes are inherited without
''' change.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RoleDescriptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RoleDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RoleDescriptionType
    Inherits TextType
End Class

''' <summary>
''' Text element Room. RoomType here is the schema type name, and the element actually written is
''' Room.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RoomType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("Room", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RoomType
    Inherits TextType
End Class

''' <summary>
''' Amount element RoundingAmount on AmountType. The class performs no rounding itself; it only
''' carries whatever amount is set on the inherited value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RoundingAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2"),  _
 System.Xml.Serialization.XmlRootAttribute("RoundingAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponen"& _ 
    "ts-2")>  _
Public Class RoundingAmountType
    Inherits AmountType
End Class
