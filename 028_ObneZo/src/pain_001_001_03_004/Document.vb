' Defines an XML-serializable object model whose root, Document, carries one customer credit
' transfer initiation in the namespace ISO:pain.001.001.03:APC:STUZZA:payments:004. Most types are
' empty subclasses of types imported from pain_001_001_03_003. They add no data and only give the
' inherited shape a new XML type name in this namespace. PaymentInstructionInformation3 is a full
' class instead: it holds one payment instruction, its debtor side and a list of credit transfer
' transactions. XmlSerializer works only through the public properties, and the DataAnnotations
' attributes take effect only when a validator is run over an instance.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Imports ObneZo.pain_001_001_03_003
Namespace pain_001_001_03_004
''' <summary>
''' The XmlInclude lets XmlSerializer accept AtPaymentInstructionInformation3 wherever this type is
''' declared and write it with an xsi:type marker; without it, serializing such an instance raises
''' InvalidOperationException.
''' </summary>
<Serializable(), _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough(), _
 DesignerCategory("code"), _
 XmlType(TypeName:="PaymentInstructionInformation3", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
 XmlInclude(GetType(AtPaymentInstructionInformation3))> _
Public Class PaymentInstructionInformation3

    ''' <summary>
    ''' The constructor fills this backing store, and only this class can replace it, so CdtTrfTxInf
    ''' is non-null from construction on.
    ''' </summary>
    <XmlIgnore()> _
    Private _cdtTrfTxInf As System.Collections.ObjectModel.Collection(Of CreditTransferTransactionInformation10)

    ''' <summary>
    ''' The 1 to 35 character bound applies only under DataAnnotations validation; XmlSerializer
    ''' writes whatever string is set, and a Nothing value just omits the element.
    ''' </summary>
    <XmlElement("PmtInfId"), MinLength(1), MaxLength(35), Required(AllowEmptyStrings:=True)> _
    Public Property PmtInfId As String

    ''' <summary>
    ''' This enum element is written every time, since there is no PmtMtdSpecified flag; Required
    ''' can never fail on it because a value type is never Nothing.
    ''' </summary>
    <XmlElement("PmtMtd"), Required(AllowEmptyStrings:=True)> _
    Public Property PmtMtd As PaymentMethod3Code

    ''' <summary>
    ''' XmlSerializer writes BtchBookg only while BtchBookgSpecified is True and sets that flag when
    ''' it reads the element, so setting BtchBookg alone changes nothing in the output; CtrlSum,
    ''' PoolgAdjstmntDt and ChrgBr use the same pairing.
    ''' </summary>
    <XmlElement("BtchBookg")> _
    Public Property BtchBookg As Boolean

    ''' <summary>
    ''' This flag defaults to False, so a new instance emits no BtchBookg element until it is set.
    ''' </summary>
    <XmlIgnore()> _
    Public Property BtchBookgSpecified As Boolean

    ''' <summary>
    ''' The count is kept as text so the pattern can be checked against the whole value: "12"
    ''' passes, while "1.5", "-3" or a 16-digit count fails. Nothing here compares it with the
    ''' number of entries in CdtTrfTxInf.
    ''' </summary>
    <XmlElement("NbOfTxs"), RegularExpression("[0-9]{1,15}")> _
    Public Property NbOfTxs As String

    ''' <summary>
    ''' Decimal keeps the amount exact and keeps its scale, so 100.50 is written as 100.50. Nothing
    ''' here checks it against the transaction amounts.
    ''' </summary>
    <XmlElement("CtrlSum")> _
    Public Property CtrlSum As Decimal

    <XmlIgnore()> _
    Public Property CtrlSumSpecified As Boolean

    <XmlElement("PmtTpInf")> _
    Public Property PmtTpInf As PaymentTypeInformation19

    ''' <summary>
    ''' DataType date makes XmlSerializer write only the calendar date and drop the time of day; the
    ''' element is always present because there is no Specified flag for it.
    ''' </summary>
    <XmlElement("ReqdExctnDt", DataType:="date"), Required(AllowEmptyStrings:=True)> _
    Public Property ReqdExctnDt As Date

    ''' <summary>
    ''' This uses the same date-only format but is optional, and it is emitted only while
    ''' PoolgAdjstmntDtSpecified is True.
    ''' </summary>
    <XmlElement("PoolgAdjstmntDt", DataType:="date")> _
    Public Property PoolgAdjstmntDt As Date

    <XmlIgnore()> _
    Public Property PoolgAdjstmntDtSpecified As Boolean

    ''' <summary>
    ''' Debtor, debtor account and debtor agent are reference types, so Required does flag Nothing
    ''' here during validation; serialization alone just omits a Nothing element.
    ''' </summary>
    <XmlElement("Dbtr"), Required(AllowEmptyStrings:=True)> _
    Public Property Dbtr As PartyIdentification32

    <XmlElement("DbtrAcct"), Required(AllowEmptyStrings:=True)> _
    Public Property DbtrAcct As CashAccount16

    <XmlElement("DbtrAgt"), Required(AllowEmptyStrings:=True)> _
    Public Property DbtrAgt As BranchAndFinancialInstitutionIdentification4

    <XmlElement("DbtrAgtAcct")> _
    Public Property DbtrAgtAcct As CashAccount16

    <XmlElement("UltmtDbtr")> _
    Public Property UltmtDbtr As PartyIdentification32

    ''' <summary>
    ''' When ChrgBrSpecified is False, the current enum value is ignored on output.
    ''' </summary>
    <XmlElement("ChrgBr")> _
    Public Property ChrgBr As ChargeBearerType1Code

    <XmlIgnore()> _
    Public Property ChrgBrSpecified As Boolean

    <XmlElement("ChrgsAcct")> _
    Public Property ChrgsAcct As CashAccount16

    <XmlElement("ChrgsAcctAgt")> _
    Public Property ChrgsAcctAgt As BranchAndFinancialInstitutionIdentification4

    ''' <summary>
    ''' XmlElement on a collection writes each item as its own CdtTrfTxInf element, with no wrapper
    ''' and in collection order; an empty collection writes none. Because the setter is private,
    ''' XmlSerializer deserializes by reading the getter and calling Add on the existing collection,
    ''' and callers add transactions the same way.
    ''' </summary>
    <XmlElement("CdtTrfTxInf"), Required(AllowEmptyStrings:=True)> _
    Public Property CdtTrfTxInf As System.Collections.ObjectModel.Collection(Of CreditTransferTransactionInformation10)
        Get
            Return _cdtTrfTxInf
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of CreditTransferTransactionInformation10))
            _cdtTrfTxInf = value
        End Set
    End Property

    ''' <summary>
    ''' Creating the collection here lets both callers and XmlSerializer add to CdtTrfTxInf without
    ''' a null check.
    ''' </summary>
    Public Sub New()
        _cdtTrfTxInf = New System.Collections.ObjectModel.Collection(Of CreditTransferTransactionInformation10)()
    End Sub

End Class

''' <summary>
''' XmlRoot names the top-level element Document in the payments namespace, so an XmlSerializer
''' built for this type reads and writes whole messages starting here.
''' </summary>
<Serializable(), _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough(), _
 DesignerCategory("code"), _
 XmlType(TypeName:="Document", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
 XmlRoot("Document", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class Document
    ''' <summary>
    ''' The declared type is the derived AtCustomerCreditTransferInitiationV03, so the serializer
    ''' reads this element directly as that type and writes it without an xsi:type marker.
    ''' </summary>
    <XmlElement("CstmrCdtTrfInitn"), Required(AllowEmptyStrings:=True), Description("This version defines the restrictions based on ImplementationRecommendations of EPC and the extensions for use in Austria")> _
    Public Property CstmrCdtTrfInitn As AtCustomerCreditTransferInitiationV03
End Class

''' <summary>
''' Carries exactly the members of CustomerCreditTransferInitiationV03; only the XML type name and
''' namespace differ, which lets Document declare its child in this namespace.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_CustomerCreditTransferInitiationV03", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtCustomerCreditTransferInitiationV03
    Inherits CustomerCreditTransferInitiationV03
End Class
''' <summary>
''' This amount type has no members of its own. Where an instance sits in a property declared as the
''' base type, XmlSerializer must know this type, for example through XmlInclude or the extraTypes
''' constructor argument, or it throws InvalidOperationException.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_ActiveOrHistoricCurrencyAndAmount", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtActiveOrHistoricCurrencyAndAmount
    Inherits ActiveOrHistoricCurrencyAndAmount
End Class
''' <summary>
''' The Cdtr and Dbtr variants hold identical data inherited from AccountIdentification4Choice, yet
''' they are distinct .NET types, so neither can be assigned where the other is declared.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_AccountIdentification4Choice_Cdtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtAccountIdentification4ChoiceCdtr
    Inherits AccountIdentification4Choice
End Class
''' <summary>
''' Debtor-side counterpart of the class above, differing only in its XML type name.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_AccountIdentification4Choice_Dbtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtAccountIdentification4ChoiceDbtr
    Inherits AccountIdentification4Choice
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_AmountType3Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtAmountType3Choice
    Inherits AmountType3Choice
End Class
''' <summary>
''' Creditor-agent variant; on output its XML type name is the only thing that separates it from the
''' Dbtr variant below.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_BranchAndFinancialInstitutionIdentification4_Cdtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtBranchAndFinancialInstitutionIdentification4Cdtr
    Inherits BranchAndFinancialInstitutionIdentification4
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_BranchAndFinancialInstitutionIdentification4_Dbtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtBranchAndFinancialInstitutionIdentification4Dbtr
    Inherits BranchAndFinancialInstitutionIdentification4
End Class
''' <summary>
''' Account data is inherited unchanged from CashAccount16; the Cdtr and Dbtr subclasses let a side
''' be fixed by type.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_CashAccount16_Cdtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtCashAccount16Cdtr
    Inherits CashAccount16
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_CashAccount16_Dbtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtCashAccount16Dbtr
    Inherits CashAccount16
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_CategoryPurpose1Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtCategoryPurpose1Choice
    Inherits CategoryPurpose1Choice
End Class
''' <summary>
''' Same base as AtCategoryPurpose1Choice, but a separate XML type name, so batch-level and
''' transaction-level category purposes can be told apart by type.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_CategoryPurpose1Choice_Batch", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtCategoryPurpose1ChoiceBatch
    Inherits CategoryPurpose1Choice
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_CreditorReferenceInformation2", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtCreditorReferenceInformation2
    Inherits CreditorReferenceInformation2
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_CreditorReferenceType1Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtCreditorReferenceType1Choice
    Inherits CreditorReferenceType1Choice
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_CreditorReferenceType2", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtCreditorReferenceType2
    Inherits CreditorReferenceType2
End Class
''' <summary>
''' An instance can be added to CdtTrfTxInf because that collection's element type is its base,
''' provided the serializer is told about this derived type.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_CreditTransferTransactionInformation10", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtCreditTransferTransactionInformation10
    Inherits CreditTransferTransactionInformation10
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_DateAndPlaceOfBirth", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtDateAndPlaceOfBirth
    Inherits DateAndPlaceOfBirth
End Class
''' <summary>
''' The CdtrAgt and DbtrAgt variants of FinancialInstitutionIdentification7 share every member and
''' differ only in type name.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_FinancialInstitutionIdentification7_CdtrAgt", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtFinancialInstitutionIdentification7CdtrAgt
    Inherits FinancialInstitutionIdentification7
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_FinancialInstitutionIdentification7_DbtrAgt", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtFinancialInstitutionIdentification7DbtrAgt
    Inherits FinancialInstitutionIdentification7
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_GenericFinancialIdentification1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtGenericFinancialIdentification1
    Inherits GenericFinancialIdentification1
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_GenericOrganisationIdentification1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtGenericOrganisationIdentification1
    Inherits GenericOrganisationIdentification1
End Class
''' <summary>
''' Three subclasses of GenericOrganisationIdentification1 exist here, plain, Dbtr and InitgPty,
''' each distinguishable only by XML type name.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_GenericOrganisationIdentification1_Dbtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtGenericOrganisationIdentification1Dbtr
    Inherits GenericOrganisationIdentification1
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_GenericOrganisationIdentification1_InitgPty", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtGenericOrganisationIdentification1InitgPty
    Inherits GenericOrganisationIdentification1
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_GenericPersonIdentification1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtGenericPersonIdentification1
    Inherits GenericPersonIdentification1
End Class
''' <summary>
''' Group header type for this namespace; all of its fields come from GroupHeader32.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_GroupHeader32", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtGroupHeader32
    Inherits GroupHeader32
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_LocalInstrument2Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtLocalInstrument2Choice
    Inherits LocalInstrument2Choice
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_OrganisationIdentification4", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtOrganisationIdentification4
    Inherits OrganisationIdentification4
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_OrganisationIdentification4_Dbtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtOrganisationIdentification4Dbtr
    Inherits OrganisationIdentification4
End Class
''' <summary>
''' Initiating-party variant, parallel to the InitgPty subclasses of
''' GenericOrganisationIdentification1 and OrganisationIdentificationSchemeName1Choice.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_OrganisationIdentification4_InitgPty", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtOrganisationIdentification4InitgPty
    Inherits OrganisationIdentification4
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_OrganisationIdentificationSchemeName1Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtOrganisationIdentificationSchemeName1Choice
    Inherits OrganisationIdentificationSchemeName1Choice
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_OrganisationIdentificationSchemeName1Choice_InitgPty", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtOrganisationIdentificationSchemeName1ChoiceInitgPty
    Inherits OrganisationIdentificationSchemeName1Choice
End Class
''' <summary>
''' Three Party6Choice subclasses follow, plain, Dbtr and InitgPty, all with identical inherited
''' members.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_Party6Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtParty6Choice
    Inherits Party6Choice
End Class
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_Party6Choice_Dbtr", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtParty6ChoiceDbtr
    Inherits Party6Choice
End Class
''' <summary>
''' Last of the renamed types; like the others, it serializes the inherited elements under its own
''' type name in this namespace.
''' </summary>
<Serializable, _
 GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
 DebuggerStepThrough, _
 DesignerCategory("code"), _
 XmlType(TypeName:="AT_Party6Choice_InitgPty", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004")> _
Public Class AtParty6ChoiceInitgPty
    Inherits Party6Choice
End Class

End Namespace
