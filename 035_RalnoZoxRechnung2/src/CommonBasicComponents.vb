' Gives each of these UBL CommonBasicComponents-2 elements its own .NET class by deriving an empty
' subclass from one of eleven shared base types: text, code, identifier, indicator, amount,
' quantity, measure, numeric, name, date and time. Each class carries an XmlType attribute naming
' its schema type and an XmlRoot attribute naming its element, both in the CommonBasicComponents-2
' namespace. With those attributes, XmlSerializer can read or write any of these elements on its
' own and still tell apart classes that share a base. None of the classes holds state or logic;
' all content comes from the base types. The XML names come only from the attribute strings, not
' from the class identifiers, so renaming a class leaves the wire format unchanged while editing a
' string changes it.
Imports System.Xml.Serialization

''' <summary>
''' Maps the CalculationSequenceNumeric element onto NumericType and adds no members, so its content
''' serializes exactly as NumericType defines it. Only the surrounding element name and namespace
''' given by XmlRoot distinguish it. The XmlType name keeps it distinct from any other NumericType
''' subclass.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CalculationSequenceNumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CalculationSequenceNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CalculationSequenceNumericType
    Inherits NumericType

End Class

''' <summary>
''' Maps CallBaseAmount onto AmountType. XmlRoot takes effect only when an instance is the top-level
''' object given to XmlSerializer. When the class is used as a property of another class, that
''' property's own element attribute decides the element name instead.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CallBaseAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CallBaseAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CallBaseAmountType
    Inherits AmountType

End Class

''' <summary>
''' Wraps DateType for the CallDate element. Any change to how dates are parsed or formatted belongs
''' in DateType. Such a change reaches this class and ComparisonForecastIssueDateType together,
''' since neither overrides anything.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CallDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CallDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CallDateType
    Inherits DateType

End Class

''' <summary>
''' A second AmountType subclass, beside CallBaseAmountType and ChargeTotalAmountType. All three
''' serialize identically apart from their element and type names, so callers choose the element
''' written by choosing the class they instantiate.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CallExtensionAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CallExtensionAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CallExtensionAmountType
    Inherits AmountType

End Class

''' <summary>
''' The time counterpart of CallDateType: CallTime content comes entirely from TimeType, and this
''' class only fixes the element name CallTime in the CommonBasicComponents-2 namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CallTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CallTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CallTimeType
    Inherits TimeType

End Class

''' <summary>
''' Free-text CancellationNote element built on TextType. The GeneratedCode attribute marks the
''' class as tool output. DesignerCategory "code" makes Visual Studio open it as plain code rather
''' than in a designer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CancellationNoteType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CancellationNote", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CancellationNoteType
    Inherits TextType

End Class

''' <summary>
''' CandidateReductionConstraintIndicator shares IndicatorType with CatalogueIndicatorType and
''' ChargeIndicatorType. Whatever true/false handling IndicatorType has applies here unchanged,
''' because the subclass is empty.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CandidateReductionConstraintIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CandidateReductionConstraintIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CandidateReductionConstraintIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
''' CandidateStatement is a TextType element. SerializableAttribute marks the class for runtime
''' serialization. XmlSerializer does not need that attribute, so the XML output is governed by
''' XmlType and XmlRoot alone.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CandidateStatementType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CandidateStatement", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CandidateStatementType
    Inherits TextType

End Class

''' <summary>
''' CanonicalizationMethod is modelled as TextType rather than CodeType. Its value is therefore
''' handled as ordinary text with whatever extra attributes TextType carries, not as a code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CanonicalizationMethodType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CanonicalizationMethod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CanonicalizationMethodType
    Inherits TextType

End Class

''' <summary>
''' CapabilityTypeCode derives from CodeType. It is one of several CodeType subclasses in this group
''' that differ only in element and type names, so code-list handling lives in CodeType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CapabilityTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CapabilityTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CapabilityTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' CardChipCode is another empty CodeType subclass. DebuggerStepThroughAttribute makes the debugger
''' step over this class, which matters little here because it declares no code beyond the implicit
''' constructor.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CardChipCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CardChipCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CardChipCodeType
    Inherits CodeType

End Class

''' <summary>
''' CardTypeCode on CodeType. Both names in the attributes end in "Code…Type" and "Code"
''' respectively, matching the class name, so lookups by either name resolve to this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CardTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CardTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CardTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' CargoTypeCode is a CodeType element. Deserializing a CargoTypeCode root needs an XmlSerializer
''' built for this class, because the root name and namespace are checked against XmlRoot.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CargoTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CargoTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CargoTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' CarrierAssignedID derives from IdentifierType. The class identifier spells "Id", while the
''' XmlType and XmlRoot strings spell "ID", so the XML keeps the schema spelling whatever the class
''' is called.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CarrierAssignedIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CarrierAssignedID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CarrierAssignedIdType
    Inherits IdentifierType

End Class

''' <summary>
''' CarrierServiceInstructions is a TextType element. Multiple instructions, if the schema allows
''' them, would be held by a collection in the containing class, not here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CarrierServiceInstructionsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CarrierServiceInstructions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CarrierServiceInstructionsType
    Inherits TextType

End Class

''' <summary>
''' CatalogueIndicator on IndicatorType, identical in shape to ChargeIndicatorType and
''' CandidateReductionConstraintIndicatorType apart from its element and type names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CatalogueIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CatalogueIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CatalogueIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
''' CategoryName on NameType. Like CityNameType and CitySubdivisionNameType, it inherits NameType's
''' value and attributes unchanged.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CategoryNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CategoryName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CategoryNameType
    Inherits NameType

End Class

''' <summary>
''' CertificateTypeCode on CodeType. It is distinct from CertificateTypeType below, which carries
''' the same notion as free text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CertificateTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CertificateTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CertificateTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' The element itself is named CertificateType, so its schema type name becomes
''' CertificateTypeType. The class follows the XmlType string, not the element name, and renaming
''' the class would leave both XML names unchanged.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CertificateTypeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CertificateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CertificateTypeType
    Inherits TextType

End Class

''' <summary>
''' ChangeConditions is a plain TextType element. It adds nothing, so any validation of its text
''' must happen in TextType or in calling code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ChangeConditionsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ChangeConditions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ChangeConditionsType
    Inherits TextType

End Class

''' <summary>
''' ChannelCode is the coded form built on CodeType. ChannelType below is the TextType form of the
''' same concept, and the two serialize to different elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ChannelCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ChannelCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ChannelCodeType
    Inherits CodeType

End Class

''' <summary>
''' The Channel element uses TextType. Its schema type name ChannelType is also the class name, so
''' it must not be confused with ChannelCodeType when picking a class for output.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ChannelType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("Channel", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ChannelType
    Inherits TextType

End Class

''' <summary>
''' CharacterSetCode on CodeType. The class does not constrain which character sets may appear; any
''' checking of the value is left to CodeType or callers.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CharacterSetCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CharacterSetCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CharacterSetCodeType
    Inherits CodeType

End Class

''' <summary>
''' Characteristics is a TextType element whose class name takes the plural form from the schema
''' type name CharacteristicsType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CharacteristicsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("Characteristics", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CharacteristicsType
    Inherits TextType

End Class

''' <summary>
''' ChargeIndicator on IndicatorType. The class only names the element; how the indicator value is
''' stored and emitted is decided by IndicatorType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ChargeIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ChargeIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ChargeIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
''' ChargeTotalAmount on AmountType. Amount values and any currency attribute come from AmountType,
''' so summing or rounding rules are not enforced here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ChargeTotalAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ChargeTotalAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ChargeTotalAmountType
    Inherits AmountType

End Class

''' <summary>
''' ChargeableQuantity derives from QuantityType. Unit handling and the numeric value are inherited
''' unchanged from QuantityType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ChargeableQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ChargeableQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ChargeableQuantityType
    Inherits QuantityType

End Class

''' <summary>
''' ChargeableWeightMeasure on MeasureType. The measured value and its unit are MeasureType members,
''' which ComparedValueMeasureType shares.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ChargeableWeightMeasureType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ChargeableWeightMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ChargeableWeightMeasureType
    Inherits MeasureType

End Class

''' <summary>
''' ChildConsignmentQuantity is a second QuantityType subclass, differing from
''' ChargeableQuantityType only in its element and type names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ChildConsignmentQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ChildConsignmentQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ChildConsignmentQuantityType
    Inherits QuantityType

End Class

''' <summary>
''' ChipApplicationID on IdentifierType. As with CarrierAssignedIdType, the class says "Id" while
''' the XML strings keep "ID".
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ChipApplicationIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ChipApplicationID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ChipApplicationIdType
    Inherits IdentifierType

End Class

''' <summary>
''' CityName derives from NameType. Together with CitySubdivisionNameType, it shows how each address
''' part gets its own class over the same base.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CityNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CityName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CityNameType
    Inherits NameType

End Class

''' <summary>
''' CitySubdivisionName on NameType. It is an empty subclass, so both name elements serialize with
''' identical content rules.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CitySubdivisionNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CitySubdivisionName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CitySubdivisionNameType
    Inherits NameType

End Class

''' <summary>
''' CodeValue derives from TextType, not CodeType, despite its name. Its content therefore follows
''' text rules rather than code-list attributes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CodeValueType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CodeValue", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CodeValueType
    Inherits TextType

End Class

''' <summary>
''' CollaborationPriorityCode on CodeType. The priority is carried as a code, not a number, so no
''' ordering or range check exists in this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CollaborationPriorityCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CollaborationPriorityCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CollaborationPriorityCodeType
    Inherits CodeType

End Class

''' <summary>
''' Comment is a TextType element. Its short element name Comment is set only by the XmlRoot string,
''' in the CommonBasicComponents-2 namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CommentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("Comment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CommentType
    Inherits TextType

End Class

''' <summary>
''' CommodityCode on CodeType. It is one of many code elements sharing the same base, so a change to
''' CodeType alters this element's XML too.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CommodityCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CommodityCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CommodityCodeType
    Inherits CodeType

End Class

''' <summary>
''' CompanyID on IdentifierType. The XML names keep "ID", while the class uses "Id", like the other
''' identifier subclasses in this group.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CompanyIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CompanyID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CompanyIdType
    Inherits IdentifierType

End Class

''' <summary>
''' CompanyLegalFormCode is the coded form on CodeType. CompanyLegalFormType below holds the textual
''' form as a separate element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CompanyLegalFormCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CompanyLegalFormCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CompanyLegalFormCodeType
    Inherits CodeType

End Class

''' <summary>
''' CompanyLegalForm is the TextType counterpart of CompanyLegalFormCodeType. Which one is written
''' depends on which class the caller instantiates.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CompanyLegalFormType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CompanyLegalForm", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CompanyLegalFormType
    Inherits TextType

End Class

''' <summary>
''' CompanyLiquidationStatusCode on CodeType. The status is only a code here; this class neither
''' defines nor checks the allowed values.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("CompanyLiquidationStatusCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("CompanyLiquidationStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class CompanyLiquidationStatusCodeType
    Inherits CodeType

End Class

''' <summary>
''' ComparedValueMeasure derives from MeasureType, sharing value and unit handling with
''' ChargeableWeightMeasureType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ComparedValueMeasureType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ComparedValueMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ComparedValueMeasureType
    Inherits MeasureType

End Class

''' <summary>
''' ComparisonDataCode on CodeType. It pairs by name with ComparisonDataSourceCodeType, but the two
''' are independent classes with distinct element names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ComparisonDataCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ComparisonDataCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ComparisonDataCodeType
    Inherits CodeType

End Class

''' <summary>
''' ComparisonDataSourceCode is another empty CodeType subclass, distinguished from
''' ComparisonDataCodeType only by its XmlType and XmlRoot strings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ComparisonDataSourceCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ComparisonDataSourceCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ComparisonDataSourceCodeType
    Inherits CodeType

End Class

''' <summary>
''' ComparisonForecastIssueDate on DateType, identical in structure to CallDateType; it is paired
''' with the time class that follows.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ComparisonForecastIssueDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ComparisonForecastIssueDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ComparisonForecastIssueDateType
    Inherits DateType

End Class

''' <summary>
''' ComparisonForecastIssueTime on TimeType, the time half of the forecast issue date and time pair.
''' It inherits everything and only fixes its element and type names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ComparisonForecastIssueTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ComparisonForecastIssueTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ComparisonForecastIssueTimeType
    Inherits TimeType

End Class
