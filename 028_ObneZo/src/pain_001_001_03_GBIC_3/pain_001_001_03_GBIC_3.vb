' Classes form a tree that XmlSerializer walks from Document down: the group header, then an array
' of payment instructions, each holding the debtor side and an array of credit transfer
' transactions with creditor, amount and remittance text. Nothing here computes a value, so the
' caller must fill every property, counts and control sums included, before serializing. A null
' reference member or a null array writes no element. Value-type members such as PmtMtd, the
' execution date and CtrlSum are always written unless a matching Specified flag says otherwise.
Imports System.Xml.Serialization

' pain.001.001.03 in its GBIC 3 form (credit transfer) as the invoice journal's SEPA export builds it; only the
' elements that export fills, in the schema's order.
Namespace pain_001_001_03_GBIC_3
<Serializable(), XmlRoot("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.03", IsNullable:=False)>
Public Class Document
    Public Property CstmrCdtTrfInitn As CustomerCreditTransferInitiationV03
End Class

<Serializable()>
Public Class CustomerCreditTransferInitiationV03
    Public Property GrpHdr As GroupHeader32
    ''' <summary>
    ''' XmlElement on the array writes each instruction as a sibling PmtInf element directly under
    ''' the initiation, with no wrapping element; CdtTrfTxInf below works the same way.
    ''' </summary>
    <XmlElement("PmtInf")> Public Property PmtInf As PaymentInstructionInformation3()
End Class

<Serializable()>
Public Class GroupHeader32
    Public Property MsgId As String
    ''' <summary>
    ''' CreDtTm and NbOfTxs are strings, so the caller must supply an already formatted timestamp
    ''' and count; the serializer copies that text as given.
    ''' </summary>
    Public Property CreDtTm As String
    Public Property NbOfTxs As String
    Public Property CtrlSum As Decimal
    ''' <summary>
    ''' XmlSerializer writes CtrlSum only when this flag is True, and XmlIgnore keeps the flag
    ''' itself out of the XML; left at False, a set sum is silently omitted.
    ''' </summary>
    <XmlIgnore()> Public Property CtrlSumSpecified As Boolean
    Public Property InitgPty As PartyIdentification32
End Class

<Serializable()>
Public Class PaymentInstructionInformation3
    Public Property PmtInfId As String
    ''' <summary>
    ''' PaymentMethod3Code here is the enum in this namespace, whose only member TRF is also its
    ''' default, so PmtMtd is always written as TRF even when never assigned.
    ''' </summary>
    Public Property PmtMtd As PaymentMethod3Code
    Public Property NbOfTxs As String
    Public Property CtrlSum As Decimal
    <XmlIgnore()> Public Property CtrlSumSpecified As Boolean
    ''' <summary>
    ''' DataType date writes only the calendar part of the Date; any time component is dropped.
    ''' </summary>
    <XmlElement("ReqdExctnDt", DataType:="date")> Public Property ReqdExctnDt As Date
    Public Property Dbtr As PartyIdentification32
    Public Property DbtrAcct As CashAccount16
    Public Property DbtrAgt As BranchAndFinancialInstitutionIdentification4
    <XmlElement("CdtTrfTxInf")> Public Property CdtTrfTxInf As CreditTransferTransactionInformation10()
End Class

Public Enum PaymentMethod3Code
    TRF
End Enum

<Serializable()>
Public Class CreditTransferTransactionInformation10
    Public Property PmtId As PaymentIdentification1
    Public Property Amt As AmountType3Choice
    Public Property CdtrAgt As BranchAndFinancialInstitutionIdentification4
    Public Property Cdtr As PartyIdentification32
    Public Property CdtrAcct As CashAccount16
    Public Property RmtInf As RemittanceInformation5
End Class

<Serializable()>
Public Class PaymentIdentification1
    Public Property EndToEndId As String
End Class

<Serializable()>
Public Class AmountType3Choice
    ''' <summary>
    ''' Item is typed Object to model the schema choice; only an ActiveOrHistoricCurrencyAndAmount
    ''' instance has an element mapped, written as InstdAmt, and the serializer rejects any other
    ''' type placed here.
    ''' </summary>
    <XmlElement("InstdAmt", GetType(ActiveOrHistoricCurrencyAndAmount))> Public Property Item As Object
End Class

<Serializable()>
Public Class ActiveOrHistoricCurrencyAndAmount
    <XmlAttribute()> Public Property Ccy As String
    ''' <summary>
    ''' Ccy becomes an attribute of InstdAmt and Value its text, written in invariant form with the
    ''' decimal's own scale, so a Value of 12.50D gives the text 12.50 with a period whatever the
    ''' local culture.
    ''' </summary>
    <XmlText()> Public Property Value As Decimal
End Class

<Serializable()>
Public Class PartyIdentification32
    Public Property Nm As String
End Class

<Serializable()>
Public Class CashAccount16
    Public Property Id As AccountIdentification4Choice
End Class

<Serializable()>
Public Class AccountIdentification4Choice
    <XmlElement("IBAN")> Public Property Item As String
End Class

<Serializable()>
Public Class BranchAndFinancialInstitutionIdentification4
    Public Property FinInstnId As FinancialInstitutionIdentification7
End Class

<Serializable()>
Public Class FinancialInstitutionIdentification7
    ''' <summary>
    ''' The property is called Item, but the element written is BIC.
    ''' </summary>
    <XmlElement("BIC")> Public Property Item As String
End Class

<Serializable()>
Public Class RemittanceInformation5
    ''' <summary>
    ''' Each string becomes its own Ustrd element in array order; a null array leaves RmtInf as an
    ''' empty element.
    ''' </summary>
    <XmlElement("Ustrd")> Public Property Ustrd As String()
End Class
End Namespace
