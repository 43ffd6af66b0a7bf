' Each class and enum carries an explicit XmlType name and the pain.008.001.02 namespace, so
' schema type names keep their ISO casing while the VB names differ, and members declared on them
' are qualified in that namespace. Element names come from XmlElement and property names, not from
' XmlType. Enum text comes from XmlEnum where present and otherwise from the member name.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

' Types of the pain.008.001.02 schema that the folder's classes and the invoice journal's SEPA
' export name but no file held; written with only the members and codes the project uses.
Namespace pain_008_001_02
''' <summary>
''' XmlRoot names the element when Document is serialized as the root; XmlType applies when the type
''' is mapped elsewhere.
''' </summary>
<Serializable(), XmlRoot("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02", IsNullable:=False)>
<XmlType("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Class Document
    <XmlElement("CstmrDrctDbtInitn")>
    Public Property CstmrDrctDbtInitn As CustomerDirectDebitInitiationV02
End Class

<Serializable(), XmlType("AccountIdentificationSEPA", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Class AccountIdentificationSepa
    <XmlElement("IBAN")>
    Public Property Iban As String
End Class

<Serializable(), XmlType("ActiveOrHistoricCurrencyCodeEUR", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Enum ActiveOrHistoricCurrencyCodeEur
    EUR
End Enum

<Serializable(), XmlType("ActiveOrHistoricCurrencyAndAmountSEPA", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Class ActiveOrHistoricCurrencyAndAmountSepa
    ''' <summary>
    ''' EUR is the enum's only member and its default, so the attribute is always written as EUR.
    ''' </summary>
    <XmlAttribute("Ccy")>
    Public Property Ccy As ActiveOrHistoricCurrencyCodeEur
    <XmlText()>
    Public Property Value As Decimal
End Class

<Serializable(), XmlType("BranchAndFinancialInstitutionIdentificationSEPA3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Class BranchAndFinancialInstitutionIdentificationSepa3
    <XmlElement("FinInstnId")>
    Public Property FinInstnId As FinancialInstitutionIdentificationSepa3
End Class

<Serializable(), XmlType("FinancialInstitutionIdentificationSEPA3", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Class FinancialInstitutionIdentificationSepa3
    <XmlElement("BIC")>
    Public Property Bic As String
End Class

<Serializable(), XmlType("ChargeBearerTypeSEPACode", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Enum ChargeBearerTypeSepaCode
    ''' <summary>
    ''' No XmlEnum, so the member name SLEV is the written code; renaming the member changes the
    ''' output.
    ''' </summary>
    SLEV
End Enum

<Serializable(), XmlType("DocumentType3CodeSEPA", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Enum DocumentType3CodeSepa
    ''' <summary>
    ''' Written by member name as SCOR.
    ''' </summary>
    SCOR
End Enum

<Serializable(), XmlType("MandateRelatedInformationSDD", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Class MandateRelatedInformationSdd
    <XmlElement("MndtId")>
    Public Property MndtId As String
    ''' <summary>
    ''' Only the date of signature is written, without a time.
    ''' </summary>
    <XmlElement("DtOfSgntr", DataType:="date")>
    Public Property DtOfSgntr As Date
    <XmlElement("AmdmntInd")>
    Public Property AmdmntInd As Boolean
    ''' <summary>
    ''' AmdmntInd is written only while this is True, so a caller marking an amendment must set both
    ''' properties.
    ''' </summary>
    <XmlIgnore()>
    Public Property AmdmntIndSpecified As Boolean
End Class

<Serializable(), XmlType("PartyIdentificationSEPA2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Class PartyIdentificationSepa2
    <XmlElement("Nm")>
    Public Property Nm As String
End Class

''' <summary>
''' No members: an assigned instance serializes as an empty element, while Nothing writes nothing;
''' PurposeSepa below behaves the same way.
''' </summary>
<Serializable(), XmlType("PartySEPA2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Class PartySepa2
End Class

<Serializable(), XmlType("PurposeSEPA", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Class PurposeSepa
End Class

<Serializable(), XmlType("RemittanceInformationSEPA1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Class RemittanceInformationSepa1Choice
    ''' <summary>
    ''' One string, so at most one Ustrd element.
    ''' </summary>
    <XmlElement("Ustrd")>
    Public Property Ustrd As String
End Class

<Serializable(), XmlType("PaymentMethod2Code", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Enum PaymentMethod2Code
    ''' <summary>
    ''' XmlEnum makes the Dd member write as DD.
    ''' </summary>
    <XmlEnum("DD")> Dd
End Enum

<Serializable(), XmlType("SequenceType1Code", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")>
Public Enum SequenceType1Code
    ''' <summary>
    ''' Written as RCUR through XmlEnum, not as the member name Rcur.
    ''' </summary>
    <XmlEnum("RCUR")> Rcur
End Enum
End Namespace
