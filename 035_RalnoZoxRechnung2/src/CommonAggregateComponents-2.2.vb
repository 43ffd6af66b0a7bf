' Declares XML root-element wrappers for UBL common aggregate components. Each class inherits an
' existing aggregate type unchanged and only adds an XmlRootAttribute giving the element name and
' the UBL CommonAggregateComponents-2 namespace. When an instance is passed to XmlSerializer as
' the top-level object, the root element takes that name and namespace, and every child element
' comes from the inherited base type. Several classes share one base, such as the three over
' ShipmentType, so the same content can be written or read under different root names. The classes
' keep no state of their own and need no call order.
Imports System.Xml.Serialization

''' <summary>
''' This class adds no members. A serializer created with GetType(ReferencedContract) writes the
''' root as ReferencedContract in the aggregate namespace and takes all child content from
''' ContractType, the only base here with a single wrapper of that kind.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReferencedContract", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReferencedContract
    Inherits ContractType

End Class

''' <summary>
''' The XmlRoot name applies only when this object is the document root. If a GoodsItemType value
''' sits inside another type's property, that property's own element mapping decides the tag
''' instead.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReferencedGoodsItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReferencedGoodsItem
    Inherits GoodsItemType

End Class

''' <summary>
''' A plain PackageType instance cannot be cast to this class. To emit a ReferencedPackage root,
''' create a ReferencedPackage and copy the package data into it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReferencedPackage", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReferencedPackage
    Inherits PackageType

End Class

''' <summary>
''' Shares ShipmentType with ConsolidatedShipment and ReportedShipment, and only the root name
''' differs. For example, reading a document whose root is ConsolidatedShipment through an
''' XmlSerializer for ReferencedShipment throws InvalidOperationException, because the root name
''' does not match.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReferencedShipment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReferencedShipment
    Inherits ShipmentType

End Class

''' <summary>
''' The content is the same as ReferencedShipment. Pick the class whose root name the other side
''' expects, because the serializer checks both local name and namespace when reading.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ConsolidatedShipment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ConsolidatedShipment
    Inherits ShipmentType

End Class

''' <summary>
''' SerializableAttribute does not pass from a base class to its subclasses, so this class needs its
''' own copy for runtime serialization, and TransportEquipmentType must carry one as well.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReferencedTransportEquipment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReferencedTransportEquipment
    Inherits TransportEquipmentType

End Class

''' <summary>
''' One of three AddressType wrappers here, with ResidenceAddress and ReturnAddress. An address
''' written under this root keeps the base's child elements; only the outer tag changes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RegistrationAddress", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RegistrationAddress
    Inherits AddressType

End Class

''' <summary>
''' One of eight DocumentReferenceType wrappers in this file. The namespace must match exactly when
''' reading, so a root element in another namespace, or in none, is rejected even if the local name
''' is right.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RegistryCertificateDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RegistryCertificateDocumentReference
    Inherits DocumentReferenceType

End Class

''' <summary>
''' Wraps LocationType as a document root. RequestedStatusLocation wraps the same base under a
''' different root name, so the two can hold identical data.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RegistryPortLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RegistryPortLocation
    Inherits LocationType

End Class

''' <summary>
''' Maps the root element Regulation onto RegulationType. ApplicableRegulation below holds identical
''' data, so turning one into the other means copying the inherited fields, not casting.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("Regulation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class Regulation
    Inherits RegulationType

End Class

''' <summary>
''' The class defines no members, so any change to the regulation structure belongs in
''' RegulationType, and that change affects Regulation too.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ApplicableRegulation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ApplicableRegulation
    Inherits RegulationType

End Class

''' <summary>
''' Wraps CatalogueReferenceType and shares it with RequestedCatalogueReference. An XmlSerializer
''' built for one of them will not accept the other's root element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RelatedCatalogueReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RelatedCatalogueReference
    Inherits CatalogueReferenceType

End Class

''' <summary>
''' Maps the root RelatedItem onto RelatedItemType. Three other classes in this file wrap the same
''' base, and each emits the same children under its own root name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RelatedItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RelatedItem
    Inherits RelatedItemType

End Class

''' <summary>
''' DebuggerStepThrough tells the debugger to step over this class's own code, which here is only
''' the implicit constructor.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReminderDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReminderDocumentReference
    Inherits DocumentReferenceType

End Class

''' <summary>
''' One of five PeriodType wrappers here. They differ only in the root element name that
''' XmlSerializer writes or expects.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReminderPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReminderPeriod
    Inherits PeriodType

End Class

''' <summary>
''' Create the XmlSerializer with this class's own type. A serializer built for
''' DocumentReferenceType does not use the ReplacedNoticeDocumentReference root name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReplacedNoticeDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReplacedNoticeDocumentReference
    Inherits DocumentReferenceType

End Class

''' <summary>
''' Pairs with ReplacementRelatedItem over RelatedItemType. Swapping the two classes changes only
''' the root tag, so a reader can tell them apart only by that name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReplacedRelatedItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReplacedRelatedItem
    Inherits RelatedItemType

End Class

''' <summary>
''' There are no members and no overrides. The implicit public parameterless constructor is what
''' lets XmlSerializer create instances while reading.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReplacementRelatedItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReplacementRelatedItem
    Inherits RelatedItemType

End Class

''' <summary>
''' This is the third ShipmentType wrapper. Serializing one gives a ReportedShipment root in the UBL
''' aggregate namespace, with the shipment's child elements inside.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReportedShipment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReportedShipment
    Inherits ShipmentType

End Class

''' <summary>
''' Wraps PersonType. SecurityOfficerPerson, later in the file, wraps the same base under another
''' root name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReportingPerson", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReportingPerson
    Inherits PersonType

End Class

''' <summary>
''' DesignerCategory "code" keeps design-time tools from treating the class as a designable
''' component, so the file opens as plain code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestForQuotationDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestForQuotationDocumentReference
    Inherits DocumentReferenceType

End Class

''' <summary>
''' This is the only LineReferenceType wrapper here. Changes to line-reference content go into the
''' base, because this class sets only the root name and namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestLineReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestLineReference
    Inherits LineReferenceType

End Class

''' <summary>
''' One of five TransportEventType wrappers in this file, each differing only in the root element it
''' maps.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedArrivalTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedArrivalTransportEvent
    Inherits TransportEventType

End Class

''' <summary>
''' Has the same base as RelatedCatalogueReference. When deserializing, choose the class by the
''' incoming root name, because the content alone does not tell them apart.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedCatalogueReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedCatalogueReference
    Inherits CatalogueReferenceType

End Class

''' <summary>
''' One of three ClassificationSchemeType wrappers, with RequiredBusinessClassificationScheme and
''' RequiredClassificationScheme.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedClassificationScheme", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedClassificationScheme
    Inherits ClassificationSchemeType

End Class

''' <summary>
''' For example, an XmlSerializer for this type writes a RequestedDeliveryPeriod root in the
''' aggregate namespace. Reading that output back gives a RequestedDeliveryPeriod whose inherited
''' PeriodType data is filled in.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedDeliveryPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedDeliveryPeriod
    Inherits PeriodType

End Class

''' <summary>
''' Has the same base as the other Requested…TransportEvent classes. Only the root name written by
''' XmlSerializer differs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedDeliveryTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedDeliveryTransportEvent
    Inherits TransportEventType

End Class

''' <summary>
''' Wraps TransportEventType under the RequestedDepartureTransportEvent root. All of its content
''' comes from the base type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedDepartureTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedDepartureTransportEvent
    Inherits TransportEventType

End Class

''' <summary>
''' Wraps PeriodType. The root name is spelled RequestedDespatchPeriod, and a document using any
''' other spelling will not deserialize into this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedDespatchPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedDespatchPeriod
    Inherits PeriodType

End Class

''' <summary>
''' Wraps DocumentReferenceType. An existing base instance must be copied into a new object of this
''' class before it can be written under this root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedDocumentReference
    Inherits DocumentReferenceType

End Class

''' <summary>
''' This is the only LanguageType wrapper in the file. It sets only the root element name and
''' namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedLanguage", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedLanguage
    Inherits LanguageType

End Class

''' <summary>
''' This is the only MonetaryTotalType wrapper here. Amounts and structure come entirely from the
''' base type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedMonetaryTotal", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedMonetaryTotal
    Inherits MonetaryTotalType

End Class

''' <summary>
''' Wraps TransportEventType under the RequestedPickupTransportEvent root. Reading a document with
''' another event root name through this class's serializer fails.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedPickupTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedPickupTransportEvent
    Inherits TransportEventType

End Class

''' <summary>
''' This is the second LocationType wrapper, alongside RegistryPortLocation. The two produce the
''' same children under different roots.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedStatusLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedStatusLocation
    Inherits LocationType

End Class

''' <summary>
''' Wraps PeriodType under the RequestedStatusPeriod root. It has no members of its own to
''' serialize.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedStatusPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedStatusPeriod
    Inherits PeriodType

End Class

''' <summary>
''' Wraps PeriodType under the RequestedValidityPeriod root. Any change to period content belongs in
''' the shared base.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedValidityPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedValidityPeriod
    Inherits PeriodType

End Class

''' <summary>
''' This is the fifth TransportEventType wrapper. It differs from the other four only in its XmlRoot
''' name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequestedWaypointTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequestedWaypointTransportEvent
    Inherits TransportEventType

End Class

''' <summary>
''' Wraps ClassificationSchemeType. Matching is by local name and namespace, so a
''' RequiredClassificationScheme root does not deserialize into this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequiredBusinessClassificationScheme", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequiredBusinessClassificationScheme
    Inherits ClassificationSchemeType

End Class

''' <summary>
''' Wraps ClassificationSchemeType under the RequiredClassificationScheme root. Its content is
''' identical to the other two scheme wrappers.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequiredClassificationScheme", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequiredClassificationScheme
    Inherits ClassificationSchemeType

End Class

''' <summary>
''' This is the only FinancialGuaranteeType wrapper here. It adds only the root element mapping.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequiredFinancialGuarantee", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequiredFinancialGuarantee
    Inherits FinancialGuaranteeType

End Class

''' <summary>
''' This is the only ItemLocationQuantityType wrapper in the file. All of its content comes from the
''' base type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequiredItemLocationQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequiredItemLocationQuantity
    Inherits ItemLocationQuantityType

End Class

''' <summary>
''' This is the fourth RelatedItemType wrapper. Which class is used decides only the root tag.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RequiredRelatedItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RequiredRelatedItem
    Inherits RelatedItemType

End Class

''' <summary>
''' Wraps AddressType under the ResidenceAddress root. Its content is the same as
''' RegistrationAddress and ReturnAddress.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ResidenceAddress", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ResidenceAddress
    Inherits AddressType

End Class

''' <summary>
''' Wraps DocumentReferenceType. Deserializing yields an instance of this class, and its inherited
''' members hold the reference data.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ResolutionDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ResolutionDocumentReference
    Inherits DocumentReferenceType

End Class

''' <summary>
''' Maps the root Response onto ResponseType. DiscrepancyResponse, next, wraps the same base.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("Response", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class Response
    Inherits ResponseType

End Class

''' <summary>
''' Has the same content as Response. Converting between the two means copying the inherited data
''' into a new instance.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("DiscrepancyResponse", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class DiscrepancyResponse
    Inherits ResponseType

End Class

''' <summary>
''' Wraps PartyType and shares it with SenderParty. Only the root name separates them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ResponsibleTransportServiceProviderParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ResponsibleTransportServiceProviderParty
    Inherits PartyType

End Class

''' <summary>
''' This is the only CustomerPartyType wrapper here. It sets only the root name and namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("RetailerCustomerParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RetailerCustomerParty
    Inherits CustomerPartyType

End Class

''' <summary>
''' This is the third AddressType wrapper. A serializer for it rejects roots named
''' RegistrationAddress or ResidenceAddress.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("ReturnAddress", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ReturnAddress
    Inherits AddressType

End Class

''' <summary>
''' This is the second PersonType wrapper, with ReportingPerson. Both write the same children.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("SecurityOfficerPerson", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SecurityOfficerPerson
    Inherits PersonType

End Class

''' <summary>
''' Wraps DocumentReferenceType under the SelfBilledCreditNoteDocumentReference root. It has no
''' members of its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("SelfBilledCreditNoteDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SelfBilledCreditNoteDocumentReference
    Inherits DocumentReferenceType

End Class

''' <summary>
''' This is another DocumentReferenceType wrapper. A serializer built for
''' SelfBilledCreditNoteDocumentReference does not accept this root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("SelfBilledInvoiceDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SelfBilledInvoiceDocumentReference
    Inherits DocumentReferenceType

End Class

''' <summary>
''' This is the only ContactType wrapper in the file. All contact content comes from the base.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("SellerContact", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SellerContact
    Inherits ContactType

End Class

''' <summary>
''' Wraps LineItemType and shares it with SellerSubstitutedLineItem. The two differ only in root
''' name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("SellerProposedSubstituteLineItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SellerProposedSubstituteLineItem
    Inherits LineItemType

End Class

''' <summary>
''' This is the second LineItemType wrapper. Copy the data from a plain LineItemType into a new
''' instance of this class to write this root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("SellerSubstitutedLineItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SellerSubstitutedLineItem
    Inherits LineItemType

End Class

''' <summary>
''' This is the only SupplierPartyType wrapper here. It adds only the XmlRoot mapping.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("SellerSupplierParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SellerSupplierParty
    Inherits SupplierPartyType

End Class

''' <summary>
''' This is the only ItemIdentificationType wrapper. The root name is spelled
''' SellersItemIdentification and must match exactly when reading.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("SellersItemIdentification", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SellersItemIdentification
    Inherits ItemIdentificationType

End Class

''' <summary>
''' This is the second PartyType wrapper, alongside ResponsibleTransportServiceProviderParty. It
''' writes the same party content under the SenderParty root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThrough(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("SenderParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SenderParty
    Inherits PartyType

End Class
