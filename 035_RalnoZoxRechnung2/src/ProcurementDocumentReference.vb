' Declares empty wrapper classes that give shared UBL aggregate types a fixed top-level XML
' element name, so XmlSerializer can read or write each one as a standalone document. Each class
' only inherits a base type, such as PartyType, PeriodType or DocumentReferenceType, and adds
' attributes. All data members come from that base. Several wrappers share one base: TenderLine
' and SubTenderLine both inherit TenderLineType, so the class handed to the serializer decides
' which root element name appears. Every root uses the same CommonAggregateComponents-2 namespace,
' written as a string that is split across lines and joined with the & operator.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Serializing a TaxRepresentativeParty writes a root element TaxRepresentativeParty in the
''' namespace urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2. The pieces
''' "CommonAggrega" and "teComponents-2" are both constants, so the &amp; join is still a constant
''' expression and is allowed as an attribute argument. All fields come from PartyType.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TaxRepresentativeParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggrega"& _ 
    "teComponents-2")>  _
Public Class TaxRepresentativeParty
    Inherits PartyType
End Class

''' <summary>
''' Adds no members to CapabilityType. The XmlRoot string sets the element tag, not the class name.
''' Renaming the class therefore leaves the XML unchanged, but editing the attribute string changes
''' which documents this type reads and writes.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TechnicalCapability", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggrega"& _ 
    "teComponents-2")>  _
Public Class TechnicalCapability
    Inherits CapabilityType
End Class

''' <summary>
''' XmlRoot applies only when a TechnicalCommitteePerson is the top-level object given to
''' XmlSerializer. When the instance is the value of a property, that property's own XML attributes
''' and name choose the element tag instead.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TechnicalCommitteePerson", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggrega"& _ 
    "teComponents-2")>  _
Public Class TechnicalCommitteePerson
    Inherits PersonType
End Class

''' <summary>
''' This is one of many DocumentReferenceType wrappers in this file, and they differ only in root
''' element name. Deserializing needs the subclass whose name matches the incoming root element. A
''' serializer built for TechnicalDocumentReference throws on a TenderDocumentReference root, even
''' though the content has the same shape.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TechnicalDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggrega"& _ 
    "teComponents-2")>  _
Public Class TechnicalDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' Here the namespace is split after "CommonAggreg" rather than "CommonAggrega". The joined value
''' is the same CommonAggregateComponents-2 string used everywhere else, so the split point is only
''' line wrapping and can be moved freely as long as no characters are lost or added.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TechnicalEvaluationCriterion", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggreg"& _ 
    "ateComponents-2")>  _
Public Class TechnicalEvaluationCriterion
    Inherits EvaluationCriterionType
End Class

''' <summary>
''' No constructor is declared, so VB supplies a public parameterless one. XmlSerializer uses it to
''' create the instance when reading a Temperature root, and this works only while TemperatureType
''' keeps an accessible parameterless constructor.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Temperature", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggrega"& _ 
    "teComponents-2")>  _
Public Class Temperature
    Inherits TemperatureType
End Class

''' <summary>
''' DebuggerStepThrough makes the debugger step over code declared in this class. This class
''' declares none, so stepping into inherited members depends on how DocumentReferenceType itself is
''' marked.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TemplateDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggrega"& _ 
    "teComponents-2")>  _
Public Class TemplateDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' This class shares DocumentReferenceType with TemplateDocumentReference above, but the two are
''' sibling classes with no inheritance between them. An existing TenderDocumentReference cannot be
''' written under the TemplateDocumentReference root without creating an instance of that class and
''' copying the values across.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TenderDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggrega"& _ 
    "teComponents-2")>  _
Public Class TenderDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' DesignerCategory("code") makes design tools open the class as plain code rather than in a visual
''' designer. The element content of TenderEvaluationParty is exactly that of PartyType.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TenderEvaluationParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggreg"& _ 
    "ateComponents-2")>  _
Public Class TenderEvaluationParty
    Inherits PartyType
End Class

''' <summary>
''' TenderLine pairs with SubTenderLine below, and both wrap TenderLineType. Their XML bodies are
''' identical, so only the root tag, TenderLine versus SubTenderLine, tells them apart when reading
''' a standalone document.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TenderLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class TenderLine
    Inherits TenderLineType
End Class

''' <summary>
''' To turn a TenderLine into a SubTenderLine document, create a SubTenderLine and copy the
''' TenderLineType properties. Casting does not work because neither wrapper derives from the other.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SubTenderLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class SubTenderLine
    Inherits TenderLineType
End Class

''' <summary>
''' The Serializable attribute marks the type for runtime formatters that require it. XmlSerializer
''' does not depend on this attribute, so removing it would leave XML output for
''' TenderRecipientParty unchanged.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TenderRecipientParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggreg"& _ 
    "ateComponents-2")>  _
Public Class TenderRecipientParty
    Inherits PartyType
End Class

''' <summary>
''' TenderRequirement is the only wrapper in this file for TenderRequirementType, so it is the one
''' class here that reads or writes a standalone TenderRequirement root.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TenderRequirement", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class TenderRequirement
    Inherits TenderRequirementType
End Class

''' <summary>
''' The element name is long, so the namespace split moves to "Common" and "AggregateComponents-2".
''' Joined, the two pieces give the same namespace as every other root here.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TenderSubmissionDeadlinePeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:Common"& _ 
    "AggregateComponents-2")>  _
Public Class TenderSubmissionDeadlinePeriod
    Inherits PeriodType
End Class

''' <summary>
''' TenderValidityPeriod is one of several PeriodType wrappers, alongside
''' TenderSubmissionDeadlinePeriod, TransitPeriod and UsabilityPeriod. Their element content is
''' interchangeable, and only the root tag written or expected differs.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TenderValidityPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateC"& _ 
    "omponents-2")>  _
Public Class TenderValidityPeriod
    Inherits PeriodType
End Class

''' <summary>
''' TenderedProject shares TenderedProjectType with AwardedTenderedProject. A serializer built for
''' this class writes and expects only the TenderedProject root tag.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TenderedProject", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class TenderedProject
    Inherits TenderedProjectType
End Class

''' <summary>
''' AwardedTenderedProject has the same members as TenderedProject. Pass this type to XmlSerializer
''' when the document's root element is AwardedTenderedProject.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("AwardedTenderedProject", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggreg"& _ 
    "ateComponents-2")>  _
Public Class AwardedTenderedProject
    Inherits TenderedProjectType
End Class

''' <summary>
''' TendererParty can be assigned to a PartyType-typed property, because it is a subclass.
''' Serializing such a property then throws unless the serializer is told about TendererParty, for
''' example through XmlInclude or the extraTypes argument.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TendererParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class TendererParty
    Inherits PartyType
End Class

''' <summary>
''' The element name itself is split, "TendererQualificationDocumentRefe" plus "rence", which joins
''' to TendererQualificationDocumentReference. A slip at the join would still compile but would
''' silently change the root tag.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TendererQualificationDocumentRefe"& _ 
    "rence", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents"& _ 
    "-2")>  _
Public Class TendererQualificationDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' TendererRequirement shares TendererRequirementType with SpecificTendererRequirement below. Only
''' the root element name differs between the two.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TendererRequirement", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class TendererRequirement
    Inherits TendererRequirementType
End Class

''' <summary>
''' SpecificTendererRequirement is the root wrapper for a TendererRequirementType document whose top
''' element is SpecificTendererRequirement.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SpecificTendererRequirement", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggreg"& _ 
    "ateComponents-2")>  _
Public Class SpecificTendererRequirement
    Inherits TendererRequirementType
End Class

''' <summary>
''' TerminalOperatorParty wraps PartyType. Like the other party wrappers, it adds nothing beyond the
''' root element name and namespace.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TerminalOperatorParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggreg"& _ 
    "ateComponents-2")>  _
Public Class TerminalOperatorParty
    Inherits PartyType
End Class

''' <summary>
''' TimeDuty is the only DutyType wrapper in this file. XmlSerializer maps its root element TimeDuty
''' in the CommonAggregateComponents-2 namespace onto DutyType's members.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TimeDuty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregate"& _ 
    "Components-2")>  _
Public Class TimeDuty
    Inherits DutyType
End Class

''' <summary>
''' ToLocation wraps LocationType. TransshipPortLocation, UnloadingLocation and
''' UnloadingPortLocation share the same base, so they produce identical element bodies under
''' different root names.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ToLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComp"& _ 
    "onents-2")>  _
Public Class ToLocation
    Inherits LocationType
End Class

''' <summary>
''' TotalCapacityDimension is the only DimensionType wrapper here, and its namespace string splits
''' after "CommonAggregat".
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TotalCapacityDimension", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class TotalCapacityDimension
    Inherits DimensionType
End Class

''' <summary>
''' TradingTerms shares TradingTermsType with HaulageTradingTerms. Keep the two XmlRoot names
''' distinct, because two classes declaring the same root name and namespace would make documents
''' ambiguous between them.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TradingTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregate"& _ 
    "Components-2")>  _
Public Class TradingTerms
    Inherits TradingTermsType
End Class

''' <summary>
''' HaulageTradingTerms carries the same TradingTermsType content as TradingTerms. Choose this type
''' when the document root is HaulageTradingTerms.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("HaulageTradingTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class HaulageTradingTerms
    Inherits TradingTermsType
End Class

''' <summary>
''' TransitCountry is the only CountryType wrapper in this file. The XmlRoot attribute gives it the
''' root tag TransitCountry.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransitCountry", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class TransitCountry
    Inherits CountryType
End Class

''' <summary>
''' TransitPeriod is a PeriodType root. The namespace split falls after "CommonAggregateCom", and
''' the joined result is unchanged.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransitPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class TransitPeriod
    Inherits PeriodType
End Class

''' <summary>
''' TransportAdvisorParty wraps PartyType with no members of its own, so any change in party fields
''' must be made in PartyType.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportAdvisorParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class TransportAdvisorParty
    Inherits PartyType
End Class

''' <summary>
''' TransportContract is the only ContractType wrapper here. It serializes as a TransportContract
''' root element.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportContract", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class TransportContract
    Inherits ContractType
End Class

''' <summary>
''' TransportEquipment wraps TransportEquipmentType. UnsupportedTransportEquipment reuses the same
''' base under a different root tag.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportEquipment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateC"& _ 
    "omponents-2")>  _
Public Class TransportEquipment
    Inherits TransportEquipmentType
End Class

''' <summary>
''' TransportEvent shares TransportEventType with UpdatedDeliveryTransportEvent and
''' UpdatedPickupTransportEvent. The three differ only in the root element name the serializer
''' writes or expects.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCompo"& _ 
    "nents-2")>  _
Public Class TransportEvent
    Inherits TransportEventType
End Class

''' <summary>
''' Here the element name is split as "TransportExecutionPlanDocumentRe" plus "ference", and the
''' namespace is split before "s-2". The joined strings are TransportExecutionPlanDocumentReference
''' and the usual CommonAggregateComponents-2 namespace.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportExecutionPlanDocumentRe"& _ 
    "ference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponent"& _ 
    "s-2")>  _
Public Class TransportExecutionPlanDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' After joining "TransportExecutionPlanRequestDocu" and "mentReference", the root tag matches the
''' class name exactly. Serialization itself, though, relies only on the attribute string.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportExecutionPlanRequestDocu"& _ 
    "mentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class TransportExecutionPlanRequestDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' TransportHandlingUnit wraps TransportHandlingUnitType, the same base as
''' PackagedTransportHandlingUnit below.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportHandlingUnit", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class TransportHandlingUnit
    Inherits TransportHandlingUnitType
End Class

''' <summary>
''' PackagedTransportHandlingUnit has the same members as TransportHandlingUnit. Its XmlRoot name is
''' the only thing that separates the two in XML.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("PackagedTransportHandlingUnit", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:Common"& _ 
    "AggregateComponents-2")>  _
Public Class PackagedTransportHandlingUnit
    Inherits TransportHandlingUnitType
End Class

''' <summary>
''' TransportMeans wraps TransportMeansType and is paired with ApplicableTransportMeans, which uses
''' the same base.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportMeans", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComp"& _ 
    "onents-2")>  _
Public Class TransportMeans
    Inherits TransportMeansType
End Class

''' <summary>
''' ApplicableTransportMeans is the TransportMeansType root for documents whose top element is
''' ApplicableTransportMeans. Its namespace split falls after "CommonAggre".
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ApplicableTransportMeans", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggre"& _ 
    "gateComponents-2")>  _
Public Class ApplicableTransportMeans
    Inherits TransportMeansType
End Class

''' <summary>
''' The element name is joined from "TransportProgressStatusRequestDoc" and "umentReference". Any
''' edit to either piece changes the root tag, even though the class name stays the same.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportProgressStatusRequestDoc"& _ 
    "umentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class TransportProgressStatusRequestDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' The two halves, "TransportServiceDescriptionDocume" and "ntReference", join into
''' TransportServiceDescriptionDocumentReference. The content is DocumentReferenceType.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportServiceDescriptionDocume"& _ 
    "ntReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class TransportServiceDescriptionDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' TransportServiceDescriptionRequestDocumentReference is one more DocumentReferenceType root. Its
''' element name is rebuilt from "TransportServiceDescriptionReques" and "tDocumentReference".
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportServiceDescriptionReques"& _ 
    "tDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class TransportServiceDescriptionRequestDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' TransportServiceProviderParty wraps PartyType. The namespace split at "Common" joins back to the
''' shared CommonAggregateComponents-2 namespace.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportServiceProviderParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:Common"& _ 
    "AggregateComponents-2")>  _
Public Class TransportServiceProviderParty
    Inherits PartyType
End Class

''' <summary>
''' The element name is split as "TransportServiceProviderResponseD" plus "eadlinePeriod". The
''' content is PeriodType, like the other period wrappers.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportServiceProviderResponseD"& _ 
    "eadlinePeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class TransportServiceProviderResponseDeadlinePeriod
    Inherits PeriodType
End Class

''' <summary>
''' TransportServiceProviderResponseRequiredPeriod differs from the deadline period above only in
''' its root tag, and its name is rebuilt from two pieces split at "ResponseR".
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportServiceProviderResponseR"& _ 
    "equiredPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCo"& _ 
    "mponents-2")>  _
Public Class TransportServiceProviderResponseRequiredPeriod
    Inherits PeriodType
End Class

''' <summary>
''' TransportUserParty is a PartyType root that serializes as TransportUserParty in the shared
''' namespace.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportUserParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class TransportUserParty
    Inherits PartyType
End Class

''' <summary>
''' Both strings are split here. The element name joins "TransportUserResponseRequiredPeri" and
''' "od", and the namespace joins "CommonAggregateComponents-" and "2".
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportUserResponseRequiredPeri"& _ 
    "od", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-"& _ 
    "2")>  _
Public Class TransportUserResponseRequiredPeriod
    Inherits PeriodType
End Class

''' <summary>
''' TransportationService is the only TransportationServiceType wrapper here, so it alone reads or
''' writes a TransportationService root.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportationService", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggrega"& _ 
    "teComponents-2")>  _
Public Class TransportationService
    Inherits TransportationServiceType
End Class

''' <summary>
''' The name TransportationStatusRequestDocumentReference is rebuilt from
''' "TransportationStatusRequestDocume" and "ntReference". The body is DocumentReferenceType.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransportationStatusRequestDocume"& _ 
    "ntReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCom"& _ 
    "ponents-2")>  _
Public Class TransportationStatusRequestDocumentReference
    Inherits DocumentReferenceType
End Class

''' <summary>
''' TransshipPortLocation is a LocationType root, with the same content as ToLocation and the
''' unloading locations.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TransshipPortLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggrega"& _ 
    "teComponents-2")>  _
Public Class TransshipPortLocation
    Inherits LocationType
End Class

''' <summary>
''' UnloadingLocation wraps LocationType. Use UnloadingPortLocation instead when the document root
''' carries that name.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("UnloadingLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComp"& _ 
    "onents-2")>  _
Public Class UnloadingLocation
    Inherits LocationType
End Class

''' <summary>
''' UnloadingPortLocation has the same LocationType members as UnloadingLocation, with a different
''' XmlRoot name.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("UnloadingPortLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregate"& _ 
    "Components-2")>  _
Public Class UnloadingPortLocation
    Inherits LocationType
End Class

''' <summary>
''' UnsupportedCommodityClassification is the only CommodityClassificationType wrapper in this file.
''' It serializes with the root tag UnsupportedCommodityClassification.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("UnsupportedCommodityClassification", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:Commo"& _ 
    "nAggregateComponents-2")>  _
Public Class UnsupportedCommodityClassification
    Inherits CommodityClassificationType
End Class

''' <summary>
''' UnsupportedTransportEquipment shares TransportEquipmentType with TransportEquipment. The root
''' element name is the only difference between them.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("UnsupportedTransportEquipment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAgg"& _ 
    "regateComponents-2")>  _
Public Class UnsupportedTransportEquipment
    Inherits TransportEquipmentType
End Class

''' <summary>
''' UpdatedDeliveryTransportEvent is a TransportEventType root. It has the same content as
''' TransportEvent and UpdatedPickupTransportEvent.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("UpdatedDeliveryTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:Common"& _ 
    "AggregateComponents-2")>  _
Public Class UpdatedDeliveryTransportEvent
    Inherits TransportEventType
End Class

''' <summary>
''' UpdatedPickupTransportEvent pairs with UpdatedDeliveryTransportEvent. A serializer built for one
''' throws when handed a document rooted in the other.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("UpdatedPickupTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:Common"& _ 
    "AggregateComponents-2")>  _
Public Class UpdatedPickupTransportEvent
    Inherits TransportEventType
End Class

''' <summary>
''' UsabilityPeriod is another PeriodType wrapper. Its namespace is split after
''' "CommonAggregateCompo", and the joined value is unchanged.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("UsabilityPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateCompo"& _ 
    "nents-2")>  _
Public Class UsabilityPeriod
    Inherits PeriodType
End Class

''' <summary>
''' UtilityConsumptionPoint is the only ConsumptionPointType wrapper in this file. It serializes as
''' a UtilityConsumptionPoint root in the CommonAggregateComponents-2 namespace.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("UtilityConsumptionPoint", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggrega"& _ 
    "teComponents-2")>  _
Public Class UtilityConsumptionPoint
    Inherits ConsumptionPointType
End Class
