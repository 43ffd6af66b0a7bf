' Classes build the SEPA credit transfer tree that XmlSerializer writes from Document through the
' group header to payment instructions and their transactions. The two lists are collections
' created with their owners, so a caller adds instructions and transactions instead of allocating
' arrays. Counts, control sum and texts come from the caller; null reference members are omitted.
' Here the amount is a typed member and the remittance text a single string.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

' pain.001.002.03 (SEPA credit transfer) as the invoice journal's SEPA export builds it; only the
' elements that export fills, in the schema's order.
Namespace pain_001_002_03
<Serializable(), XmlRoot("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.001.002.03", IsNullable:=False)>
Public Class Document
    Public Property CstmrCdtTrfInitn As CustomerCreditTransferInitiationV03
End Class

<Serializable()>
Public Class CustomerCreditTransferInitiationV03
    Public Property GrpHdr As GroupHeaderSCT
    ''' <summary>
    ''' Created with the object, so callers can Add at once; each item becomes a sibling PmtInf
    ''' element, and an empty collection writes none.
    ''' </summary>
    <XmlElement("PmtInf")> Public Property PmtInf As New Collection(Of PaymentInstructionInformationSCT)
End Class

<Serializable()>
Public Class GroupHeaderSCT
    Public Property MsgId As String
    ''' <summary>
    ''' Strings, so the caller formats the timestamp and the transaction count itself.
    ''' </summary>
    Public Property CreDtTm As String
    Public Property NbOfTxs As String
    Public Property CtrlSum As Decimal
    ''' <summary>
    ''' CtrlSum is written only while this is True; at its default of False the sum is omitted.
    ''' </summary>
    <XmlIgnore()> Public Property CtrlSumSpecified As Boolean
    Public Property InitgPty As PartyIdentificationSEPA1
End Class

<Serializable()>
Public Class PaymentInstructionInformationSCT
    Public Property PmtInfId As String
    ''' <summary>
    ''' TRF is the only member and the default, so PmtMtd is always written as TRF.
    ''' </summary>
    Public Property PmtMtd As PaymentMethodSCTCode
    ''' <summary>
    ''' Cd under SvcLvl is a plain string written as given; a null PmtTpInf, SvcLvl or Cd omits that
    ''' element.
    ''' </summary>
    Public Property PmtTpInf As PaymentTypeInformationSCT1
    ''' <summary>
    ''' Only the date part is written; the time is dropped.
    ''' </summary>
    <XmlElement("ReqdExctnDt", DataType:="date")> Public Property ReqdExctnDt As Date
    Public Property Dbtr As PartyIdentificationSEPA2
    Public Property DbtrAcct As CashAccountSEPA1
    Public Property DbtrAgt As BranchAndFinancialInstitutionIdentificationSEPA3
    ''' <summary>
    ''' Pre-created like PmtInf; each transaction is a sibling CdtTrfTxInf element.
    ''' </summary>
    <XmlElement("CdtTrfTxInf")> Public Property CdtTrfTxInf As New Collection(Of CreditTransferTransactionInformationSCT)
End Class

Public Enum PaymentMethodSCTCode
    TRF
End Enum

<Serializable()>
Public Class PaymentTypeInformationSCT1
    Public Property SvcLvl As ServiceLevelSEPA
End Class

<Serializable()>
Public Class ServiceLevelSEPA
    Public Property Cd As String
End Class

<Serializable()>
Public Class CreditTransferTransactionInformationSCT
    Public Property PmtId As PaymentIdentificationSEPA
    Public Property Amt As AmountTypeSEPA
    Public Property CdtrAgt As BranchAndFinancialInstitutionIdentificationSEPA1
    Public Property Cdtr As PartyIdentificationSEPA2
    Public Property CdtrAcct As CashAccountSEPA2
    Public Property RmtInf As RemittanceInformationSEPA1Choice
End Class

<Serializable()>
Public Class PaymentIdentificationSEPA
    Public Property EndToEndId As String
End Class

<Serializable()>
Public Class AmountTypeSEPA
    ''' <summary>
    ''' A typed member instead of an Object choice, so InstdAmt always uses this class and needs no
    ''' type check at serialization.
    ''' </summary>
    Public Property InstdAmt As ActiveOrHistoricCurrencyAndAmountSEPA
End Class

<Serializable()>
Public Class ActiveOrHistoricCurrencyAndAmountSEPA
    <XmlAttribute()> Public Property Ccy As String
    ''' <summary>
    ''' Ccy is an attribute and Value the element text in invariant form, for example 99.90D giving
    ''' 99.90.
    ''' </summary>
    <XmlText()> Public Property Value As Decimal
End Class

<Serializable()>
Public Class PartyIdentificationSEPA1
    Public Property Nm As String
End Class

<Serializable()>
Public Class PartyIdentificationSEPA2
    Public Property Nm As String
End Class

<Serializable()>
Public Class CashAccountSEPA1
    Public Property Id As AccountIdentificationSEPA
End Class

''' <summary>
''' Same shape as CashAccountSEPA1; that one types the debtor account and this one the creditor
''' account.
''' </summary>
<Serializable()>
Public Class CashAccountSEPA2
    Public Property Id As AccountIdentificationSEPA
End Class

<Serializable()>
Public Class AccountIdentificationSEPA
    Public Property IBAN As String
End Class

<Serializable()>
Public Class BranchAndFinancialInstitutionIdentificationSEPA1
    Public Property FinInstnId As FinancialInstitutionIdentificationSEPA1
End Class

''' <summary>
''' The SEPA1 agent types the creditor agent and this SEPA3 one the debtor agent; both write
''' FinInstnId with a BIC.
''' </summary>
<Serializable()>
Public Class BranchAndFinancialInstitutionIdentificationSEPA3
    Public Property FinInstnId As FinancialInstitutionIdentificationSEPA3
End Class

<Serializable()>
Public Class FinancialInstitutionIdentificationSEPA1
    Public Property BIC As String
End Class

<Serializable()>
Public Class FinancialInstitutionIdentificationSEPA3
    Public Property BIC As String
End Class

<Serializable()>
Public Class RemittanceInformationSEPA1Choice
    ''' <summary>
    ''' A single string, so at most one Ustrd element is written.
    ''' </summary>
    Public Property Ustrd As String
End Class
End Namespace
