Imports System.Xml.Serialization

' UBL Basic Component Classes: B-C

''' <summary>
''' Specifies whether backorders are permitted for a Line Item (i.e. Quantity is to be delivered at a later time). Value is "True" or "False".
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BackOrderAllowedIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BackOrderAllowedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BackOrderAllowedIndicatorType : Inherits IndicatorType
End Class

''' <summary>
''' The Quantity of the Line Item that has been back ordered, (i.e. not yet shipped).
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BackorderQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BackorderQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BackorderQuantityType : Inherits QuantityType
End Class

''' <summary>
''' An explanation for the back order.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BackorderReasonType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BackorderReason", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BackorderReasonType : Inherits TextType
End Class

''' <summary>
''' The XmlType name is what identifies this class when an instance is written through a member
''' declared as AmountType. XmlSerializer then adds xsi:type="BalanceAmountType" in the
''' CommonBasicComponents-2 namespace, and on read the same name selects this class. That works only
''' when the serializer knows the derived type, for example through XmlInclude on the base or extra
''' types passed to the XmlSerializer constructor. Otherwise writing such an instance throws
''' InvalidOperationException. Changing the name here therefore breaks reading documents that carry
''' the old xsi:type value. The class declares no members, so the amount value and the element's
''' attributes are handled entirely by AmountType. Many amount elements share that base, so a change
''' in AmountType alters BalanceAmount, BaseAmount, AverageAmount and the other amount elements
''' together.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BalanceAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BalanceAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BalanceAmountType : Inherits AmountType
End Class

''' <summary>
''' DebuggerStepThrough makes the debugger step over code declared in this class, which is only the
''' implicit constructor. Members inherited from IndicatorType follow whatever attributes
''' IndicatorType carries. DesignerCategory("code") makes Visual Studio open this file in the code
''' editor rather than a designer view. Neither attribute affects the XML. Several classes here
''' derive from IndicatorType and differ only in their names, and the element name is the only thing
''' telling them apart in a document. BalanceBroughtForwardIndicator, BackOrderAllowedIndicator,
''' BulkCargoIndicator and the others must therefore keep distinct XmlType names. If two types in
''' one namespace share an XmlType name, XmlSerializer throws InvalidOperationException when it
''' builds mappings that include both.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BalanceBroughtForwardIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BalanceBroughtForwardIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BalanceBroughtForwardIndicatorType : Inherits IndicatorType
End Class

''' <summary>
''' Identifies the barcode symbology with which a Item and its associated
''' Packaging was marked.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BarcodeSymbologyIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BarcodeSymbologyID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BarcodeSymbologyIdType : Inherits IdentifierType
End Class

''' <summary>
''' The base amount is the amount on which the percent, defined in the rate element, is applied, e.g. reductions and taxes. E.g. if the base amount is 200 euros and a tax is 17.5%, in order to apply a 17.5% tax, the tax amount has to be added to 200 euros.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BaseAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BaseAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BaseAmountType : Inherits AmountType
End Class

''' <summary>
''' The quantity on which a price has been based.
''' (This is used in transport charge calculation to reflect the size of the item; e.g. If the freight charge is $X per kilo then this element indicates the number of kilos.)
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BaseQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BaseQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BaseQuantityType : Inherits QuantityType
End Class

''' <summary>
''' Base unit of measure for this measurement.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BaseUnitMeasureType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BaseUnitMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BaseUnitMeasureType : Inherits MeasureType
End Class

''' <summary>
''' The namespace URN is repeated on both attributes of every class here and must stay identical to
''' the one in the documents. If it differs by a single character, the matching elements in a
''' document count as unknown. XmlSerializer skips unknown elements by default and only raises its
''' UnknownElement event, so the value is lost without an error. With a serializer created for this
''' type, a document whose root is not BasedOnConsensusIndicator in this namespace fails with
''' InvalidOperationException instead. The XmlType and XmlRoot namespaces are kept the same so the
''' root element and the type resolve in one namespace.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BasedOnConsensusIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BasedOnConsensusIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BasedOnConsensusIndicatorType : Inherits IndicatorType
End Class

''' <summary>
''' Indicates the amount of a resource (e.g. battery, fuel) that is consumed by a piece of equipment.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BasicConsumedQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BasicConsumedQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BasicConsumedQuantityType : Inherits QuantityType
End Class

''' <summary>
''' An agreed batch quantity of a Product.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BatchQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BatchQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BatchQuantityType : Inherits QuantityType
End Class

''' <summary>
''' The date before which Items are expected to remain usable.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BestBeforeDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BestBeforeDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BestBeforeDateType : Inherits DateType
End Class

''' <summary>
''' Specifies whether the pricing profile is mandatory for both the buyer organization and the addressed LE(s). Value is "True" or "False".
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BindingOnBuyerIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BindingOnBuyerIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BindingOnBuyerIndicatorType : Inherits IndicatorType
End Class

''' <summary>
''' The date when the Party was born. This should be used in the absence of an associated identifier.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BirthDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BirthDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BirthDateType : Inherits DateType
End Class

''' <summary>
''' The name of the town, city, or sub-national administrative region in which a natural person was born. This should be used when the registration or identifier is not available.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BirthplaceNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BirthplaceName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BirthplaceNameType : Inherits TextType
End Class

''' <summary>
''' Name of the building or place block for logistics purposes.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BlockNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BlockName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BlockNameType : Inherits NameType
End Class

''' <summary>
''' Brand Name of an Item.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BrandNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BrandName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BrandNameType : Inherits NameType
End Class

''' <summary>
''' Identifier assigned to the Buyer Identifier by the Broker.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BrokerAssignedIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BrokerAssignedID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BrokerAssignedIdType : Inherits IdentifierType
End Class

''' <summary>
''' Budget Year could be represented by text, a Date or a Numeric Value. A Numeric Identification of the budget year using the Gregorian calendar.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BudgetYearNumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BudgetYearNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BudgetYearNumericType : Inherits NumericType
End Class

''' <summary>
''' Name of the building for logistics purposes.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BuildingNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BuildingName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BuildingNameType : Inherits NameType
End Class

''' <summary>
''' Number of the building for logistics purposes.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BuildingNumberType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BuildingNumber", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BuildingNumberType : Inherits TextType
End Class

''' <summary>
''' Identifies whether the goods conveyed by a transport equipment are in the form of a bulk.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BulkCargoIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BulkCargoIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BulkCargoIndicatorType : Inherits IndicatorType
End Class

''' <summary>
''' An identifier attributed by the issuer participant.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BusinessClassificationEvidenceIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BusinessClassificationEvidenceID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BusinessClassificationEvidenceIdType : Inherits IdentifierType
End Class

''' <summary>
''' The schema spells the suffix "ID" in upper case, while the class uses "Id". The same split
''' applies to BusinessClassificationEvidenceIdType, BuyerEventIdType, BrokerAssignedIdType and
''' Cv2IdType. XML names are case-sensitive, so an element spelled "BusinessIdentityEvidenceId" in a
''' document would not match this type. The identifier text and its attributes come from
''' IdentifierType, so the element content is the same as for any other identifier. After reading,
''' the distinct .NET type is what lets code tell a business identity evidence identifier apart from
''' other identifiers.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BusinessIdentityEvidenceIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BusinessIdentityEvidenceID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BusinessIdentityEvidenceIdType : Inherits IdentifierType
End Class

''' <summary>
''' Any identifier or barcode number used by an entity as a means for it to identify a logistics related event (e.g. consolidation, loading at a packing station, proof of delivery, etc.). Generally this will be an identifier assigned by the Buyer or Buyer Appointed Service Provider.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BuyerEventIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BuyerEventID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BuyerEventIdType : Inherits IdentifierType
End Class

''' <summary>
''' Universal Resource Identifer (URI) for the buyer profile.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BuyerProfileURIType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BuyerProfileURI", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BuyerProfileUriType : Inherits IdentifierType
End Class

''' <summary>
''' A textual value that specifies which instance of the Buyer the Invoice is intended for. Assigned by the Buyer.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("BuyerReferenceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("BuyerReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class BuyerReferenceType : Inherits TextType
End Class

''' <summary>
''' Card Verification Value. A security feature associated with payment cards.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("CV2IDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("CV2ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class Cv2IdType : Inherits IdentifierType
End Class

''' <summary>
''' Code indicating the type of calculation that is used for this calculation expression.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("CalculationExpressionCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("CalculationExpressionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CalculationExpressionCodeType : Inherits CodeType
End Class

''' <summary>
''' A mathematical expression defined for calculation.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("CalculationExpressionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("CalculationExpression", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CalculationExpressionType : Inherits TextType
End Class

''' <summary>
''' Identifies the calculation method used for the calculation rate.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("CalculationMethodCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("CalculationMethodCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CalculationMethodCodeType : Inherits CodeType
End Class

''' <summary>
''' A numeric value determined by calculating its value based on a (mathematical) expression.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlTypeAttribute("CalculationRateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
<System.Xml.Serialization.XmlRoot("CalculationRate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class CalculationRateType : Inherits RateType
End Class
