Imports System.Xml.Serialization

' UBL Basic Component Classes: A
' Generated from XSD specification

''' <summary>
''' A flag indicating whether an auction related to a Call For Tenders (CFT) has been or will be organised. If the value is "True", the check box is marked; if the value is "False", it is not marked.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AuctionConstraintIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AuctionConstraintIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AuctionConstraintIndicatorType : Inherits IndicatorType
End Class

''' <summary>
''' The XML names keep the schema's spelling "AuctionURIType" and "AuctionURI", while the class name
''' uses "Uri". The attribute strings, not the class name, decide what is written and what is
''' matched on read. The class can therefore be renamed freely, but editing either string changes
''' the element name, and documents that use the schema spelling would no longer bind to this type.
''' The class declares no members, so its content is exactly what IdentifierType serializes. Any
''' change to IdentifierType reaches this element and every other identifier element in this file.
''' The namespace string must match the documents character for character. On read, XmlSerializer
''' skips an element in another namespace and leaves the member Nothing.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AuctionURIType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AuctionURI", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AuctionUriType : Inherits IdentifierType
End Class

''' <summary>
''' XmlRoot takes effect only when an AvailabilityDateType is itself the top-level object handed to
''' XmlSerializer. When it is held by another class, the element name comes from that member's
''' mapping instead. On read, XmlSerializer creates instances through a public parameterless
''' constructor, which here is the implicit one. Adding a constructor with parameters therefore also
''' requires declaring a parameterless one, or creating the serializer fails. For the same reason
''' the class must stay Public. Everything inside the element, including how the date text is read
''' and written, comes from DateType. Serializable has no effect on the XML, because XmlSerializer
''' neither needs nor reads it.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AvailabilityDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AvailabilityDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AvailabilityDateType : Inherits DateType
End Class

''' <summary>
''' A numeric indication of the status (e.g. available, unavailable, constrained) of an object.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AvailabilityStatusCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AvailabilityStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AvailabilityStatusCodeType : Inherits CodeType
End Class

''' <summary>
''' An intermediate average amount.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AverageAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AverageAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AverageAmountType : Inherits AmountType
End Class

''' <summary>
''' An average amount of potential subsequent contract.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AverageSubsequentContractAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AverageSubsequentContractAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AverageSubsequentContractAmountType : Inherits AmountType
End Class

''' <summary>
''' The date the contract was awarded.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AwardDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AwardDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AwardDateType : Inherits DateType
End Class

''' <summary>
''' The time the contract was awarded.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AwardTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AwardTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AwardTimeType : Inherits TimeType
End Class

''' <summary>
''' Provides the criterion description.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AwardingCriterionDescriptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AwardingCriterionDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AwardingCriterionDescriptionType : Inherits TextType
End Class

''' <summary>
''' Provides the criterion identifier.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AwardingCriterionIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AwardingCriterionID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AwardingCriterionIdType : Inherits IdentifierType
End Class

''' <summary>
''' Identifies a list of qualitative and quantitative criteria the procuring entity will have to assign points to (fixed points, points the procuring entity will choose from a previously given range of points or points within a range of time, for instance).
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AwardingCriterionTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AwardingCriterionTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AwardingCriterionTypeCodeType : Inherits CodeType
End Class

''' <summary>
''' A list of identifiers that specifies award method, e.g. open procedure; restricted procedure; others.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("AwardingMethodTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("AwardingMethodTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class AwardingMethodTypeCodeType : Inherits CodeType
End Class
