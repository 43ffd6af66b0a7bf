' Declares one empty subclass for each UBL CommonBasicComponents-2 element listed here. Each one
' derives from a shared base such as IndicatorType, TextType, CodeType, IdentifierType, DateType,
' TimeType, QuantityType, NameType, AmountType, PercentType, MeasureType or RateType. The XmlType
' and XmlRoot attributes give each class a schema type name and a root element name in the cbc
' namespace, so XmlSerializer reads and writes the base's content under those names. The classes
' share no state and need no call order, and every data member comes from the base classes.
' Renaming a class leaves the XML unchanged, but editing an attribute string changes the document
' format.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' Adds no members to IndicatorType. Serialized as a document root it becomes the AcceptedIndicator
''' element, and its content is whatever IndicatorType defines.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AcceptedIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AcceptedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AcceptedIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
''' Serializable lets runtime serializers, not only XmlSerializer, persist instances. It covers only
''' this class, so the TextType base needs the same flag for its fields to be included.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AcceptedVariantsDescriptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AcceptedVariantsDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AcceptedVariantsDescriptionType
    Inherits TextType

End Class

''' <summary>
''' DebuggerStepThrough makes the debugger step over code declared in this class. This class
''' declares none, so stepping into inherited CodeType members is not changed by it.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AccountFormatCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AccountFormatCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AccountFormatCodeType
    Inherits CodeType

End Class

''' <summary>
''' The class name uses Id, while XmlType keeps the schema spelling AccountIDType. XML names come
''' only from the attributes, so renaming the class does not change serialized documents.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AccountIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AccountID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AccountIdType
    Inherits IdentifierType

End Class

''' <summary>
''' DesignerCategory("code") makes the IDE open this class in the code editor rather than a designer
''' surface. It has no effect on serialization.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AccountTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AccountTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AccountTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' A code-valued element whose shape comes from CodeType. The next class has a similar name but
''' derives from TextType, so the two are not interchangeable when reading XML.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AccountingCostCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AccountingCostCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AccountingCostCodeType
    Inherits CodeType

End Class

''' <summary>
''' The AccountingCost element shares TextType's shape, while the previous class shares CodeType's.
''' The root names differ only by the Code suffix, so keep both strings exact.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AccountingCostType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AccountingCost", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AccountingCostType
    Inherits TextType

End Class

''' <summary>
''' Empty CodeType subclass. Its only role is to bind the ActionCode root element and the
''' ActionCodeType type name to the inherited CodeType content.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActionCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ActionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ActionCodeType
    Inherits CodeType

End Class

''' <summary>
''' Binds ActivityTypeCode to CodeType. Like every class here, it carries both XmlType and XmlRoot,
''' so it can be serialized as a standalone root or used as a typed element.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActivityTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ActivityTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ActivityTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' The element is ActivityType and the type name ActivityTypeType, with the doubled Type kept
''' exactly as the schema spells it. Shortening either string would stop matching incoming
''' documents.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActivityTypeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ActivityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ActivityTypeType
    Inherits TextType

End Class

''' <summary>
''' DateType subclass for the ActualDeliveryDate element. Any date formatting or parsing rules are
''' whatever DateType defines, since nothing is overridden here.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActualDeliveryDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ActualDeliveryDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ActualDeliveryDateType
    Inherits DateType

End Class

''' <summary>
''' TimeType counterpart of the previous class. Date and time are separate elements, each with its
''' own base, so filling one does not fill the other.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActualDeliveryTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ActualDeliveryTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ActualDeliveryTimeType
    Inherits TimeType

End Class

''' <summary>
''' Binds ActualDespatchDate to DateType. It follows the same pattern as the delivery date above,
''' but under a different root element name.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActualDespatchDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ActualDespatchDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ActualDespatchDateType
    Inherits DateType

End Class

''' <summary>
''' TimeType subclass for ActualDespatchTime. It adds no members, so changes to TimeType change this
''' element's content as well.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActualDespatchTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ActualDespatchTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ActualDespatchTimeType
    Inherits TimeType

End Class

''' <summary>
''' DateType subclass for the ActualPickupDate element, with the type name ActualPickupDateType in
''' the cbc namespace.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActualPickupDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ActualPickupDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ActualPickupDateType
    Inherits DateType

End Class

''' <summary>
''' TimeType subclass paired with the pickup date above, bound to the ActualPickupTime root element.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActualPickupTimeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ActualPickupTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ActualPickupTimeType
    Inherits TimeType

End Class

''' <summary>
''' QuantityType subclass for ActualTemperatureReductionQuantity. Any unit or value handling comes
''' from QuantityType, because this class adds nothing.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ActualTemperatureReductionQuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ActualTemperatureReductionQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ActualTemperatureReductionQuantityType
    Inherits QuantityType

End Class

''' <summary>
''' IndicatorType subclass for AdValoremIndicator. Its name casing (Ad, capital V) must match the
''' schema exactly, because XmlSerializer compares names case-sensitively.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AdValoremIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AdValoremIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AdValoremIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
''' The class name uses Id, while the attributes keep AdditionalAccountIDType and
''' AdditionalAccountID. Only the attribute strings affect the XML.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AdditionalAccountIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AdditionalAccountID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AdditionalAccountIdType
    Inherits IdentifierType

End Class

''' <summary>
''' TextType subclass bound to the AdditionalConditions element.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AdditionalConditionsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AdditionalConditions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AdditionalConditionsType
    Inherits TextType

End Class

''' <summary>
''' TextType subclass bound to the AdditionalInformation element. Its structure is identical to the
''' previous class; only the XML names differ.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AdditionalInformationType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AdditionalInformation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AdditionalInformationType
    Inherits TextType

End Class

''' <summary>
''' Derives from NameType rather than TextType, so AdditionalStreetName takes NameType's shape even
''' though it also holds text-like content.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AdditionalStreetNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AdditionalStreetName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AdditionalStreetNameType
    Inherits NameType

End Class

''' <summary>
''' CodeType subclass for the AddressFormatCode element.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AddressFormatCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AddressFormatCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AddressFormatCodeType
    Inherits CodeType

End Class

''' <summary>
''' CodeType subclass for AddressTypeCode. The type name appends Type to a name that already ends in
''' TypeCode, as the schema does.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AddressTypeCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AddressTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AddressTypeCodeType
    Inherits CodeType

End Class

''' <summary>
''' CodeType subclass bound to AdjustmentReasonCode, with no added members or validation.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AdjustmentReasonCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AdjustmentReasonCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AdjustmentReasonCodeType
    Inherits CodeType

End Class

''' <summary>
''' CodeType subclass bound to AdmissionCode. Any check on allowed code values must live outside
''' this class, since it declares nothing.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AdmissionCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AdmissionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AdmissionCodeType
    Inherits CodeType

End Class

''' <summary>
''' AmountType subclass for AdvertisementAmount. Amount content such as value and currency is
''' whatever AmountType defines.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AdvertisementAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AdvertisementAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AdvertisementAmountType
    Inherits AmountType

End Class

''' <summary>
''' IdentifierType subclass. The class name is spelled AgencyIdType, while the XML names keep
''' AgencyIDType and AgencyID.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AgencyIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AgencyID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AgencyIdType
    Inherits IdentifierType

End Class

''' <summary>
''' Derives from TextType, not NameType, even though the element is AgencyName. The base choice
''' decides the element's shape, not the name.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AgencyNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AgencyName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AgencyNameType
    Inherits TextType

End Class

''' <summary>
''' PercentType subclass bound to AirFlowPercent. Value range and format come from PercentType.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AirFlowPercentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AirFlowPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AirFlowPercentType
    Inherits PercentType

End Class

''' <summary>
''' IdentifierType subclass for AircraftID, with the same Id-versus-ID spelling split between the
''' class name and the attribute strings.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AircraftIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AircraftID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AircraftIdType
    Inherits IdentifierType

End Class

''' <summary>
''' NameType subclass bound to the AliasName element.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AliasNameType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AliasName", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AliasNameType
    Inherits NameType

End Class

''' <summary>
''' CodeType subclass for AllowanceChargeReasonCode, the coded twin of the text element in the next
''' class.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AllowanceChargeReasonCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AllowanceChargeReasonCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AllowanceChargeReasonCodeType
    Inherits CodeType

End Class

''' <summary>
''' TextType subclass for AllowanceChargeReason, paired with the coded element above. Each maps to
''' its own root element.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AllowanceChargeReasonType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AllowanceChargeReason", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AllowanceChargeReasonType
    Inherits TextType

End Class

''' <summary>
''' AmountType subclass bound to AllowanceTotalAmount.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AllowanceTotalAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AllowanceTotalAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AllowanceTotalAmountType
    Inherits AmountType

End Class

''' <summary>
''' MeasureType subclass bound to AltitudeMeasure. Unit handling is inherited from MeasureType.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AltitudeMeasureType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AltitudeMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AltitudeMeasureType
    Inherits MeasureType

End Class

''' <summary>
''' RateType subclass for AmountRate. Despite the name, its shape comes from RateType, not
''' AmountType.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AmountRateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AmountRate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AmountRateType
    Inherits RateType

End Class

''' <summary>
''' Named AmountType2 because it inherits from a class already called AmountType, and VB cannot
''' declare two classes with the same name in one namespace. The attributes still map it to
''' AmountType and Amount in the cbc namespace.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("Amount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AmountType2
    Inherits AmountType

End Class

''' <summary>
''' IndicatorType subclass bound to AnimalFoodApprovedIndicator.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AnimalFoodApprovedIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AnimalFoodApprovedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AnimalFoodApprovedIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
''' IndicatorType subclass for AnimalFoodIndicator. It is structurally the same as the previous
''' class and differs only in XML names.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AnimalFoodIndicatorType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AnimalFoodIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AnimalFoodIndicatorType
    Inherits IndicatorType

End Class

''' <summary>
''' AmountType subclass bound to the AnnualAverageAmount element.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AnnualAverageAmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AnnualAverageAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AnnualAverageAmountType
    Inherits AmountType

End Class

''' <summary>
''' CodeType subclass bound to ApplicationStatusCode.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ApplicationStatusCodeType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ApplicationStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ApplicationStatusCodeType
    Inherits CodeType

End Class

''' <summary>
''' DateType subclass bound to ApprovalDate.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ApprovalDateType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ApprovalDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ApprovalDateType
    Inherits DateType

End Class

''' <summary>
''' TextType subclass for ApprovalStatus. Unlike the status code above, it inherits TextType's shape
''' rather than CodeType's.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("ApprovalStatusType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("ApprovalStatus", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class ApprovalStatusType
    Inherits TextType

End Class

''' <summary>
''' IdentifierType subclass. The class name uses Id, while XmlType and XmlRoot keep AttributeIDType
''' and AttributeID for the XML.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
<XmlTypeAttribute("AttributeIDType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
<XmlRootAttribute("AttributeID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
Public Class AttributeIdType
    Inherits IdentifierType

End Class
