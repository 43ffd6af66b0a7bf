' The direct debit message is a tree from Document through the group header to payment
' instructions, each holding the creditor side and an array of direct debit transactions with
' debtor, amount, mandate and remittance data. The caller fills every value; XmlSerializer writes
' the tree and drops null reference members. Several code enums have a single member, so wherever
' a value-type member of such an enum is written it carries that code even if never assigned.
Imports System.Xml.Serialization

' pain.008.001.02 in its GBIC 3 form (SEPA direct debit) as the invoice journal's SEPA export builds it; only the
' elements that export fills, in the schema's order.
Namespace pain_008_001_02_GBIC_3
<Serializable(), XmlRoot("Document", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02", IsNullable:=False)>
Public Class Document
    Public Property CstmrDrctDbtInitn As CustomerDirectDebitInitiationV02
End Class

<Serializable()>
Public Class CustomerDirectDebitInitiationV02
    Public Property GrpHdr As GroupHeaderSDD
    <XmlElement("PmtInf")> Public Property PmtInf As PaymentInstructionInformationSDD()
End Class

<Serializable()>
Public Class GroupHeaderSDD
    Public Property MsgId As String
    ''' <summary>
    ''' CreDtTm is a Date without DataType, so it is written as xs:dateTime with the time, its
    ''' suffix set by the Date's Kind.
    ''' </summary>
    Public Property CreDtTm As Date
    Public Property NbOfTxs As String
    ''' <summary>
    ''' There is no Specified flag here, so CtrlSum is always written, as 0 if never set.
    ''' </summary>
    Public Property CtrlSum As Decimal
    Public Property InitgPty As PartyIdentificationSEPA1
End Class

<Serializable()>
Public Class PartyIdentificationSEPA1
    Public Property Nm As String
End Class

<Serializable()>
Public Class PaymentInstructionInformationSDD
    Public Property PmtInfId As String
    ''' <summary>
    ''' DD is the enum's only member and default, so PmtMtd always reads DD.
    ''' </summary>
    Public Property PmtMtd As PaymentMethod2Code
    Public Property NbOfTxs As String
    Public Property CtrlSum As Decimal
    Public Property PmtTpInf As PaymentTypeInformationSDD
    ''' <summary>
    ''' XmlElement without a name keeps ReqdColltnDt as the element name and only switches to the
    ''' date-only format.
    ''' </summary>
    <XmlElement(DataType:="date")> Public Property ReqdColltnDt As Date
    Public Property Cdtr As PartyIdentificationSEPA5
    Public Property CdtrAcct As CashAccountSEPA1
    Public Property CdtrAgt As BranchAndFinancialInstitutionIdentificationSEPA3
    ''' <summary>
    ''' Transactions are written as sibling DrctDbtTxInf elements under the instruction; a null
    ''' array writes none.
    ''' </summary>
    <XmlElement("DrctDbtTxInf")> Public Property DrctDbtTxInf As DirectDebitTransactionInformationSDD()
End Class

Public Enum PaymentMethod2Code
    DD
End Enum

<Serializable()>
Public Class PaymentTypeInformationSDD
    ''' <summary>
    ''' SvcLvl and LclInstrm appear only when their objects are set, but then always carry SEPA and
    ''' CORE; SeqTp is a value type, so RCUR is written even if unassigned.
    ''' </summary>
    Public Property SvcLvl As ServiceLevelSEPA
    Public Property LclInstrm As LocalInstrumentSEPA
    Public Property SeqTp As SequenceType1Code
End Class

<Serializable()>
Public Class ServiceLevelSEPA
    Public Property Cd As ServiceLevelSEPACode
End Class

Public Enum ServiceLevelSEPACode
    SEPA
End Enum

<Serializable()>
Public Class LocalInstrumentSEPA
    Public Property Cd As LocalInstrumentSEPACode
End Class

Public Enum LocalInstrumentSEPACode
    CORE
End Enum

Public Enum SequenceType1Code
    RCUR
End Enum

<Serializable()>
Public Class PartyIdentificationSEPA5
    Public Property Nm As String
End Class

''' <summary>
''' Types the creditor account; CashAccountSEPA2 has the same shape and types each debtor account.
''' </summary>
<Serializable()>
Public Class CashAccountSEPA1
    Public Property Id As AccountIdentificationSEPA
End Class

<Serializable()>
Public Class CashAccountSEPA2
    Public Property Id As AccountIdentificationSEPA
End Class

<Serializable()>
Public Class AccountIdentificationSEPA
    Public Property IBAN As String
End Class

''' <summary>
''' Used for both the creditor agent of the instruction and the debtor agent of each transaction.
''' </summary>
<Serializable()>
Public Class BranchAndFinancialInstitutionIdentificationSEPA3
    Public Property FinInstnId As FinancialInstitutionIdentificationSEPA3
End Class

<Serializable()>
Public Class FinancialInstitutionIdentificationSEPA3
    ''' <summary>
    ''' Item is written as BIC.
    ''' </summary>
    <XmlElement("BIC")> Public Property Item As String
End Class

<Serializable()>
Public Class DirectDebitTransactionInformationSDD
    Public Property PmtId As PaymentIdentificationSEPA
    ''' <summary>
    ''' InstdAmt sits directly in the transaction, without the Amt wrapper the credit transfer
    ''' classes use.
    ''' </summary>
    Public Property InstdAmt As ActiveOrHistoricCurrencyAndAmountSEPA
    Public Property DrctDbtTx As DirectDebitTransactionSDD
    Public Property DbtrAgt As BranchAndFinancialInstitutionIdentificationSEPA3
    Public Property Dbtr As PartyIdentificationSEPA2
    Public Property DbtrAcct As CashAccountSEPA2
    Public Property RmtInf As RemittanceInformationSEPA1Choice
End Class

<Serializable()>
Public Class PaymentIdentificationSEPA
    Public Property EndToEndId As String
End Class

<Serializable()>
Public Class ActiveOrHistoricCurrencyAndAmountSEPA
    ''' <summary>
    ''' Single-member enum, so the currency attribute always reads EUR.
    ''' </summary>
    <XmlAttribute()> Public Property Ccy As ActiveOrHistoricCurrencyCodeEUR
    <XmlText()> Public Property Value As Decimal
End Class

Public Enum ActiveOrHistoricCurrencyCodeEUR
    EUR
End Enum

<Serializable()>
Public Class DirectDebitTransactionSDD
    Public Property MndtRltdInf As MandateRelatedInformationSDD
    ''' <summary>
    ''' CdtrSchmeId nests Id, PrvtId and Othr down to the identifier string and a SchmeNm whose
    ''' Prtry is always SEPA once set.
    ''' </summary>
    Public Property CdtrSchmeId As PartyIdentificationSEPA3
End Class

<Serializable()>
Public Class MandateRelatedInformationSDD
    Public Property MndtId As String
    ''' <summary>
    ''' DtOfSgntr is written date-only; this mandate type has no amendment indicator.
    ''' </summary>
    <XmlElement(DataType:="date")> Public Property DtOfSgntr As Date
End Class

<Serializable()>
Public Class PartyIdentificationSEPA3
    Public Property Id As PartySEPA2
End Class

<Serializable()>
Public Class PartySEPA2
    Public Property PrvtId As PersonIdentificationSEPA2
End Class

<Serializable()>
Public Class PersonIdentificationSEPA2
    Public Property Othr As RestrictedPersonIdentificationSEPA
End Class

<Serializable()>
Public Class RestrictedPersonIdentificationSEPA
    Public Property Id As String
    Public Property SchmeNm As RestrictedPersonIdentificationSchemeNameSEPA
End Class

<Serializable()>
Public Class RestrictedPersonIdentificationSchemeNameSEPA
    Public Property Prtry As IdentificationSchemeNameSEPA
End Class

''' <summary>
''' Written by member name, so Prtry reads SEPA.
''' </summary>
Public Enum IdentificationSchemeNameSEPA
    SEPA
End Enum

<Serializable()>
Public Class PartyIdentificationSEPA2
    Public Property Nm As String
End Class

<Serializable()>
Public Class RemittanceInformationSEPA1Choice
    ''' <summary>
    ''' The property is Item, but the element written is Ustrd, holding one string.
    ''' </summary>
    <XmlElement("Ustrd")> Public Property Item As String
End Class
End Namespace
