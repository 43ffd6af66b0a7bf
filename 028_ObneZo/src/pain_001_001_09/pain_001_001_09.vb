' Classes nest Document, group header, payment instructions and transactions, and XmlSerializer
' writes them in that order from a Document the caller has filled completely. Counts and control
' sums are not derived here, and null reference members are left out. Unlike the pain.001.001.03
' classes in this project, the creation time is a real Date and the execution date sits inside a
' Dt choice element.
Imports System.Xml.Serialization

' pain.001.001.09 (credit transfer) as the invoice journal's SEPA export builds it; only the
' elements that export fills, in the schema's order.
Namespace pain_001_001_09
<Serializable(), XmlRoot("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.001.09", IsNullable:=False)>
Public Class Document
    Public Property CstmrCdtTrfInitn As CustomerCreditTransferInitiationV09
End Class

<Serializable()>
Public Class CustomerCreditTransferInitiationV09
    Public Property GrpHdr As GroupHeader85
    <XmlElement("PmtInf")> Public Property PmtInf As PaymentInstruction30()
End Class

<Serializable()>
Public Class GroupHeader85
    Public Property MsgId As String
    ''' <summary>
    ''' As a Date without DataType, CreDtTm is written as xs:dateTime including the time, and the
    ''' Date's Kind decides whether an offset, a Z or nothing follows it.
    ''' </summary>
    Public Property CreDtTm As Date
    Public Property NbOfTxs As String
    Public Property CtrlSum As Decimal
    ''' <summary>
    ''' CtrlSum appears only when this flag is True; it is excluded from the XML itself and defaults
    ''' to False.
    ''' </summary>
    <XmlIgnore()> Public Property CtrlSumSpecified As Boolean
    Public Property InitgPty As PartyIdentification135
End Class

<Serializable()>
Public Class PaymentInstruction30
    Public Property PmtInfId As String
    ''' <summary>
    ''' TRF is the enum's only member and default, so PmtMtd is written as TRF even if never set.
    ''' </summary>
    Public Property PmtMtd As PaymentMethod3Code
    Public Property NbOfTxs As String
    Public Property CtrlSum As Decimal
    <XmlIgnore()> Public Property CtrlSumSpecified As Boolean
    ''' <summary>
    ''' ReqdExctnDt is a wrapper object; leaving it Nothing drops the execution date entirely, while
    ''' setting it writes a nested Dt element.
    ''' </summary>
    Public Property ReqdExctnDt As DateAndDateTime2Choice
    Public Property Dbtr As PartyIdentification135
    Public Property DbtrAcct As CashAccount38
    Public Property DbtrAgt As BranchAndFinancialInstitutionIdentification6
    ''' <summary>
    ''' Transactions are written as sibling CdtTrfTxInf elements with no wrapper; a null array
    ''' writes none.
    ''' </summary>
    <XmlElement("CdtTrfTxInf")> Public Property CdtTrfTxInf As CreditTransferTransaction34()
End Class

Public Enum PaymentMethod3Code
    TRF
End Enum

<Serializable()>
Public Class DateAndDateTime2Choice
    ''' <summary>
    ''' The choice's only mapped branch is Dt, written date-only without a time.
    ''' </summary>
    <XmlElement("Dt", DataType:="date")> Public Property Item As Date
End Class

<Serializable()>
Public Class CreditTransferTransaction34
    Public Property PmtId As PaymentIdentification6
    Public Property Amt As AmountType4Choice
    Public Property CdtrAgt As BranchAndFinancialInstitutionIdentification6
    Public Property Cdtr As PartyIdentification135
    Public Property CdtrAcct As CashAccount38
    Public Property RmtInf As RemittanceInformation16
End Class

<Serializable()>
Public Class PaymentIdentification6
    Public Property EndToEndId As String
End Class

<Serializable()>
Public Class AmountType4Choice
    ''' <summary>
    ''' Object-typed choice: only an ActiveOrHistoricCurrencyAndAmount maps to an element, InstdAmt,
    ''' so any other type fails at serialization.
    ''' </summary>
    <XmlElement("InstdAmt", GetType(ActiveOrHistoricCurrencyAndAmount))> Public Property Item As Object
End Class

<Serializable()>
Public Class ActiveOrHistoricCurrencyAndAmount
    <XmlAttribute()> Public Property Ccy As String
    ''' <summary>
    ''' Value is the element text in invariant decimal form and Ccy its attribute; the caller
    ''' chooses the currency string.
    ''' </summary>
    <XmlText()> Public Property Value As Decimal
End Class

<Serializable()>
Public Class PartyIdentification135
    Public Property Nm As String
End Class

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
    ''' <summary>
    ''' Serialized under the property's own name, BICFI, which is the agent element here rather than
    ''' BIC.
    ''' </summary>
    Public Property BICFI As String
End Class

<Serializable()>
Public Class RemittanceInformation16
    ''' <summary>
    ''' Each array entry becomes a separate Ustrd element, in order.
    ''' </summary>
    <XmlElement("Ustrd")> Public Property Ustrd As String()
End Class
End Namespace
