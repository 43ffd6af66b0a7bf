''' <summary>
''' Each class in this file is an empty subclass whose only job is to carry an XmlRoot name. All
''' data members come from the base type. The root name and namespace are used only when an
''' instance is the top-level object passed to XmlSerializer. When the same object sits inside
''' another object, the containing member's attributes decide the element name. Deserializing a
''' document whose root element name or namespace differs from the XmlRoot throws
''' InvalidOperationException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ServiceAllowanceCharge", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class ServiceAllowanceCharge
    Inherits AllowanceChargeType
End Class

''' <summary>
''' DesignerCategory "code" makes Visual Studio open this file as source rather than in a
''' component designer. The GeneratedCode attribute marks the class as produced from the schema,
''' so changes made here by hand do not survive a fresh generation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ServiceChargePaymentTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class ServiceChargePaymentTerms
    Inherits PaymentTermsType
End Class

''' <summary>
''' ServiceEndTimePeriod, ServiceStartTimePeriod, SettlementPeriod, StatementPeriod and
''' StatusPeriod all inherit PeriodType and add nothing, so they are interchangeable wherever a
''' PeriodType is expected. Which one is serialized affects only the root element name written
''' or accepted.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ServiceEndTimePeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class ServiceEndTimePeriod
    Inherits PeriodType
End Class

''' <summary>
''' ServiceFrequency and ScheduledServiceFrequency share ServiceFrequencyType. An instance of
''' one cannot be cast to the other, because they are sibling classes. Turning one into the
''' other means copying members or reading the XML again into the other class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ServiceFrequency", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class ServiceFrequency
    Inherits ServiceFrequencyType
End Class

''' <summary>
''' A document whose root is ScheduledServiceFrequency cannot be read with a serializer built for
''' ServiceFrequency, even though their members are identical. Code that must accept either root can
''' first call XmlSerializer.CanDeserialize with a reader on the root element for each class. It
''' then constructs the serializer for whichever class matches.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ScheduledServiceFrequency", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class ScheduledServiceFrequency
    Inherits ServiceFrequencyType
End Class

''' <summary>
''' Both string pieces joined by &amp; in the XmlRootAttribute are constants, so Visual Basic folds
''' them into one namespace URN at compile time. Editing either half changes the namespace that a
''' ServiceStartTimePeriod root is written in. It also changes the namespace a document must use to
''' be read back.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ServiceStartTimePeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class ServiceStartTimePeriod
    Inherits PeriodType
End Class

''' <summary>
''' A SettlementPeriod can be written through a member or serializer typed as PeriodType, but
''' XmlSerializer must know the derived type, through XmlInclude or extra types passed to the
''' constructor. Otherwise it throws InvalidOperationException. When the derived type is known, the
''' written element gets an xsi:type attribute that identifies it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SettlementPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SettlementPeriod
    Inherits PeriodType
End Class

''' <summary>
''' Shipment is the root wrapper for ShipmentType. ShipmentStage wraps the separate
''' ShipmentStageType, so the two are not related by inheritance.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Shipment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class Shipment
    Inherits ShipmentType
End Class

''' <summary>
''' ShipmentDocumentReference, StatementDocumentReference and SupportingDocumentReference share
''' DocumentReferenceType and differ only in root element name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ShipmentDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class ShipmentDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' ShipmentStage declares no constructor, so Visual Basic supplies a public parameterless one that
''' calls the base type's parameterless constructor. XmlSerializer needs that public constructor to
''' create the object when it reads a ShipmentStage root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ShipmentStage", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class ShipmentStage
    Inherits ShipmentStageType
End Class

''' <summary>
''' ShipsSurgeonPerson is the only class here built on PersonType. SignatoryContact is the only
''' one built on ContactType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ShipsSurgeonPerson", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class ShipsSurgeonPerson
    Inherits PersonType
End Class

''' <summary>
''' SerializableAttribute is not inherited by derived classes, so it is repeated on every class
''' here. Runtime formatters accept a SignatoryContact only when ContactType, and each type held in
''' its fields, carry the attribute as well. XmlSerializer ignores the attribute entirely.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SignatoryContact", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SignatoryContact
    Inherits ContactType
End Class

''' <summary>
''' SignatoryParty, SourceIssuerParty, SubcontractorParty, SubscriberParty and
''' SubstituteCarrierParty all inherit PartyType. SupplierParty further down inherits
''' SupplierPartyType instead, so it does not fit where a PartyType is required.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SignatoryParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SignatoryParty
    Inherits PartyType
End Class

''' <summary>
''' SourceCatalogueReference wraps CatalogueReferenceType, and StandardItemIdentification wraps
''' ItemIdentificationType. Neither base type has another subclass in this file.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SourceCatalogueReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SourceCatalogueReference
    Inherits CatalogueReferenceType
End Class

''' <summary>
''' DebuggerStepThrough covers only code declared in SourceIssuerParty, which is just the implicit
''' constructor, so stepping into New SourceIssuerParty does not stop in it. Members declared in
''' PartyType are not covered by the attribute on this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SourceIssuerParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SourceIssuerParty
    Inherits PartyType
End Class

''' <summary>
''' The root must match in both name and namespace, and XML names are case-sensitive. A document
''' rooted in standardItemIdentification, or in StandardItemIdentification with no namespace,
''' therefore fails to deserialize into this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("StandardItemIdentification", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class StandardItemIdentification
    Inherits ItemIdentificationType
End Class

''' <summary>
''' A StatementDocumentReference can be passed wherever a DocumentReferenceType is expected. Because
''' it is a class instance, changes made through the base-typed reference alter the same object.
''' When it is later serialized as the top-level object, the root name is still
''' StatementDocumentReference.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("StatementDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class StatementDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' A serializer built with the single-type constructor, as in New
''' XmlSerializer(GetType(StatementPeriod)), has its generated code cached per type for the life of
''' the process, so later constructions for this class are cheap. Overloads that take a root
''' override or attribute overrides do not share that cache, so their instances should be kept and
''' reused.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("StatementPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class StatementPeriod
    Inherits PeriodType
End Class

''' <summary>
''' Status and CurrentStatus both inherit StatusType. A StatusType reference can hold either,
''' and code that tests for the concrete class must check both.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Status", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class Status
    Inherits StatusType
End Class

''' <summary>
''' CurrentStatus writes DebuggerStepThroughAttribute, while most classes here write
''' DebuggerStepThrough. Visual Basic lets the Attribute suffix be dropped, so both spellings name
''' the same attribute and behave identically.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("CurrentStatus", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class CurrentStatus
    Inherits StatusType
End Class

''' <summary>
''' StatusLocation, StorageLocation and SubsidiaryLocation share LocationType and carry no
''' members of their own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("StatusLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class StatusLocation
    Inherits LocationType
End Class

''' <summary>
''' TypeOf x Is PeriodType is true for a StatusPeriod, but TypeOf x Is StatusPeriod is false for a
''' ServiceStartTimePeriod holding the same values. Type tests and reference equality therefore say
''' nothing about whether two period objects carry equal content.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("StatusPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class StatusPeriod
    Inherits PeriodType
End Class

''' <summary>
''' XmlSerializer.Deserialize returns Object. For a serializer built for StorageLocation, DirectCast
''' to StorageLocation succeeds, and so does DirectCast to LocationType, because the created
''' instance is of the class the serializer was built for.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("StorageLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class StorageLocation
    Inherits LocationType
End Class

''' <summary>
''' StorageTransportEvent and TakeoverTransportEvent both inherit TransportEventType and differ
''' only in root element name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("StorageTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class StorageTransportEvent
    Inherits TransportEventType
End Class

''' <summary>
''' SubCreditNoteLine and CreditNoteLine have the same members through CreditNoteLineType. Only
''' the root element name tells them apart when a document is read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubCreditNoteLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubCreditNoteLine
    Inherits CreditNoteLineType
End Class

''' <summary>
''' XmlSerializer.CanDeserialize checks the reader's current element against the CreditNoteLine name
''' and namespace without throwing. Calling code can use it to test a root, for example to tell
''' CreditNoteLine from SubCreditNoteLine, before calling Deserialize.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("CreditNoteLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class CreditNoteLine
    Inherits CreditNoteLineType
End Class

''' <summary>
''' SubDebitNoteLine and DebitNoteLine pair up on DebitNoteLineType in the same way as the
''' credit note lines above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubDebitNoteLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubDebitNoteLine
    Inherits DebitNoteLineType
End Class

''' <summary>
''' By default XmlSerializer ignores elements and attributes it has no member for, so it does not
''' fail on them. Content that DebitNoteLineType cannot hold is dropped silently when a
''' DebitNoteLine is read, unless the caller handles the UnknownElement or UnknownAttribute events.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("DebitNoteLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class DebitNoteLine
    Inherits DebitNoteLineType
End Class

''' <summary>
''' SubInvoiceLine and InvoiceLine share InvoiceLineType. A line read as one class is not an
''' instance of the other, even though every member matches.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubInvoiceLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubInvoiceLine
    Inherits InvoiceLineType
End Class

''' <summary>
''' When an InvoiceLine is written, XmlSerializer adds xmlns declarations for the xsi and xsd
''' prefixes on the root, unless an XmlSerializerNamespaces holding the wanted prefixes is passed to
''' Serialize. The root element itself always goes into the namespace given below.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("InvoiceLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class InvoiceLine
    Inherits InvoiceLineType
End Class

''' <summary>
''' SubLineItem is the only subclass of LineItemType in this file.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubLineItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubLineItem
    Inherits LineItemType
End Class

''' <summary>
''' SubRequestForTenderLine and RequestForTenderLine share RequestForTenderLineType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubRequestForTenderLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubRequestForTenderLine
    Inherits RequestForTenderLineType
End Class

''' <summary>
''' XmlSerializer writes and reads only public read/write fields and properties. Any state that
''' RequestForTenderLine or its base keeps in non-public members does not survive a write-and-read
''' round trip.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("RequestForTenderLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class RequestForTenderLine
    Inherits RequestForTenderLineType
End Class

''' <summary>
''' SubcontractTerms and AllowedSubcontractTerms share SubcontractTermsType. The "Allowed"
''' meaning exists only in the element name, and no member restricts values.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubcontractTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubcontractTerms
    Inherits SubcontractTermsType
End Class

''' <summary>
''' TypeOf x Is SubcontractTerms is false for an AllowedSubcontractTerms, because neither class
''' derives from the other. A method that must accept both should take SubcontractTermsType, or test
''' for it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("AllowedSubcontractTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class AllowedSubcontractTerms
    Inherits SubcontractTermsType
End Class

''' <summary>
''' The namespace is passed as a named argument written [Namespace]. The brackets are needed because
''' Namespace is a Visual Basic keyword, and the attribute does not compile without them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubcontractorParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubcontractorParty
    Inherits PartyType
End Class

''' <summary>
''' SubordinateAwardingCriterion and AwardingCriterion share AwardingCriterionType. The response
''' pair below does the same with AwardingCriterionResponseType. No member links a criterion to
''' its response.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubordinateAwardingCriterion", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubordinateAwardingCriterion
    Inherits AwardingCriterionType
End Class

''' <summary>
''' Constructing an XmlSerializer for AwardingCriterion reflects over AwardingCriterionType and
''' every member type it reaches. An invalid or conflicting serialization attribute anywhere in that
''' graph surfaces as InvalidOperationException from the constructor, not from Serialize, with the
''' cause in InnerException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("AwardingCriterion", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class AwardingCriterion
    Inherits AwardingCriterionType
End Class

''' <summary>
''' Deserialize wraps failures during reading in InvalidOperationException, with the cause in
''' InnerException and the line and position in the message. This covers malformed XML and text that
''' cannot be converted to a member's type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubordinateAwardingCriterionResponse", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubordinateAwardingCriterionResponse
    Inherits AwardingCriterionResponseType
End Class

''' <summary>
''' Serialize and Deserialize on one XmlSerializer instance may be called from several threads at
''' once. A single serializer built for AwardingCriterionResponse can therefore be held in a shared
''' field rather than created per call.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("AwardingCriterionResponse", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class AwardingCriterionResponse
    Inherits AwardingCriterionResponseType
End Class

''' <summary>
''' Passing XmlAttributeOverrides or an XmlRootAttribute to the XmlSerializer constructor can give
''' SubscriberParty a different root name without editing this class. Serializers created that way
''' are built anew on each construction.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubscriberParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubscriberParty
    Inherits PartyType
End Class

''' <summary>
''' SubsequentProcessTenderRequirement and DocumentTenderRequirement share
''' TenderRequirementType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubsequentProcessTenderRequirement", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubsequentProcessTenderRequirement
    Inherits TenderRequirementType
End Class

''' <summary>
''' Deserializing an empty document, or one holding only an XML declaration, throws
''' InvalidOperationException. The reason is that no root element exists to compare against the
''' DocumentTenderRequirement name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("DocumentTenderRequirement", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class DocumentTenderRequirement
    Inherits TenderRequirementType
End Class

''' <summary>
''' Serializing to an XmlWriter follows that writer's settings for encoding, indentation and
''' declaration. Serializing to a TextWriter writes that writer's encoding into the declaration,
''' which for a StringWriter is UTF-16.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubsidiaryLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubsidiaryLocation
    Inherits LocationType
End Class

''' <summary>
''' XmlSerializer builds its mapping for one root type at a time. A serializer for
''' SubstituteCarrierParty cannot read a SignatoryParty root, even though neither adds anything to
''' PartyType, so each of the five PartyType wrappers needs its own serializer instance.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SubstituteCarrierParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SubstituteCarrierParty
    Inherits PartyType
End Class

''' <summary>
''' SuggestedEvidence and Evidence share EvidenceType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SuggestedEvidence", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SuggestedEvidence
    Inherits EvidenceType
End Class

''' <summary>
''' Passing a SuggestedEvidence to a serializer built for Evidence throws InvalidOperationException.
''' The object's run-time class is not Evidence and does not derive from it, even though every
''' member matches.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Evidence", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class Evidence
    Inherits EvidenceType
End Class

''' <summary>
''' Visual Basic names are case-insensitive, so no other type in this namespace can be named
''' SupplierParty in any casing. The XML root name, by contrast, must appear exactly as
''' SupplierParty.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SupplierParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SupplierParty
    Inherits SupplierPartyType
End Class

''' <summary>
''' SupplyChainActivityDataLine and ActivityDataLine share ActivityDataLineType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SupplyChainActivityDataLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SupplyChainActivityDataLine
    Inherits ActivityDataLineType
End Class

''' <summary>
''' DebuggerStepThrough affects only stepping. An exception thrown by XmlSerializer while reading an
''' ActivityDataLine still breaks in the debugger as usual.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ActivityDataLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class ActivityDataLine
    Inherits ActivityDataLineType
End Class

''' <summary>
''' SupplyItem and Item share ItemType. A property typed as ItemType can hold either.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SupplyItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SupplyItem
    Inherits ItemType
End Class

''' <summary>
''' Item is a short, common type name. If another namespace imported into the same file also
''' declares an Item, references become ambiguous and must be qualified, while the XML root stays
''' Item in the namespace below.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Item", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class Item
    Inherits ItemType
End Class

''' <summary>
''' SupportedCommodityClassification wraps CommodityClassificationType.
''' SupportedTransportEquipment wraps TransportEquipmentType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SupportedCommodityClassification", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SupportedCommodityClassification
    Inherits CommodityClassificationType
End Class

''' <summary>
''' New SupportedTransportEquipment() serializes without error into a root holding only what the
''' base type writes for unset members. Nothing in this class requires any content to be filled in
''' before writing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SupportedTransportEquipment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SupportedTransportEquipment
    Inherits TransportEquipmentType
End Class

''' <summary>
''' Deserialize reads from the reader's current node. With an XmlReader positioned on a
''' SupportingDocumentReference element nested inside a larger document, only that subtree is read
''' into this class and the reader then moves past it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("SupportingDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class SupportingDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' The root name comes from the string in XmlRootAttribute, not from the class name, even though
''' the two are the same here. Renaming the class therefore leaves the XML unchanged, while editing
''' the string changes what is written and what is accepted.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("TakeoverTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class TakeoverTransportEvent
    Inherits TransportEventType
End Class

''' <summary>
''' TaxCategory wraps TaxCategoryType. TaxExchangeRate wraps ExchangeRateType and has no
''' conversion logic of its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("TaxCategory", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class TaxCategory
    Inherits TaxCategoryType
End Class

''' <summary>
''' XmlSerializer writes numeric and date members in XML Schema form, independent of the current
''' culture. An exchange rate such as 1.25 is therefore written with a dot whatever the thread's
''' culture, and read the same way.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("TaxExchangeRate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class TaxExchangeRate
    Inherits ExchangeRateType
End Class

''' <summary>
''' TaxExclusivePrice and TaxInclusivePrice both inherit PriceType with no added members.
''' Whether a price includes tax is recorded only by the element name, and nothing here computes
''' or checks tax. A net amount stored in TaxInclusivePrice serializes without error.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("TaxExclusivePrice", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class TaxExclusivePrice
    Inherits PriceType
End Class

''' <summary>
''' A TaxExclusivePrice can become a TaxInclusivePrice only by copying its inherited members into a
''' new object. Any tax added to or removed from the amount during that copy has to be done by the
''' calling code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("TaxInclusivePrice", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class TaxInclusivePrice
    Inherits PriceType
End Class
