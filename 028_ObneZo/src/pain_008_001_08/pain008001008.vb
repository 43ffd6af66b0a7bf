' Maps the payment-information block of a pain.008.001.08 direct-debit initiation onto classes
' that XmlSerializer reads and writes in the urn:iso:std:iso:20022:tech:xsd:pain.008.001.08
' namespace. PaymentInstruction29 holds one instruction and owns a list of
' DirectDebitTransactionInformation23 entries, each identified by a PaymentIdentification6.
' PaymentTypeInformation29 can appear at both levels, and its ServiceLevel8Choice and
' LocalInstrument2Choice members carry either a code or a proprietary string. Optional value-type
' elements are paired with an ignored XxxSpecified Boolean, which XmlSerializer consults on write
' and sets on read, while optional collections report Specified only when they have items. The
' DataAnnotations length, pattern and Required rules are not applied by serialization; they take
' effect only when a caller runs a validator over the objects.
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Imports ObneZo.pain_001_001_03_003
Namespace pain_008_001_08
''' <summary>
''' One payment instruction: creditor-side data shared by its transactions, plus the DrctDbtTxInf
''' list. Nothing here derives NbOfTxs or CtrlSum from that list, so the caller keeps them in step.
''' For example, three transactions of 10.00, 20.00 and 5.50 need NbOfTxs "3" and CtrlSum 35.50 with
''' CtrlSumSpecified True.
''' </summary>
<System.Serializable(),
 System.Diagnostics.DebuggerStepThrough(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("PaymentInstruction29", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Class PaymentInstruction29
    ''' <summary>
    ''' Length 1 to 35 when validated. MinLength and MaxLength pass on Nothing, and Required with
    ''' AllowEmptyStrings True fails only on Nothing, so an empty string passes Required but fails
    ''' MinLength(1).
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
                                                       System.Xml.Serialization.XmlElementAttribute("PmtInfId")>
    Public Property PmtInfId() As String
        Get
            Return Me._PmtInfId
        End Get
        Set
            Me._PmtInfId = Value
        End Set
    End Property

    Private _PmtInfId As String

    ''' <summary>
    ''' Enum with no Specified companion, so it is always written, and an unassigned instance emits
    ''' the enum's zero-valued member. Required can never fail on a value type.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("PmtMtd")>
    Public Property PmtMtd() As PaymentMethod2Code
        Get
            Return Me._PmtMtd
        End Get
        Set
            Me._PmtMtd = Value
        End Set
    End Property

    Private _PmtMtd As PaymentMethod2Code

    ''' <summary>
    ''' Written only when BtchBookgSpecified is True. Without the flag, a False value cannot be told
    ''' apart from absence, and reading a document that lacks the element leaves both False.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BtchBookg")>
    Public Property BtchBookg() As Boolean
        Get
            Return Me._BtchBookg
        End Get
        Set
            Me._BtchBookg = Value
        End Set
    End Property

    Private _BtchBookg As Boolean

    ''' <summary>
    ''' Follows XmlSerializer's name-based Specified convention: it is not written as an element
    ''' itself, it gates BtchBookg on write, and it is set True when the element is read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property BtchBookgSpecified() As Boolean
        Get
            Return Me._BtchBookgSpecified
        End Get
        Set
            Me._BtchBookgSpecified = Value
        End Set
    End Property

    Private _BtchBookgSpecified As Boolean

    ''' <summary>
    ''' Kept as a string so the pattern can be checked. RegularExpressionAttribute requires the
    ''' whole value to match, so "12" passes, while "12a" and a 16-digit string fail; an empty or
    ''' Nothing value passes the pattern.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[0-9]{1,15}"),
     System.Xml.Serialization.XmlElementAttribute("NbOfTxs")>
    Public Property NbOfTxs() As String
        Get
            Return Me._NbOfTxs
        End Get
        Set
            Me._NbOfTxs = Value
        End Set
    End Property

    Private _NbOfTxs As String

    ''' <summary>
    ''' Decimal defaults to 0 and is omitted unless CtrlSumSpecified is True, so assigning 35.50
    ''' without setting the flag writes no CtrlSum element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CtrlSum")>
    Public Property CtrlSum() As Decimal
        Get
            Return Me._CtrlSum
        End Get
        Set
            Me._CtrlSum = Value
        End Set
    End Property

    Private _CtrlSum As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property CtrlSumSpecified() As Boolean
        Get
            Return Me._CtrlSumSpecified
        End Get
        Set
            Me._CtrlSumSpecified = Value
        End Set
    End Property

    Private _CtrlSumSpecified As Boolean

    ''' <summary>
    ''' Optional reference element, omitted when Nothing; each transaction has its own PmtTpInf of
    ''' the same type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PmtTpInf")>
    Public Property PmtTpInf() As PaymentTypeInformation29
        Get
            Return Me._PmtTpInf
        End Get
        Set
            Me._PmtTpInf = Value
        End Set
    End Property

    Private _PmtTpInf As PaymentTypeInformation29

    ''' <summary>
    ''' DataType date makes XmlSerializer write only the yyyy-MM-dd part, so a time of day is
    ''' dropped and reads back as midnight. Required cannot fail on a Date, and an unset value
    ''' serializes as 0001-01-01.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("ReqdColltnDt", DataType:="date")>
    Public Property ReqdColltnDt() As Date
        Get
            Return Me._ReqdColltnDt
        End Get
        Set
            Me._ReqdColltnDt = Value
        End Set
    End Property

    Private _ReqdColltnDt As Date

    ''' <summary>
    ''' Required fails only when this is Nothing. A top-level Validator call checks no attributes
    ''' inside the nested party object unless the caller validates that object separately.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("Cdtr")>
    Public Property Cdtr() As PartyIdentification135
        Get
            Return Me._Cdtr
        End Get
        Set
            Me._Cdtr = Value
        End Set
    End Property

    Private _Cdtr As PartyIdentification135

    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("CdtrAcct")>
    Public Property CdtrAcct() As CashAccount38
        Get
            Return Me._CdtrAcct
        End Get
        Set
            Me._CdtrAcct = Value
        End Set
    End Property

    Private _CdtrAcct As CashAccount38

    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("CdtrAgt")>
    Public Property CdtrAgt() As BranchAndFinancialInstitutionIdentification6
        Get
            Return Me._CdtrAgt
        End Get
        Set(value As BranchAndFinancialInstitutionIdentification6)
            Me._CdtrAgt = value
        End Set
    End Property

    Private _CdtrAgt As BranchAndFinancialInstitutionIdentification6

    <System.Xml.Serialization.XmlElementAttribute("CdtrAgtAcct")>
    Public Property CdtrAgtAcct() As CashAccount38
        Get
            Return Me._CdtrAgtAcct
        End Get
        Set(value As CashAccount38)
            Me._CdtrAgtAcct = value
        End Set
    End Property

    Private _CdtrAgtAcct As CashAccount38

    <System.Xml.Serialization.XmlElementAttribute("UltmtCdtr")>
    Public Property UltmtCdtr() As PartyIdentification135
        Get
            Return Me._UltmtCdtr
        End Get
        Set(value As PartyIdentification135)
            Me._UltmtCdtr = value
        End Set
    End Property

    Private _UltmtCdtr As PartyIdentification135

    ''' <summary>
    ''' Instruction-level charge bearer, written only when ChrgBrSpecified is True; each transaction
    ''' has its own independent ChrgBr and flag.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ChrgBr")>
    Public Property ChrgBr() As ChargeBearerType1Code
        Get
            Return Me._ChrgBr
        End Get
        Set
            Me._ChrgBr = Value
        End Set
    End Property

    Private _ChrgBr As ChargeBearerType1Code

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property ChrgBrSpecified() As Boolean
        Get
            Return Me._ChrgBrSpecified
        End Get
        Set
            Me._ChrgBrSpecified = Value
        End Set
    End Property

    Private _ChrgBrSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("ChrgsAcct")>
    Public Property ChrgsAcct() As CashAccount38
        Get
            Return Me._ChrgsAcct
        End Get
        Set(value As CashAccount38)
            Me._ChrgsAcct = value
        End Set
    End Property

    Private _ChrgsAcct As CashAccount38

    <System.Xml.Serialization.XmlElementAttribute("ChrgsAcctAgt")>
    Public Property ChrgsAcctAgt() As BranchAndFinancialInstitutionIdentification6
        Get
            Return Me._ChrgsAcctAgt
        End Get
        Set(value As BranchAndFinancialInstitutionIdentification6)
            Me._ChrgsAcctAgt = value
        End Set
    End Property

    Private _ChrgsAcctAgt As BranchAndFinancialInstitutionIdentification6

    ''' <summary>
    ''' Typed as a full party identification rather than a plain string, and omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CdtrSchmeId")>
    Public Property CdtrSchmeId() As PartyIdentification135
        Get
            Return Me._CdtrSchmeId
        End Get
        Set(value As PartyIdentification135)
            Me._CdtrSchmeId = value
        End Set
    End Property

    Private _CdtrSchmeId As PartyIdentification135

    ''' <summary>
    ''' XmlElement on a collection writes one DrctDbtTxInf element per item with no wrapper element.
    ''' The private setter keeps the list created with the object, XmlSerializer fills that same
    ''' list through the getter when reading, and callers add transactions with DrctDbtTxInf.Add.
    ''' Required passes even for an empty list, since only Nothing fails.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("DrctDbtTxInf")>
    Public Property DrctDbtTxInf() As Collection(Of DirectDebitTransactionInformation23)
        Get
            Return Me._drctDbtTxInf
        End Get
        Private Set
            Me._drctDbtTxInf = Value
        End Set
    End Property

    ''' <summary>
    ''' Created with each instance, and with no public setter, so the getter hands out a list rather
    ''' than Nothing.
    ''' </summary>
    <XmlIgnore>
    Private _drctDbtTxInf As New Collection(Of DirectDebitTransactionInformation23)()

End Class

''' <summary>
''' Payment type details used both on PaymentInstruction29 and on each
''' DirectDebitTransactionInformation23. No member carries Required, and each is omitted when
''' Nothing or when its Specified flag is False.
''' </summary>
<System.Serializable(),
 System.Diagnostics.DebuggerStepThrough(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("PaymentTypeInformation29", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Class PaymentTypeInformation29

    ''' <summary>
    ''' Gated by InstrPrtySpecified like the other optional enums; setting the value alone writes
    ''' nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InstrPrty")>
    Public Property InstrPrty() As Priority2Code
        Get
            Return Me._InstrPrty
        End Get
        Set
            Me._InstrPrty = Value
        End Set
    End Property

    Private _InstrPrty As Priority2Code

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property InstrPrtySpecified() As Boolean
        Get
            Return Me._InstrPrtySpecified
        End Get
        Set
            Me._InstrPrtySpecified = Value
        End Set
    End Property

    Private _InstrPrtySpecified As Boolean

    ''' <summary>
    ''' Repeated SvcLvl elements with no wrapper. Unlike the other lists in this code, this one has
    ''' a public setter, so a caller can replace the list, and SvcLvlSpecified then reads Count on
    ''' whichever instance was assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SvcLvl")>
    Public Property SvcLvl() As Collection(Of ServiceLevel8Choice)
        Get
            Return Me._svcLvl
        End Get
        Set(value As Collection(Of ServiceLevel8Choice))
            Me._svcLvl = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only Specified: XmlSerializer writes SvcLvl only when the list has at least one item,
    ''' so an empty list produces no element. Having no setter, it is not changed by reading.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property SvcLvlSpecified As Boolean
        Get
            Return SvcLvl.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Private _svcLvl As New Collection(Of ServiceLevel8Choice)()

    <System.Xml.Serialization.XmlElementAttribute("LclInstrm")>
    Public Property LclInstrm() As LocalInstrument2Choice
        Get
            Return Me._LclInstrm
        End Get
        Set(value As LocalInstrument2Choice)
            Me._LclInstrm = value
        End Set
    End Property

    Private _LclInstrm As LocalInstrument2Choice

    ''' <summary>
    ''' Sequence type enum, written only when SeqTpSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SeqTp")>
    Public Property SeqTp() As SequenceType3Code
        Get
            Return Me._SeqTp
        End Get
        Set
            Me._SeqTp = Value
        End Set
    End Property

    Private _SeqTp As SequenceType3Code

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property SeqTpSpecified() As Boolean
        Get
            Return Me._SeqTpSpecified
        End Get
        Set
            Me._SeqTpSpecified = Value
        End Set
    End Property

    Private _SeqTpSpecified As Boolean

    ''' <summary>
    ''' Optional choice element, omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CtgyPurp")>
    Public Property CtgyPurp() As CategoryPurpose1Choice
        Get
            Return Me._CtgyPurp
        End Get
        Set(value As CategoryPurpose1Choice)
            Me._CtgyPurp = value
        End Set
    End Property

    Private _CtgyPurp As CategoryPurpose1Choice
End Class

''' <summary>
''' Choice between a code of 1 to 4 characters and a proprietary text of 1 to 35. Nothing here makes
''' sure exactly one is set: each is written when it is not Nothing, so setting both emits both
''' elements.
''' </summary>
<System.Serializable(),
 System.Diagnostics.DebuggerStepThrough(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("ServiceLevel8Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Class ServiceLevel8Choice

    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(4),
     System.Xml.Serialization.XmlElementAttribute("Cd")>
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set
            Me._Cd = Value
        End Set
    End Property

    Private _Cd As String

    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),
     System.Xml.Serialization.XmlElementAttribute("Prtry")>
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set
            Me._Prtry = Value
        End Set
    End Property

    Private _Prtry As String
End Class

''' <summary>
''' Same code-or-proprietary shape as ServiceLevel8Choice, except that Cd here allows up to 35
''' characters.
''' </summary>
<System.Serializable(),
 System.Diagnostics.DebuggerStepThrough(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("LocalInstrument2Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Class LocalInstrument2Choice

    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),
     System.Xml.Serialization.XmlElementAttribute("Cd")>
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set
            Me._Cd = Value
        End Set
    End Property

    Private _Cd As String

    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),
     System.Xml.Serialization.XmlElementAttribute("Prtry")>
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set
            Me._Prtry = Value
        End Set
    End Property

    Private _Prtry As String
End Class

''' <summary>
''' One debit against a debtor within an instruction. The Required members (PmtId, InstdAmt,
''' DbtrAgt, Dbtr, DbtrAcct) are checked only by validation; the serializer writes whatever is not
''' Nothing and skips the rest.
''' </summary>
<System.Serializable(),
 System.Diagnostics.DebuggerStepThrough(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("DirectDebitTransactionInformation23", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Class DirectDebitTransactionInformation23

    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("PmtId")>
    Public Property PmtId() As PaymentIdentification6
        Get
            Return Me._PmtId
        End Get
        Set
            Me._PmtId = Value
        End Set
    End Property

    Private _PmtId As PaymentIdentification6

    ''' <summary>
    ''' Transaction-level payment type, using the same class as the instruction level; the two
    ''' instances are separate, and neither is copied into the other here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PmtTpInf")>
    Public Property PmtTpInf() As PaymentTypeInformation29
        Get
            Return Me._PmtTpInf
        End Get
        Set
            Me._PmtTpInf = Value
        End Set
    End Property

    Private _PmtTpInf As PaymentTypeInformation29

    ''' <summary>
    ''' Required fails only when the amount object is Nothing; its contents are not checked by
    ''' validating this object.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("InstdAmt")>
    Public Property InstdAmt() As ActiveOrHistoricCurrencyAndAmount
        Get
            Return Me._InstdAmt
        End Get
        Set
            Me._InstdAmt = Value
        End Set
    End Property

    Private _InstdAmt As ActiveOrHistoricCurrencyAndAmount

    ''' <summary>
    ''' Transaction-level charge bearer with its own Specified flag, separate from
    ''' PaymentInstruction29.ChrgBr.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ChrgBr")>
    Public Property ChrgBr() As ChargeBearerType1Code
        Get
            Return Me._ChrgBr
        End Get
        Set
            Me._ChrgBr = Value
        End Set
    End Property

    Private _ChrgBr As ChargeBearerType1Code

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property ChrgBrSpecified() As Boolean
        Get
            Return Me._ChrgBrSpecified
        End Get
        Set
            Me._ChrgBrSpecified = Value
        End Set
    End Property

    Private _ChrgBrSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("DrctDbtTx")>
    Public Property DrctDbtTx() As DirectDebitTransaction10
        Get
            Return Me._DrctDbtTx
        End Get
        Set
            Me._DrctDbtTx = Value
        End Set
    End Property

    Private _DrctDbtTx As DirectDebitTransaction10

    <System.Xml.Serialization.XmlElementAttribute("UltmtCdtr")>
    Public Property UltmtCdtr() As PartyIdentification135
        Get
            Return Me._UltmtCdtr
        End Get
        Set
            Me._UltmtCdtr = Value
        End Set
    End Property

    Private _UltmtCdtr As PartyIdentification135

    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("DbtrAgt")>
    Public Property DbtrAgt() As BranchAndFinancialInstitutionIdentification6
        Get
            Return Me._DbtrAgt
        End Get
        Set
            Me._DbtrAgt = Value
        End Set
    End Property

    Private _DbtrAgt As BranchAndFinancialInstitutionIdentification6

    <System.Xml.Serialization.XmlElementAttribute("DbtrAgtAcct")>
    Public Property DbtrAgtAcct() As CashAccount38
        Get
            Return Me._DbtrAgtAcct
        End Get
        Set
            Me._DbtrAgtAcct = Value
        End Set
    End Property

    Private _DbtrAgtAcct As CashAccount38

    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("Dbtr")>
    Public Property Dbtr() As PartyIdentification135
        Get
            Return Me._Dbtr
        End Get
        Set
            Me._Dbtr = Value
        End Set
    End Property

    Private _Dbtr As PartyIdentification135

    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("DbtrAcct")>
    Public Property DbtrAcct() As CashAccount38
        Get
            Return Me._DbtrAcct
        End Get
        Set
            Me._DbtrAcct = Value
        End Set
    End Property

    Private _DbtrAcct As CashAccount38

    <System.Xml.Serialization.XmlElementAttribute("UltmtDbtr")>
    Public Property UltmtDbtr() As PartyIdentification135
        Get
            Return Me._UltmtDbtr
        End Get
        Set
            Me._UltmtDbtr = Value
        End Set
    End Property

    Private _UltmtDbtr As PartyIdentification135

    ''' <summary>
    ''' Free text of 1 to 140 characters when validated, and omitted when Nothing.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(140),
     System.Xml.Serialization.XmlElementAttribute("InstrForCdtrAgt")>
    Public Property InstrForCdtrAgt() As String
        Get
            Return Me._InstrForCdtrAgt
        End Get
        Set
            Me._InstrForCdtrAgt = Value
        End Set
    End Property

    Private _InstrForCdtrAgt As String

    <System.Xml.Serialization.XmlElementAttribute("Purp")>
    Public Property Purp() As Purpose2Choice
        Get
            Return Me._Purp
        End Get
        Set
            Me._Purp = Value
        End Set
    End Property

    Private _Purp As Purpose2Choice

    ''' <summary>
    ''' Same pattern as DrctDbtTxInf: a private setter, a list created with the object and filled
    ''' through the getter, and a companion Specified that suppresses the element while the list is
    ''' empty.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RgltryRptg")>
    Public Property RgltryRptg() As Collection(Of RegulatoryReporting3)
        Get
            Return Me._rgltryRptg
        End Get
        Private Set
            Me._rgltryRptg = Value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property RgltryRptgSpecified As Boolean
        Get
            Return RgltryRptg.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Private _rgltryRptg As New Collection(Of RegulatoryReporting3)()

    <System.Xml.Serialization.XmlElementAttribute("Tax")>
    Public Property Tax() As TaxInformation8
        Get
            Return Me._Tax
        End Get
        Set(value As TaxInformation8)
            Me._Tax = value
        End Set
    End Property

    Private _Tax As TaxInformation8

    ''' <summary>
    ''' Repeated element written only when the list has items; callers add to it through the getter.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RltdRmtInf")>
    Public Property RltdRmtInf() As Collection(Of RemittanceLocation7)
        Get
            Return Me._rltdRmtInf
        End Get
        Private Set
            Me._rltdRmtInf = Value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property RltdRmtInfSpecified As Boolean
        Get
            Return RltdRmtInf.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Private _rltdRmtInf As New Collection(Of RemittanceLocation7)()

    <System.Xml.Serialization.XmlElementAttribute("RmtInf")>
    Public Property RmtInf() As RemittanceInformation16
        Get
            Return Me._RmtInf
        End Get
        Set(value As RemittanceInformation16)
            Me._RmtInf = value
        End Set
    End Property

    Private _RmtInf As RemittanceInformation16

    ''' <summary>
    ''' Repeated element, written only while the list is non-empty and filled through the getter
    ''' both by callers and by XmlSerializer.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SplmtryData")>
    Public Property SplmtryData() As Collection(Of SupplementaryData1)
        Get
            Return Me._splmtryData
        End Get
        Private Set(value As Collection(Of SupplementaryData1))
            Me._splmtryData = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property SplmtryDataSpecified As Boolean
        Get
            Return SplmtryData.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Private _splmtryData As New Collection(Of SupplementaryData1)()
End Class

''' <summary>
''' Identifiers for one transaction; only EndToEndId is marked Required.
''' </summary>
<System.Serializable(),
 System.Diagnostics.DebuggerStepThrough(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("PaymentIdentification6", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")>
Public Class PaymentIdentification6

    ''' <summary>
    ''' Optional, 1 to 35 characters when validated, and omitted when Nothing.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),
     System.Xml.Serialization.XmlElementAttribute("InstrId")>
    Public Property InstrId() As String
        Get
            Return Me._InstrId
        End Get
        Set
            Me._InstrId = Value
        End Set
    End Property

    Private _InstrId As String

    ''' <summary>
    ''' Only Nothing fails Required, and MinLength(1) then rejects an empty string, so a valid value
    ''' has 1 to 35 characters.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),
     System.Xml.Serialization.XmlElementAttribute("EndToEndId")>
    Public Property EndToEndId() As String
        Get
            Return Me._EndToEndId
        End Get
        Set
            Me._EndToEndId = Value
        End Set
    End Property

    Private _EndToEndId As String

    ''' <summary>
    ''' The pattern accepts only lowercase hex in 8-4-4-4-12 groups, with 4 as the first digit of
    ''' the third group and 8, 9, a or b opening the fourth. Guid.NewGuid().ToString() gives that
    ''' form, so a value whose third group is 4c1e and fourth 9a3f passes, while the same text in
    ''' uppercase fails. Empty or Nothing passes the pattern.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[a-f0-9]{8}-[a-f0-9]{4}-4[a-f0-9]{3}-[89ab][a-f0-9]{3}-[a-f0-9]{12}"),
     System.Xml.Serialization.XmlElementAttribute("UETR")>
    Public Property Uetr() As String
        Get
            Return Me._Uetr
        End Get
        Set
            Me._Uetr = Value
        End Set
    End Property

    Private _Uetr As String
End Class
End Namespace
