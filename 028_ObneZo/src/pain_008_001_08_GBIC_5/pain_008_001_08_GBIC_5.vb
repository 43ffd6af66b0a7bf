' Classes that XmlSerializer maps onto a pain.008.001.08 direct debit document. Document_SDD is
' the root and holds one initiation, which holds a group header and repeated payment instructions;
' each instruction repeats its transaction entries. Element names come from the property names
' unless an XmlElement attribute renames them. Several optional value fields are paired with a
' Specified flag, and the caller must set that flag to True or the serializer leaves the element
' out.
Imports System.Xml.Serialization

' pain.008.001.08 in its GBIC 5 form (direct debit) as the invoice journal's SEPA export builds
' it; only the elements that export fills, in the schema's order.
Namespace pain_008_001_08_GBIC_5
<Serializable(), XmlRoot("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08", IsNullable:=False)>
Public Class Document_SDD
    Public Property CstmrDrctDbtInitn As CustomerDirectDebitInitiationV08
End Class

<Serializable()>
Public Class CustomerDirectDebitInitiationV08
    Public Property GrpHdr As GroupHeader83
    <XmlElement("PmtInf")> Public Property PmtInf As PaymentInstruction29()
End Class

<Serializable()>
Public Class GroupHeader83
    Public Property MsgId As String
    ''' <summary>
    ''' No DataType is given, so the full date and time is written as an xsd:dateTime, unlike the
    ''' date-only fields below.
    ''' </summary>
    Public Property CreDtTm As Date
    Public Property NbOfTxs As String
    Public Property CtrlSum As Decimal
    ''' <summary>
    ''' XmlSerializer writes CtrlSum only when this flag is True; left False, the sum is dropped
    ''' even if it holds a value.
    ''' </summary>
    <XmlIgnore()> Public Property CtrlSumSpecified As Boolean
    Public Property InitgPty As PartyIdentification135
End Class

<Serializable()>
Public Class PaymentInstruction29
    Public Property PmtInfId As String
    Public Property PmtMtd As PaymentMethod2Code
    Public Property NbOfTxs As String
    Public Property CtrlSum As Decimal
    <XmlIgnore()> Public Property CtrlSumSpecified As Boolean
    Public Property PmtTpInf As PaymentTypeInformation29
    ''' <summary>
    ''' DataType date writes only the calendar day, so any time part of the Date is not written.
    ''' </summary>
    <XmlElement(DataType:="date")> Public Property ReqdColltnDt As Date
    Public Property Cdtr As PartyIdentification135
    Public Property CdtrAcct As CashAccount38
    Public Property CdtrAgt As BranchAndFinancialInstitutionIdentification6
    ''' <summary>
    ''' XmlElement on an array writes one DrctDbtTxInf element per entry with no wrapper around
    ''' them; an empty or Nothing array writes none.
    ''' </summary>
    <XmlElement("DrctDbtTxInf")> Public Property DrctDbtTxInf As DirectDebitTransactionInformation23()
End Class

Public Enum PaymentMethod2Code
    DD
End Enum

<Serializable()>
Public Class PaymentTypeInformation29
    ''' <summary>
    ''' Each array entry becomes its own SvcLvl element, and each entry writes its code as Cd.
    ''' </summary>
    <XmlElement("SvcLvl")> Public Property SvcLvl As ServiceLevel8Choice()
    Public Property LclInstrm As LocalInstrument2Choice
    Public Property SeqTp As SequenceType3Code
    ''' <summary>
    ''' SeqTp is written only when this is True; its enum has one member, so the element, when
    ''' written, reads RCUR.
    ''' </summary>
    <XmlIgnore()> Public Property SeqTpSpecified As Boolean
End Class

<Serializable()>
Public Class ServiceLevel8Choice
    <XmlElement("Cd")> Public Property Item As String
End Class

<Serializable()>
Public Class LocalInstrument2Choice
    <XmlElement("Cd")> Public Property Item As String
End Class

Public Enum SequenceType3Code
    RCUR
End Enum

<Serializable()>
Public Class DirectDebitTransactionInformation23
    Public Property PmtId As PaymentIdentification6
    Public Property InstdAmt As ActiveOrHistoricCurrencyAndAmount
    Public Property DrctDbtTx As DirectDebitTransaction10
    Public Property DbtrAgt As BranchAndFinancialInstitutionIdentification6
    Public Property Dbtr As PartyIdentification135
    Public Property DbtrAcct As CashAccount38
    Public Property RmtInf As RemittanceInformation16
End Class

<Serializable()>
Public Class PaymentIdentification6
    Public Property EndToEndId As String
End Class

<Serializable()>
Public Class ActiveOrHistoricCurrencyAndAmount
    <XmlAttribute()> Public Property Ccy As String
    ''' <summary>
    ''' Ccy becomes an attribute and Value the element text, so Ccy EUR with 12.50 writes an
    ''' InstdAmt element with Ccy="EUR" and the text 12.50.
    ''' </summary>
    <XmlText()> Public Property Value As Decimal
End Class

<Serializable()>
Public Class DirectDebitTransaction10
    Public Property MndtRltdInf As MandateRelatedInformation14
    Public Property CdtrSchmeId As PartyIdentification135
End Class

<Serializable()>
Public Class MandateRelatedInformation14
    Public Property MndtId As String
    <XmlElement(DataType:="date")> Public Property DtOfSgntr As Date
    ''' <summary>
    ''' The signature date is left out unless this flag is set to True.
    ''' </summary>
    <XmlIgnore()> Public Property DtOfSgntrSpecified As Boolean
End Class

<Serializable()>
Public Class PartyIdentification135
    Public Property Nm As String
    Public Property Id As Party38Choice
End Class

<Serializable()>
Public Class Party38Choice
    ''' <summary>
    ''' The object assigned here is written as PrvtId only when it is a PersonIdentification13, the
    ''' one type mapped to this element.
    ''' </summary>
    <XmlElement("PrvtId", GetType(PersonIdentification13))> Public Property Item As Object
End Class

<Serializable()>
Public Class PersonIdentification13
    <XmlElement("Othr")> Public Property Othr As GenericPersonIdentification1()
End Class

<Serializable()>
Public Class GenericPersonIdentification1
    Public Property Id As String
    Public Property SchmeNm As PersonIdentificationSchemeName1Choice
End Class

<Serializable()>
Public Class PersonIdentificationSchemeName1Choice
    ''' <summary>
    ''' The element name is taken from ItemElementName; its only enum member is Prtry, so the text
    ''' is written as a Prtry element.
    ''' </summary>
    <XmlElement("Prtry"), XmlChoiceIdentifier("ItemElementName")> Public Property Item As String
    <XmlIgnore()> Public Property ItemElementName As ItemChoiceType1
End Class

<XmlType(IncludeInSchema:=False)>
Public Enum ItemChoiceType1
    Prtry
End Enum

<Serializable()>
Public Class CashAccount38
    Public Property Id As AccountIdentification4Choice
End Class

<Serializable()>
Public Class AccountIdentification4Choice
    <XmlElement("IBAN")> Public Property Item As String
End Class

<Serializable()>
Public Class BranchAndFinancialInstitutionIdentification6
    Public Property FinInstnId As FinancialInstitutionIdentification18
End Class

<Serializable()>
Public Class FinancialInstitutionIdentification18
    <XmlElement("BICFI")> Public Property Item As String
End Class

<Serializable()>
Public Class RemittanceInformation16
    <XmlElement("Ustrd")> Public Property Ustrd As String()
End Class
End Namespace
