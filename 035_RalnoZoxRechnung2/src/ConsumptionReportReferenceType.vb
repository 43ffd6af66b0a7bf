' Maps a reference to a consumption report for XmlSerializer. It holds an identifier, an optional
' textual and coded consumption type, a total consumed quantity and a period. The class only
' stores these values and ties none of them to each other.
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' Specifies a reference to a consumption report.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ConsumptionReportReferenceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ConsumptionReportReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class ConsumptionReportReferenceType
    ''' <summary>
    ''' Required affects only DataAnnotations validation, which fails here solely when the value is
    ''' Nothing; the serializer does not enforce it.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("ConsumptionReportID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ConsumptionReportId As ConsumptionReportIdType

    ''' <summary>
    ''' This is optional like ConsumptionTypeCode below: a Nothing value leaves the element out, and
    ''' nothing stops both from being set.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ConsumptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ConsumptionType As ConsumptionTypeType

    <System.Xml.Serialization.XmlElementAttribute("ConsumptionTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ConsumptionTypeCode As ConsumptionTypeCodeType

    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("TotalConsumedQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TotalConsumedQuantity As TotalConsumedQuantityType

    ''' <summary>
    ''' No namespace is given here, so Period is written in the class's CommonAggregateComponents-2
    ''' namespace.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("Period")> _
    Public Property Period As PeriodType
End Class
