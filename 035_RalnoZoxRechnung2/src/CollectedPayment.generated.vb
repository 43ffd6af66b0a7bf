' Declares thin XML-serialization classes for elements in the UBL CommonAggregateComponents-2
' namespace. Each class takes all its data members from a base type and adds only an XmlRoot
' element name. Several classes share one base, such as seven party classes on PartyType, so their
' XML content is identical and only the root element name tells them apart. XmlSerializer uses
' that name only when one of these objects is the document root, and creates instances through the
' public parameterless constructors. The Imports are redundant, because every attribute here is
' written fully qualified.
Imports System.CodeDom.Compiler
Imports System.Xml.Serialization
Imports System.ComponentModel


''' <summary>
''' Root element CollectedPayment, with all children and attributes inherited from PaymentType.
''' PrepaidPayment further down extends the same base, so a change to PaymentType reshapes both of
''' them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("CollectedPayment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class CollectedPayment
    Inherits PaymentType
    
    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to create the object while reading.
    ''' This one only runs the PaymentType constructor, so any default values come from the base.
    ''' </summary>
    Public Sub New()
        ' VB would insert an implicit call to the parameterless base constructor if this line were
        ' removed, so it states the call without changing what happens.
        MyBase.New
    End Sub
End Class

''' <summary>
''' One of four ExchangeRateType wrappers here, alongside ExchangeRate, PaymentExchangeRate and
''' PricingExchangeRate. Editing ExchangeRateType changes the serialized content of all four.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PaymentAlternativeExchangeRate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PaymentAlternativeExchangeRate
    Inherits ExchangeRateType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The Namespace argument is two string literals joined with &amp; across a line continuation. The
''' compiler folds them into one constant, so where the text is split does not affect the namespace
''' written or expected.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ExchangeRate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ExchangeRate
    Inherits ExchangeRateType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Only the root name separates this from ExchangeRate. A serializer built for ExchangeRate rejects
''' a document whose root is PaymentExchangeRate, because XmlSerializer checks the root name and
''' namespace when it reads.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PaymentExchangeRate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PaymentExchangeRate
    Inherits ExchangeRateType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' First of six PeriodType wrappers here, with PenaltyPeriod, Period, PlannedPeriod,
''' PresentationPeriod and PromisedDeliveryPeriod. The content of a period is defined once, in
''' PeriodType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PaymentReversalPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PaymentReversalPeriod
    Inherits PeriodType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' PaymentTerms, PenaltyPaymentTerms and PrepaidPaymentTerms all extend PaymentTermsType. Code that
''' takes the base type can therefore accept an instance of any of the three.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PaymentTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PaymentTerms
    Inherits PaymentTermsType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Shares ClauseType with Clause below. SerializableAttribute opts the type into formatter-based
''' runtime serialization, which is separate from the XmlRoot mapping used by XmlSerializer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PenaltyClause", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PenaltyClause
    Inherits ClauseType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Root element Clause. DebuggerStepThrough makes the debugger step over this class's constructor
''' instead of into it when stepping through code that creates one.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Clause", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class Clause
    Inherits ClauseType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Has the same PaymentTermsType content as PaymentTerms. When a standalone document is read, only
''' the root name PenaltyPaymentTerms distinguishes it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PenaltyPaymentTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PenaltyPaymentTerms
    Inherits PaymentTermsType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' When a PenaltyPeriod sits inside another element rather than at the root, XmlSerializer ignores
''' this XmlRoot. The enclosing member's mapping then decides the element name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PenaltyPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PenaltyPeriod
    Inherits PeriodType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' One of seven PartyType wrappers in this file. The others are PickupParty, PreSelectedParty,
''' PreparationParty, ProviderParty, ReceiverParty and RecipientParty.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PerformingCarrierParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PerformingCarrierParty
    Inherits PartyType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Root name Period, with no role prefix. The other five PeriodType classes here carry
''' role-prefixed names over exactly the same content.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Period", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class Period
    Inherits PeriodType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The only PersonType wrapper here. Person is the element name written at the root, and every data
''' member comes from PersonType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Person", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class Person
    Inherits PersonType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' LocationType is shared with PickupLocation and RealizedLocation. An object read from a
''' PhysicalLocation root can be passed unchanged to any code that expects LocationType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PhysicalLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PhysicalLocation
    Inherits LocationType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' DesignerCategory "code" makes Visual Studio open this file in the code editor rather than in a
''' component designer. The same applies to every class in the file.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PickupLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PickupLocation
    Inherits LocationType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' An instance is also a PartyType, so it can be assigned wherever PartyType is expected. It
''' serializes under its own root name only at the top level.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PickupParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PickupParty
    Inherits PartyType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' First of nine TransportEventType wrappers here. The others are PlannedArrival, PlannedDelivery,
''' PlannedDeparture, PlannedPickup, PlannedWaypoint, Positioning, Quarantine and Receipt events.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PickupTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PickupTransportEvent
    Inherits TransportEventType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The content comes entirely from TransportEventType. The arrival role exists only as the root
''' element name PlannedArrivalTransportEvent.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PlannedArrivalTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PlannedArrivalTransportEvent
    Inherits TransportEventType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Deserializing a PlannedDeliveryTransportEvent document yields this type, with the parsed
''' children stored in inherited members. The subclass declares no members of its own to fill.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PlannedDeliveryTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PlannedDeliveryTransportEvent
    Inherits TransportEventType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' On reading, the root must match both this name and the namespace string exactly, including its
''' -2 suffix, or XmlSerializer throws instead of returning an object.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PlannedDepartureTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PlannedDepartureTransportEvent
    Inherits TransportEventType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' A fourth PeriodType wrapper. Its XML content is interchangeable with Period and PenaltyPeriod,
''' and only the root name PlannedPeriod differs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PlannedPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PlannedPeriod
    Inherits PeriodType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Differs from PickupTransportEvent above only by root name. Both serialize the same
''' TransportEventType children.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PlannedPickupTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PlannedPickupTransportEvent
    Inherits TransportEventType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The class body holds only a constructor, so every element and attribute mapping for its content
''' comes from TransportEventType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PlannedWaypointTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PlannedWaypointTransportEvent
    Inherits TransportEventType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Public like its siblings. XmlSerializer can build serializers only for public types, so
''' narrowing this class's access would stop it from being serialized.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PositioningTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PositioningTransportEvent
    Inherits TransportEventType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The sole AddressType wrapper in this file. PostalAddress is the root name written, and the name
''' required when reading.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PostalAddress", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PostalAddress
    Inherits AddressType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The sole ShipmentStageType wrapper here. Everything a serialized stage contains is declared in
''' ShipmentStageType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PreCarriageShipmentStage", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PreCarriageShipmentStage
    Inherits ShipmentStageType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' PartyType content under the root name PreSelectedParty. XML element names are case-sensitive, so
''' the capital S must match in incoming documents.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PreSelectedParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PreSelectedParty
    Inherits PartyType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Carries the same PaymentType content as CollectedPayment. The two classes differ only in their
''' root element name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PrepaidPayment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PrepaidPayment
    Inherits PaymentType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The third PaymentTermsType wrapper, after PaymentTerms and PenaltyPaymentTerms, with identical
''' content under its own root name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PrepaidPaymentTerms", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PrepaidPaymentTerms
    Inherits PaymentTermsType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Another PartyType wrapper. Any logic written against PartyType handles a PreparationParty the
''' same way as the other party classes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PreparationParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PreparationParty
    Inherits PartyType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' A PeriodType wrapper whose only distinct feature is the root element name PresentationPeriod.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PresentationPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PresentationPeriod
    Inherits PeriodType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' One of four DocumentReferenceType wrappers, together with
''' ProcurementLegislationDocumentReference, QuotationDocumentReference and
''' ReceiptDocumentReference.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PreviousDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PreviousDocumentReference
    Inherits DocumentReferenceType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Price and AlternativeConditionPrice both extend PriceType, so an object read from either root
''' element exposes the same members.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Price", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class Price
    Inherits PriceType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' PriceType content under the root AlternativeConditionPrice. Only a serializer built for this
''' class accepts that root name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("AlternativeConditionPrice", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class AlternativeConditionPrice
    Inherits PriceType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' PriceExtension and ItemPriceExtension both extend PriceExtensionType. Their serialized content
''' is the same and only the root name differs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PriceExtension", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PriceExtension
    Inherits PriceExtensionType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The second PriceExtensionType wrapper, serialized at the root as ItemPriceExtension.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ItemPriceExtension", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ItemPriceExtension
    Inherits PriceExtensionType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' PriceList and PreviousPriceList share PriceListType, so a current and a previous list have the
''' same structure.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PriceList", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PriceList
    Inherits PriceListType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' PriceListType content under the root name PreviousPriceList. It adds no members that would hold
''' a link to another list.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PreviousPriceList", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PreviousPriceList
    Inherits PriceListType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The fourth ExchangeRateType wrapper. As a root it writes PricingExchangeRate, with the same
''' children as ExchangeRate.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PricingExchangeRate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PricingExchangeRate
    Inherits ExchangeRateType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' A document reference serialized under the root ProcurementLegislationDocumentReference. Its
''' content is the same DocumentReferenceType shape as the other three reference classes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ProcurementLegislationDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ProcurementLegislationDocumentReference
    Inherits DocumentReferenceType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' ProcurementProjectLot and InterestedProcurementProjectLot both extend ProcurementProjectLotType
''' and differ only in root name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ProcurementProjectLot", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ProcurementProjectLot
    Inherits ProcurementProjectLotType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' ProcurementProjectLotType content under the root InterestedProcurementProjectLot. It can be used
''' wherever the base lot type is expected.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("InterestedProcurementProjectLot", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class InterestedProcurementProjectLot
    Inherits ProcurementProjectLotType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The last of the six PeriodType wrappers, serialized as PromisedDeliveryPeriod.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("PromisedDeliveryPeriod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class PromisedDeliveryPeriod
    Inherits PeriodType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' A PartyType wrapper whose root element name is ProviderParty.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ProviderParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ProviderParty
    Inherits PartyType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Extends QualifyingPartyType rather than PartyType, so it does not share content with the party
''' wrappers in this file.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("QualifyingParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class QualifyingParty
    Inherits QualifyingPartyType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' A TransportEventType wrapper. Its quarantine role exists only as the root name
''' QuarantineTransportEvent.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("QuarantineTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class QuarantineTransportEvent
    Inherits TransportEventType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The third DocumentReferenceType wrapper, written as QuotationDocumentReference at the root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("QuotationDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class QuotationDocumentReference
    Inherits DocumentReferenceType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' QuotationLineReference and ReceiptLineReference both extend LineReferenceType, so their
''' line-reference content is identical.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("QuotationLineReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class QuotationLineReference
    Inherits LineReferenceType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The sole MonetaryTotalType wrapper here. Every amount it carries is declared on
''' MonetaryTotalType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("QuotedMonetaryTotal", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class QuotedMonetaryTotal
    Inherits MonetaryTotalType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The sole DimensionType wrapper in this file, serialized at the root as RangeDimension.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("RangeDimension", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class RangeDimension
    Inherits DimensionType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The third LocationType wrapper, after PhysicalLocation and PickupLocation, under the root
''' RealizedLocation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("RealizedLocation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class RealizedLocation
    Inherits LocationType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The fourth DocumentReferenceType wrapper. Its root name ReceiptDocumentReference is all that
''' distinguishes it from the other three.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ReceiptDocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ReceiptDocumentReference
    Inherits DocumentReferenceType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The second LineReferenceType wrapper. It has the same content as QuotationLineReference and
''' serializes under ReceiptLineReference.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ReceiptLineReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ReceiptLineReference
    Inherits LineReferenceType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The last of the nine TransportEventType wrappers, written at the root as ReceiptTransportEvent.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ReceiptTransportEvent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ReceiptTransportEvent
    Inherits TransportEventType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' ReceivedHandlingUnitReceiptLine and ReceiptLine both extend ReceiptLineType. Their serialized
''' structure is the same.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ReceivedHandlingUnitReceiptLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ReceivedHandlingUnitReceiptLine
    Inherits ReceiptLineType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' ReceiptLineType content under the plain root name ReceiptLine.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ReceiptLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ReceiptLine
    Inherits ReceiptLineType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' A PartyType wrapper serialized at the root as ReceiverParty. Note that RecipientParty below is a
''' separate root name with the same content.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ReceiverParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ReceiverParty
    Inherits PartyType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' Extends CustomerPartyType, not PartyType, so its XML shape differs from RecipientParty despite
''' the similar name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("RecipientCustomerParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class RecipientCustomerParty
    Inherits CustomerPartyType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The last PartyType wrapper here. Unlike RecipientCustomerParty above, its content follows
''' PartyType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("RecipientParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class RecipientParty
    Inherits PartyType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class

''' <summary>
''' The sole ConsignmentType wrapper in this file, serialized at the root as ReferencedConsignment.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("ReferencedConsignment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregat"& _ 
    "eComponents-2")>  _
Public Class ReferencedConsignment
    Inherits ConsignmentType
    
    Public Sub New()
        MyBase.New
    End Sub
End Class
