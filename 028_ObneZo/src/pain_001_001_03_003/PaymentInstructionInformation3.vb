' Models one payment-information block: the debtor side, the execution date and its
' credit-transfer transactions. XmlSerializer reads and writes it, while DataAnnotations
' validators check it separately. Optional value-type elements are written only when their paired
' Specified flag is True.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations

Namespace pain_001_001_03_003

    ''' <summary>
    ''' XmlInclude lets the serializer recognise AtPaymentInstructionInformation3 wherever this type
    ''' is declared.
    ''' </summary>
    <Serializable>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("PaymentInstructionInformation3", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:003")>
    <DesignerCategory("code")>
    <DebuggerStepThrough()>
    <XmlInclude(GetType(AtPaymentInstructionInformation3))>
    Public Class PaymentInstructionInformation3

        <XmlIgnore()>
        Private _cdtTrfTxInf As ObjectModel.Collection(Of CreditTransferTransactionInformation10)

        ''' <summary>
        ''' These length limits apply only when a validator runs; the serializer writes any string
        ''' unchanged, including one of 36 characters.
        ''' </summary>
        <MinLength(1)>
        <MaxLength(35)>
        <DataAnnotations.Required(AllowEmptyStrings:=True)>
        <XmlElement("PmtInfId")>
        Public Property PmtInfId As String

        <DataAnnotations.Required(AllowEmptyStrings:=True)>
        <XmlElement("PmtMtd")>
        Public Property PmtMtd As PaymentMethod3Code

        <XmlElement("BtchBookg")>
        Public Property BtchBookg As Boolean

        ''' <summary>
        ''' The serializer writes BtchBookg only when this is True, and sets it to True when the
        ''' element is read.
        ''' </summary>
        <XmlIgnore()>
        Public Property BtchBookgSpecified As Boolean

        ''' <summary>
        ''' The value is kept as text, so "12" passes validation and "1.2" fails.
        ''' </summary>
        <RegularExpression("[0-9]{1,15}")>
        <XmlElement("NbOfTxs")>
        Public Property NbOfTxs As String

        <XmlElement("CtrlSum")>
        Public Property CtrlSum As Decimal

        <XmlIgnore()>
        Public Property CtrlSumSpecified As Boolean

        <XmlElement("PmtTpInf")>
        Public Property PmtTpInf As PaymentTypeInformation19

        ''' <summary>
        ''' DataType date writes only the calendar part. A Date is never Nothing, so Required always
        ''' passes.
        ''' </summary>
        <DataAnnotations.Required(AllowEmptyStrings:=True)>
        <XmlElement("ReqdExctnDt", DataType:="date")>
        Public Property ReqdExctnDt As Date

        <XmlElement("PoolgAdjstmntDt", DataType:="date")>
        Public Property PoolgAdjstmntDt As Date

        <XmlIgnore()>
        Public Property PoolgAdjstmntDtSpecified As Boolean

        <DataAnnotations.Required(AllowEmptyStrings:=True)>
        <XmlElement("Dbtr")>
        Public Property Dbtr As PartyIdentification32

        <DataAnnotations.Required(AllowEmptyStrings:=True)>
        <XmlElement("DbtrAcct")>
        Public Property DbtrAcct As CashAccount16

        <DataAnnotations.Required(AllowEmptyStrings:=True)>
        <XmlElement("DbtrAgt")>
        Public Property DbtrAgt As BranchAndFinancialInstitutionIdentification4

        <XmlElement("DbtrAgtAcct")>
        Public Property DbtrAgtAcct As CashAccount16

        <XmlElement("UltmtDbtr")>
        Public Property UltmtDbtr As PartyIdentification32

        <XmlElement("ChrgBr")>
        Public Property ChrgBr As ChargeBearerType1Code

        <XmlIgnore()>
        Public Property ChrgBrSpecified As Boolean

        <XmlElement("ChrgsAcct")>
        Public Property ChrgsAcct As CashAccount16

        <XmlElement("ChrgsAcctAgt")>
        Public Property ChrgsAcctAgt As BranchAndFinancialInstitutionIdentification4

        ''' <summary>
        ''' Each item becomes its own repeated CdtTrfTxInf element, with no wrapper element.
        ''' </summary>
        <DataAnnotations.Required(AllowEmptyStrings:=True)>
        <XmlElement("CdtTrfTxInf")>
        Public Property CdtTrfTxInf As ObjectModel.Collection(Of CreditTransferTransactionInformation10)
            Get
                Return _cdtTrfTxInf
            End Get
            Private Set(value As ObjectModel.Collection(Of CreditTransferTransactionInformation10))
                _cdtTrfTxInf = value
            End Set
        End Property

        Public Sub New()
            ' Created here so the serializer adds parsed items through the getter, and callers can
            ' Add items without checking for Nothing.
            _cdtTrfTxInf = New ObjectModel.Collection(Of CreditTransferTransactionInformation10)()
        End Sub

    End Class

End Namespace
