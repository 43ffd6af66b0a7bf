' Declares one XML-serializable class per UBL basic component in the CommonBasicComponents-2
' namespace, and none of them adds members of its own. Every class inherits its value and
' attributes from a shared base such as QuantityType, TextType, IdentifierType, CodeType,
' IndicatorType, NameType or NumericType. Each one only fixes the XML type name and the root
' element name. The root attribute also lets each class be serialized as a standalone document.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' XmlRoot lets an XmlSerializer built for this class read or write a document whose root is
''' ValueQuantity. The quantity content itself comes entirely from QuantityType.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ValueQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ValueQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ValueQuantityType
    Inherits QuantityType

End Class

''' <summary>
''' The XML type and root names are ValueType and Value whatever the class is called, so renaming
''' the class leaves the wire format unchanged.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ValueType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("Value", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ValueType1
    Inherits TextType

End Class

''' <summary>
''' Shares QuantityType with ValueQuantityType but needs its own XmlType name, because XmlSerializer
''' rejects two types with the same name in one namespace.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("VarianceQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("VarianceQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class VarianceQuantityType
    Inherits QuantityType

End Class

''' <summary>
''' Derives from IndicatorType, so VariantConstraintIndicator carries whatever value form that base
''' defines.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("VariantConstraintIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("VariantConstraintIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class VariantConstraintIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
''' The class spells Id while the XML spells ID; the attribute strings, not the class name, decide
''' what is matched when reading.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("VariantIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("VariantID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class VariantIdType
    Inherits IdentifierType

End Class

<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("VersionIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("VersionID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class VersionIdType
    Inherits IdentifierType

End Class

''' <summary>
''' Like VersionIdType and VariantIdType, this adds nothing to IdentifierType; the three differ only
''' in element name.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("VesselIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("VesselID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class VesselIdType
    Inherits IdentifierType

End Class

''' <summary>
''' Uses NameType rather than TextType as its base, so any name-specific members come from there.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("VesselNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("VesselName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class VesselNameType
    Inherits NameType

End Class

<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("WarrantyInformationType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("WarrantyInformation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class WarrantyInformationType
    Inherits TextType

End Class

''' <summary>
''' The content is handled as an IdentifierType, and nothing in this class checks that the value is
''' a well-formed URI.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("WebsiteURIType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("WebsiteURI", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class WebsiteUriType
    Inherits IdentifierType

End Class

''' <summary>
''' The weekday is given as a code through CodeType, not as a date or a number.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("WeekDayCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("WeekDayCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class WeekDayCodeType
    Inherits CodeType

End Class

''' <summary>
''' Numeric form of weight built on NumericType, unlike WeightType below, which holds weight as
''' TextType.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("WeightNumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("WeightNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class WeightNumericType
    Inherits NumericType

End Class

''' <summary>
''' With a text base, a value here is kept as text rather than parsed as a number.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("WeightType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("Weight", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class WeightType
    Inherits TextType

End Class

''' <summary>
''' Carries a code through CodeType; the class itself restricts no code values.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("WeightingAlgorithmCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("WeightingAlgorithmCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class WeightingAlgorithmCodeType
    Inherits CodeType

End Class

''' <summary>
''' Same CodeType base as WeightingAlgorithmCodeType; only the element name WorkPhaseCode tells them
''' apart in XML.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("WorkPhaseCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("WorkPhaseCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class WorkPhaseCodeType
    Inherits CodeType

End Class

''' <summary>
''' WorkPhase is free text, while WorkPhaseCode above is a code.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("WorkPhaseType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("WorkPhase", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class WorkPhaseType
    Inherits TextType

End Class

''' <summary>
''' The XPath expression is stored as text through TextType; nothing here parses or evaluates it.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("XPathType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("XPath", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class XPathType
    Inherits TextType

End Class
