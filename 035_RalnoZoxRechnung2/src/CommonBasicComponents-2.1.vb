' Maps UBL CommonBasicComponents-2 elements onto Visual Basic classes so that XmlSerializer can
' read and write them. Each class is an empty subclass of a shared base such as IdentifierType,
' CodeType or TextType, and all element content comes from that base. The classes share no state
' and need no call order. They differ only in their attributes: XmlType sets the schema type name,
' and XmlRoot sets the element name used when an instance is the document root, both in the same
' UBL namespace. Each element name is the type name minus its trailing "Type", so SequenceIDType
' pairs with SequenceID.
Imports System
Imports System.CodeDom.Compiler
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel


''' <summary>
''' Serializing an instance directly with XmlSerializer writes a root element named SalesOrderID.
''' The uppercase "ID" comes from the attribute strings, not from the class name, so renaming the
''' class leaves the XML unchanged.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SalesOrderIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SalesOrderID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SalesOrderIdType
    Inherits IdentifierType
    
End Class


''' <summary>
''' Deserializing a root SalesOrderLineID element in the CommonBasicComponents-2 namespace into this
''' class works. The same element in another namespace, or spelled "SalesOrderLineId", makes
''' XmlSerializer throw InvalidOperationException, because both the name and the namespace must
''' match XmlRoot exactly.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SalesOrderLineIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SalesOrderLineID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SalesOrderLineIdType
    Inherits IdentifierType
    
End Class


''' <summary>
''' The XML names keep the uppercase "URI" (SchemeURIType, SchemeURI), while the class uses "Uri".
''' XPath queries or schema lookups must use the attribute spellings, not the class name.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SchemeURIType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SchemeURI", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SchemeUriType
    Inherits IdentifierType
    
End Class


''' <summary>
''' Declares no members and relies entirely on CodeType. Any public read/write property added here
''' would be written by XmlSerializer as an extra element unless it is marked XmlIgnore.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SealIssuerTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SealIssuerTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SealIssuerTypeCodeType
    Inherits CodeType
    
End Class


''' <summary>
''' The XmlRoot name applies only when this type is the object handed to XmlSerializer. When an
''' instance sits in a property of another class, the element name comes from that property's own
''' name or attributes.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SealStatusCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SealStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SealStatusCodeType
    Inherits CodeType
    
End Class


''' <summary>
''' The doubled suffix follows the file's naming rule: the element is SealingPartyType, and its
''' schema type adds "Type" again. Editing the XmlType string would change the type name the
''' serializer uses for this class.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SealingPartyTypeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SealingPartyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SealingPartyTypeType
    Inherits TextType
    
End Class


''' <summary>
''' DebuggerStepThroughAttribute makes the debugger step over code in this class. Logic added here
''' would therefore be skipped when stepping through a serialization call.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SecurityClassificationCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SecurityClassificationCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SecurityClassificationCodeType
    Inherits CodeType
    
End Class


''' <summary>
''' SerializableAttribute matters only to runtime, formatter-based serialization. XmlSerializer
''' ignores it and relies on the XmlType and XmlRoot attributes instead.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SecurityIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SecurityID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SecurityIdType
    Inherits IdentifierType
    
End Class


''' <summary>
''' DesignerCategoryAttribute("code") makes Visual Studio open this file in the code editor rather
''' than a designer view. It has no effect on serialization at run time.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SellerEventIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SellerEventID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SellerEventIdType
    Inherits IdentifierType
    
End Class


''' <summary>
''' Written as a root, an instance produces a SequenceID element whose xmlns is the
''' CommonBasicComponents-2 namespace. Its attributes and text come entirely from IdentifierType.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SequenceIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SequenceID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SequenceIdType
    Inherits IdentifierType
    
End Class


''' <summary>
''' Shares the IdentifierType base with SequenceIdType, and the two differ only in their XML names.
''' After deserialization, tell them apart with TypeOf x Is SequenceNumberIdType, since no member
''' value distinguishes them.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SequenceNumberIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SequenceNumberID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SequenceNumberIdType
    Inherits IdentifierType
    
End Class


''' <summary>
''' Inherits NumericType, not IdentifierType, despite sharing the "Sequence" prefix with the ID
''' classes above it. The base class, not the name, decides which content is read and written.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SequenceNumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SequenceNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SequenceNumericType
    Inherits NumericType
    
End Class


''' <summary>
''' XmlSerializer needs a public parameterless constructor. With no constructor declared here,
''' Visual Basic supplies one, so adding a constructor with parameters also requires an explicit
''' parameterless one.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SerialIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SerialID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SerialIdType
    Inherits IdentifierType
    
End Class


''' <summary>
''' An instance can stand wherever a CodeType is expected. However, XmlSerializer throws for a
''' derived type it was not told about through XmlInclude or its extraTypes argument when it meets
''' one in a CodeType-typed member.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ServiceInformationPreferenceCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ServiceInformationPreferenceCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ServiceInformationPreferenceCodeType
    Inherits CodeType
    
End Class


''' <summary>
''' Inherits NameType, the only class in this file on that base. When an instance is written through
''' a member declared as NameType, the xsi:type value names ServiceNameType in the UBL namespace.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ServiceNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ServiceName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ServiceNameType
    Inherits NameType
    
End Class


''' <summary>
''' Inherits TextType rather than NumericType. The content of the ServiceNumberCalled element is
''' therefore handled by the text base class, not parsed as a number.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ServiceNumberCalledType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ServiceNumberCalled", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ServiceNumberCalledType
    Inherits TextType
    
End Class


''' <summary>
''' Shares the ServiceType prefix with the next class but derives from CodeType and maps to
''' ServiceTypeCode. Swapping the two classes would change both the element name and the content
''' model.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ServiceTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ServiceTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ServiceTypeCodeType
    Inherits CodeType
    
End Class


''' <summary>
''' The element is ServiceType and the schema type is ServiceTypeType. A root ServiceTypeCode
''' element will not deserialize into this class, since only the XmlRoot name ServiceType matches.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ServiceTypeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ServiceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ServiceTypeType
    Inherits TextType
    
End Class


''' <summary>
''' XmlSerializer builds a serializer per root type. Writing this class as a root therefore needs
''' New XmlSerializer(GetType(SettlementDiscountAmountType)); a serializer built for AmountType
''' would use that type's root name instead.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SettlementDiscountAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SettlementDiscountAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SettlementDiscountAmountType
    Inherits AmountType
    
End Class


''' <summary>
''' As a root, an instance serializes to SettlementDiscountPercent. Any range or format handling of
''' the percentage comes from PercentType, because this class declares no checks of its own.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SettlementDiscountPercentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SettlementDiscountPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SettlementDiscountPercentType
    Inherits PercentType
    
End Class


''' <summary>
''' Not NotInheritable, so it can be subclassed further. Any subclass needs its own XmlType name,
''' because XmlSerializer rejects two types with the same XML type name and namespace in one type
''' set.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SharesNumberQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SharesNumberQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SharesNumberQuantityType
    Inherits QuantityType
    
End Class


''' <summary>
''' Public and not MustInherit, so New ShippingMarksType() works. XmlSerializer creates instances
''' the same way when it reads a ShippingMarks element.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ShippingMarksType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ShippingMarks", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ShippingMarksType
    Inherits TextType
    
End Class


''' <summary>
''' Both attributes set the namespace explicitly. Removing [Namespace] from either would make that
''' name take the serializer's default namespace instead of the UBL one.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ShippingOrderIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ShippingOrderID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ShippingOrderIdType
    Inherits IdentifierType
    
End Class


''' <summary>
''' Adds no restriction of its own. Whatever code content CodeType accepts deserializes into this
''' class unchanged.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ShippingPriorityLevelCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ShippingPriorityLevelCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ShippingPriorityLevelCodeType
    Inherits CodeType
    
End Class


''' <summary>
''' The root name must match ShipsRequirements exactly, including the "Ships" prefix. A root named
''' ShipRequirements would not deserialize into this class.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ShipsRequirementsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ShipsRequirements", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ShipsRequirementsType
    Inherits TextType
    
End Class


''' <summary>
''' "Short" is part of the XML name ShortQuantity and has nothing to do with the Visual Basic Short
''' data type. The value's data type is whatever QuantityType defines.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ShortQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ShortQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ShortQuantityType
    Inherits QuantityType
    
End Class


''' <summary>
''' Declares no Equals or GetHashCode override. Comparisons between instances use whatever the
''' CodeType chain provides.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("ShortageActionCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("ShortageActionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class ShortageActionCodeType
    Inherits CodeType
    
End Class


''' <summary>
''' An instance also passes TypeOf x Is IdentifierType. Code that dispatches on runtime type must
''' test derived classes such as this one before IdentifierType, or the base case catches them
''' first.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SignatureIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SignatureID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SignatureIdType
    Inherits IdentifierType
    
End Class


''' <summary>
''' No member here inspects the signature method text. Any value the TextType base accepts is kept
''' as is when a SignatureMethod element is read.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SignatureMethodType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SignatureMethod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SignatureMethodType
    Inherits TextType
    
End Class


''' <summary>
''' The inner "Type" in SizeTypeCode is part of the element name, not the suffix. Only the final
''' "Type" is dropped between the XmlType and XmlRoot names.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SizeTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SizeTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SizeTypeCodeType
    Inherits CodeType
    
End Class


''' <summary>
''' Inherits IndicatorType. As a root, an instance serializes to a SoleProprietorshipIndicator
''' element in the UBL namespace.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SoleProprietorshipIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SoleProprietorshipIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SoleProprietorshipIndicatorType
    Inherits IndicatorType
    
End Class


''' <summary>
''' The only class in this file on RateType. Any change to RateType's serialized shape shows up
''' directly in the SourceCurrencyBaseRate element.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SourceCurrencyBaseRateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SourceCurrencyBaseRate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SourceCurrencyBaseRateType
    Inherits RateType
    
End Class


''' <summary>
''' Shares the SourceCurrency prefix with the previous class but derives from CodeType. The
''' SourceCurrencyCode element therefore carries a code, not a rate.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SourceCurrencyCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SourceCurrencyCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SourceCurrencyCodeType
    Inherits CodeType
    
End Class


''' <summary>
''' The issue date and the issue time are separate elements with separate classes. Combining them
''' into one moment is left to the code that reads both.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SourceForecastIssueDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SourceForecastIssueDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SourceForecastIssueDateType
    Inherits DateType
    
End Class


''' <summary>
''' The only class in this file on TimeType. It maps to SourceForecastIssueTime, which is paired
''' with SourceForecastIssueDateType above.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SourceForecastIssueTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SourceForecastIssueTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SourceForecastIssueTimeType
    Inherits TimeType
    
End Class


''' <summary>
''' The only class in this file on MeasureType. A SourceValueMeasure element therefore has the
''' content shape MeasureType defines, with nothing added here.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SourceValueMeasureType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SourceValueMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SourceValueMeasureType
    Inherits MeasureType
    
End Class


''' <summary>
''' Inherits TextType, like the other instruction and terms classes that follow. Each is told apart
''' only by its XML names: here SpecialInstructionsType and SpecialInstructions.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SpecialInstructionsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SpecialInstructions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SpecialInstructionsType
    Inherits TextType
    
End Class


''' <summary>
''' One of three IndicatorType subclasses in this file, along with SoleProprietorshipIndicatorType
''' and SplitConsignmentIndicatorType. Its root element is SpecialSecurityIndicator.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SpecialSecurityIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SpecialSecurityIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SpecialSecurityIndicatorType
    Inherits IndicatorType
    
End Class


''' <summary>
''' A TextType subclass whose root element is SpecialServiceInstructions. The extra "Service" keeps
''' it apart from SpecialInstructions, which has the same base and content.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SpecialServiceInstructionsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SpecialServiceInstructions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SpecialServiceInstructionsType
    Inherits TextType
    
End Class


''' <summary>
''' TextType base with root element SpecialTerms. Like its neighbours, it cannot be told apart from
''' other TextType subclasses by content alone, only by runtime type or element name.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SpecialTermsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SpecialTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SpecialTermsType
    Inherits TextType
    
End Class


''' <summary>
''' TextType base with root element SpecialTransportRequirements. Deserializing a
''' SpecialInstructions root into this class fails, even though both have the same content model.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SpecialTransportRequirementsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SpecialTransportRequirements", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SpecialTransportRequirementsType
    Inherits TextType
    
End Class


''' <summary>
''' IdentifierType base with root element SpecificationID. The class name uses "Id", the XML uses
''' "ID".
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SpecificationIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SpecificationID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SpecificationIdType
    Inherits IdentifierType
    
End Class


''' <summary>
''' Derives from CodeType and maps to SpecificationTypeCode. As in SizeTypeCode, the inner "Type"
''' belongs to the element name.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SpecificationTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SpecificationTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SpecificationTypeCodeType
    Inherits CodeType
    
End Class


''' <summary>
''' IndicatorType base. As a root, an instance serializes to a SplitConsignmentIndicator element in
''' the UBL namespace.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("SplitConsignmentIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("SplitConsignmentIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class SplitConsignmentIndicatorType
    Inherits IndicatorType
    
End Class


''' <summary>
''' One of two DateType subclasses here, along with SourceForecastIssueDateType. They share content
''' and differ only in XML names; this one maps to StartDate.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("StartDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 XmlRootAttribute("StartDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
Public Class StartDateType
    Inherits DateType
    
End Class
