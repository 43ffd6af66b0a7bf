' Maps individual UBL common basic component elements to small XML-serializable classes. Each
' class adds no members and takes all its content from one of the shared base types: QuantityType,
' CodeType, TextType, IdentifierType, IndicatorType, DateType or AmountType. XmlSerializer reads
' their attributes. XmlType fixes the schema type name and namespace, and XmlRoot fixes the
' element name used when an instance is the document root. The classes share no state and need no
' call order. A serializer built for one class reads and writes only that root element in the
' CommonBasicComponents-2 namespace.
Imports System.Xml.Serialization

''' <summary>
''' When serialized on its own, an instance becomes a CrewQuantity element in the
''' CommonBasicComponents-2 namespace. Its content and XML attributes all come from QuantityType,
''' because the class declares nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CrewQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CrewQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CrewQuantityType
    Inherits QuantityType

End Class

''' <summary>
''' Maps the CurrencyCode element onto CodeType. The XML names are fixed as strings in the
''' attributes, so renaming the Visual Basic class leaves serialized documents unchanged, but
''' editing those strings does not.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CurrencyCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CurrencyCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CurrencyCodeType
    Inherits CodeType

End Class

''' <summary>
''' Reads and writes CurrentChargeTypeCode as a CodeType. XmlRoot only applies when this object is
''' the document root; otherwise the enclosing property decides the element name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CurrentChargeTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CurrentChargeTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CurrentChargeTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' Text counterpart of the code class above. CurrentChargeType carries TextType content, so the two
''' classes must not be swapped, even though their element names differ only by Code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CurrentChargeTypeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CurrentChargeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CurrentChargeTypeType
    Inherits TextType

End Class

''' <summary>
''' The class name spells Id, while the XML type and element names spell ID. The serializer uses
''' only the attribute strings, so the capital ID must stay there for documents to match.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CustomerAssignedAccountIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CustomerAssignedAccountID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CustomerAssignedAccountIdType
    Inherits IdentifierType

End Class

''' <summary>
''' Wraps the CustomerReference element as TextType. A serializer for this class rejects input whose
''' root element name or UBL namespace differs from these strings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CustomerReferenceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CustomerReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CustomerReferenceType
    Inherits TextType

End Class

''' <summary>
''' Holds the CustomizationID element with IdentifierType content. As with the other ID classes, the
''' class name differs in case from the XML name, and the XmlType and XmlRoot strings keep the XML
''' spelling.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CustomizationIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CustomizationID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CustomizationIdType
    Inherits IdentifierType

End Class

''' <summary>
''' CustomsStatusCode is serialized through CodeType. The Serializable attribute also enables
''' runtime formatter-based serialization, which is separate from XmlSerializer and ignores the XML
''' attributes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CustomsStatusCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CustomsStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CustomsStatusCodeType
    Inherits CodeType

End Class

''' <summary>
''' Binds CustomsImportClassifiedIndicator to IndicatorType, so whatever value form IndicatorType
''' defines appears inside this element. Nothing here narrows or checks that value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CustomsImportClassifiedIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CustomsImportClassifiedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CustomsImportClassifiedIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
''' Free-text CustomsClearanceServiceInstructions element built on TextType. DebuggerStepThrough
''' makes the debugger step over any code in this class rather than stopping in it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CustomsClearanceServiceInstructionsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CustomsClearanceServiceInstructions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CustomsClearanceServiceInstructionsType
    Inherits TextType

End Class

''' <summary>
''' CustomsTariffQuantity uses QuantityType unchanged. Only a serializer created for this class
''' writes a root element with this name; one created for QuantityType would not.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("CustomsTariffQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("CustomsTariffQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CustomsTariffQuantityType
    Inherits QuantityType

End Class

''' <summary>
''' DamageRemarks exists as its own class so it can carry its own XML type and element names. The
''' value it stores is exactly what TextType holds.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DamageRemarksType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DamageRemarks", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DamageRemarksType
    Inherits TextType

End Class

''' <summary>
''' Maps DangerousGoodsApprovedIndicator onto IndicatorType. The namespace must match the UBL
''' CommonBasicComponents-2 URN character for character, because XmlSerializer compares namespaces
''' as plain strings.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DangerousGoodsApprovedIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DangerousGoodsApprovedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DangerousGoodsApprovedIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
''' Text element DataSendingCapability. DesignerCategory code makes Visual Studio open the file in
''' the code editor rather than a component designer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DataSendingCapabilityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DataSendingCapability", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DataSendingCapabilityType
    Inherits TextType

End Class

''' <summary>
''' DataSourceCode with CodeType content. Distinct XmlType names matter here, because XmlSerializer
''' rejects two types mapped to the same name and namespace in one serializer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DataSourceCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DataSourceCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DataSourceCodeType
    Inherits CodeType

End Class

''' <summary>
''' Named DateType1 because its base class is DateType, yet the XML type name is still DateType in
''' this namespace. If the base class uses that same XML type name and namespace, mapping both in
''' one serializer would clash.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("Date", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DateType1
    Inherits DateType

End Class

''' <summary>
''' DebitLineAmount is an AmountType. Any formatting of the amount belongs to AmountType, since this
''' subclass overrides nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DebitLineAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DebitLineAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DebitLineAmountType
    Inherits AmountType

End Class

''' <summary>
''' DebitedQuantity is written as a QuantityType. To add an attribute or child to this element
''' alone, declare the member here; the other QuantityType subclasses are then left untouched.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DebitedQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DebitedQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DebitedQuantityType
    Inherits QuantityType

End Class

''' <summary>
''' Carries DeclarationTypeCode as CodeType. The XmlType name is the XmlRoot element name plus a
''' Type suffix, a pattern every class in this file follows.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DeclarationTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DeclarationTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DeclarationTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' DeclaredCarriageValueAmount holds an AmountType value. It is a different element from
''' DeclaredForCarriageValueAmount further down, and the two must not be confused when mapping
''' input.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DeclaredCarriageValueAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DeclaredCarriageValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DeclaredCarriageValueAmountType
    Inherits AmountType

End Class

''' <summary>
''' DeclaredCustomsValueAmount, another AmountType element. No constructor is declared, so
''' XmlSerializer creates instances through the implicit parameterless one while reading.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DeclaredCustomsValueAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DeclaredCustomsValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DeclaredCustomsValueAmountType
    Inherits AmountType

End Class

''' <summary>
''' DeclaredForCarriageValueAmount maps to AmountType. The For is part of the element name and must
''' appear exactly as written for input to bind to this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DeclaredForCarriageValueAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DeclaredForCarriageValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DeclaredForCarriageValueAmountType
    Inherits AmountType

End Class

''' <summary>
''' DeclaredStatisticsValueAmount is an AmountType element. The class is public and not sealed, so
''' it can be subclassed, but any subclass needs its own XmlType name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DeclaredStatisticsValueAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DeclaredStatisticsValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DeclaredStatisticsValueAmountType
    Inherits AmountType

End Class

''' <summary>
''' DeliveredQuantity uses QuantityType content. If a serializer for this class reads a root element
''' with another name or namespace, Deserialize throws an InvalidOperationException instead of
''' returning an object.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DeliveredQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DeliveredQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DeliveredQuantityType
    Inherits QuantityType

End Class

''' <summary>
''' DeliveryInstructions holds free text through TextType. What the element may contain is decided
''' by TextType's members and attributes alone.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DeliveryInstructionsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DeliveryInstructions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DeliveryInstructionsType
    Inherits TextType

End Class

''' <summary>
''' DemurrageInstructions is TextType content under its own element name. The type and root
''' attributes name the same namespace, so the schema type and the element belong to one UBL
''' namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DemurrageInstructionsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DemurrageInstructions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DemurrageInstructionsType
    Inherits TextType

End Class

''' <summary>
''' Department element as TextType. When serialized as a root, XmlSerializer declares the UBL
''' namespace on the element, unless the caller passes XmlSerializerNamespaces with a prefix.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DepartmentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("Department", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DepartmentType
    Inherits TextType

End Class

''' <summary>
''' DescriptionCode is a CodeType element, separate from the TextType-based Description that
''' follows. The coded and free-text forms of a concept are kept as distinct classes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DescriptionCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DescriptionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DescriptionCodeType
    Inherits CodeType

End Class

''' <summary>
''' Description maps to TextType. As a root this class writes a Description element, while
''' Description properties inside other classes name their element themselves.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DescriptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DescriptionType
    Inherits TextType

End Class

''' <summary>
''' DespatchAdviceTypeCode carries CodeType content. The spelling Despatch is part of the element
''' name and must be kept for documents to match.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DespatchAdviceTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DespatchAdviceTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DespatchAdviceTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' DifferenceTemperatureReductionQuantity is QuantityType content. The long element name is matched
''' exactly and case-sensitively, as all XML names are.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DifferenceTemperatureReductionQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DifferenceTemperatureReductionQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DifferenceTemperatureReductionQuantityType
    Inherits QuantityType

End Class

''' <summary>
''' DirectionCode is a CodeType. Nothing here limits which code values are accepted, so any such
''' limit must come from CodeType or from callers.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DirectionCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DirectionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DirectionCodeType
    Inherits CodeType

End Class

''' <summary>
''' DisplayTacticTypeCode is a CodeType element. Apart from fixing this element name, instances can
''' be passed wherever a CodeType is expected.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DisplayTacticTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DisplayTacticTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DisplayTacticTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' DispositionCode with CodeType content. Reading yields a DispositionCodeType instance, which code
''' expecting a CodeType can use directly through inheritance.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DispositionCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DispositionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DispositionCodeType
    Inherits CodeType

End Class

''' <summary>
''' District is a TextType element. An empty District element deserializes into an instance whose
''' members keep whatever defaults TextType gives them, since this class sets none.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DistrictType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("District", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DistrictType
    Inherits TextType

End Class

''' <summary>
''' DocumentCurrencyCode is a CodeType element separate from CurrencyCode at the top. Both hold the
''' same kind of content but have their own element names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DocumentCurrencyCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DocumentCurrencyCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DocumentCurrencyCodeType
    Inherits CodeType

End Class

''' <summary>
''' DocumentDescription maps to TextType under its own element name. It adds no check on length or
''' language.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DocumentDescriptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DocumentDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DocumentDescriptionType
    Inherits TextType

End Class

''' <summary>
''' DocumentHash is modelled as TextType, so the hash travels as text. Nothing here computes or
''' verifies it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DocumentHashType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DocumentHash", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DocumentHashType
    Inherits TextType

End Class

''' <summary>
''' DocumentID with IdentifierType content. XmlType keeps the capital ID, unlike the Id in the class
''' name, and documents are matched against that string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DocumentIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DocumentID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DocumentIdType
    Inherits IdentifierType

End Class

''' <summary>
''' DocumentStatusCode as a CodeType. It pairs with DocumentStatusReasonCode and
''' DocumentStatusReasonDescription below, which are separate elements, each with its own class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DocumentStatusCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DocumentStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DocumentStatusCodeType
    Inherits CodeType

End Class

''' <summary>
''' DocumentStatusReasonCode with CodeType content. A serializer for this class handles a single
''' such root element, so documents holding several of them are read through an enclosing class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DocumentStatusReasonCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DocumentStatusReasonCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DocumentStatusReasonCodeType
    Inherits CodeType

End Class

''' <summary>
''' DocumentStatusReasonDescription is the free-text TextType form of the status reason, kept apart
''' from the coded form above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DocumentStatusReasonDescriptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DocumentStatusReasonDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DocumentStatusReasonDescriptionType
    Inherits TextType

End Class

''' <summary>
''' DocumentTypeCode maps to CodeType, while DocumentType next is TextType. The element names differ
''' only by Code, and choosing the wrong class changes the element written.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DocumentTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DocumentTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DocumentTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' DocumentTypeType repeats Type because the element is DocumentType and the usual Type suffix is
''' added. The XML type name repeats it the same way.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DocumentTypeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DocumentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DocumentTypeType
    Inherits TextType

End Class

''' <summary>
''' DocumentationFeeAmount is an AmountType element. Like the others, it relies on AmountType for
''' every member and XML attribute inside the element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DocumentationFeeAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
 System.Xml.Serialization.XmlRootAttribute("DocumentationFeeAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class DocumentationFeeAmountType
    Inherits AmountType

End Class
