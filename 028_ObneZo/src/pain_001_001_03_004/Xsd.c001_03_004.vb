' Model classes that XmlSerializer maps to and from elements in the namespace
' "ISO:pain.001.001.03:APC:STUZZA:payments:004". DataAnnotations attributes on the properties hold
' length, pattern and required rules, and these rules apply only when a validator is run over an
' instance. CreditTransferTransactionInformation10 is the composite type here: it holds a
' PaymentIdentification1, a PaymentTypeInformation19 (which holds ServiceLevel8Choice and
' LocalInstrument2Choice) and an ExchangeRateInformation1. Optional value-type elements are paired
' with a writable Specified flag that callers must set. Repeating elements are collections created
' in the constructor, and their Specified flag is computed from the collection's count.
Imports System.ComponentModel.DataAnnotations

Imports ObneZo.pain_001_001_03_003
Namespace pain_001_001_03_004
''' <summary>
''' Contact data for a party: an optional name-prefix code and free-text name, phone, mobile, fax,
''' e-mail and other contact fields. XmlSerializer writes each string property as an element only
''' when it is not Nothing, and writes the prefix only when its flag is set.
''' </summary>
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Xml.Serialization.XmlTypeAttribute("ContactDetails2", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class ContactDetails2

    ''' <summary>
    ''' An enum field starts at its type's zero member, so the field always holds some value; only
    ''' NmPrfxSpecified decides whether that value appears in the XML.
    ''' </summary>
    Private _NmPrfx As NamePrefix1Code

    Private _NmPrfxSpecified As Boolean

    Private _Nm As String

    Private _PhneNb As String

    Private _MobNb As String

    Private _FaxNb As String

    Private _EmailAdr As String

    Private _Othr As String

    <System.Xml.Serialization.XmlElementAttribute("NmPrfx")> _
    Public Property NmPrfx() As NamePrefix1Code
        Get
            Return Me._NmPrfx
        End Get
        Set(value As NamePrefix1Code)
            Me._NmPrfx = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer pairs this flag with NmPrfx by name. On write it emits NmPrfx only when the
    ''' flag is True, and on read it sets the flag True when the element was present. Setting NmPrfx
    ''' without also setting this flag leaves the prefix out of the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NmPrfxSpecified() As Boolean
        Get
            Return Me._NmPrfxSpecified
        End Get
        Set(value As Boolean)
            Me._NmPrfxSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' MinLength and MaxLength count characters and accept Nothing, so a missing name is valid. ""
    ''' fails because its length 0 is below 1, and a 141-character name fails the 140 limit.
    ''' </summary>
    <MinLength(1),
MaxLength(140)>
    <System.Xml.Serialization.XmlElementAttribute("Nm")> _
    Public Property Nm() As String
        Get
            Return Me._Nm
        End Get
        Set(value As String)
            Me._Nm = value
        End Set
    End Property

    ''' <summary>
    ''' RegularExpressionAttribute requires the whole string to match and lets Nothing or "" pass.
    ''' The pattern is "+", then one to three digits, a hyphen, then 1 to 30 characters drawn from
    ''' digits, parentheses, "+" and "-". For example, "+43-1234567" matches, while "0043 1234567"
    ''' fails because it lacks the leading "+" and contains a space.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpression("\+[0-9]{1,3}-[0-9()+\-]{1,30}")> _
    <System.Xml.Serialization.XmlElementAttribute("PhneNb")> _
    Public Property PhneNb() As String
        Get
            Return Me._PhneNb
        End Get
        Set(value As String)
            Me._PhneNb = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as PhneNb, checked on its own, so a mobile number can be present with or
    ''' without a phone number.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpression("\+[0-9]{1,3}-[0-9()+\-]{1,30}")> _
    <System.Xml.Serialization.XmlElementAttribute("MobNb")>
    Public Property MobNb() As String
        Get
            Return Me._MobNb
        End Get
        Set(value As String)
            Me._MobNb = value
        End Set
    End Property

    ''' <summary>
    ''' The fax number uses the same pattern as the phone and mobile numbers. Each attribute carries
    ''' its own copy, so editing one pattern leaves the other two unchanged.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpression("\+[0-9]{1,3}-[0-9()+\-]{1,30}")> _
    <System.Xml.Serialization.XmlElementAttribute("FaxNb")>
    Public Property FaxNb() As String
        Get
            Return Me._FaxNb
        End Get
        Set(value As String)
            Me._FaxNb = value
        End Set
    End Property

    ''' <summary>
    ''' Only the length is checked here (1 to 2048 characters); nothing in this class looks at the
    ''' address format.
    ''' </summary>
    <MinLength(1),
MaxLength(2048)>
    <System.Xml.Serialization.XmlElementAttribute("EmailAdr")> _
    Public Property EmailAdr() As String
        Get
            Return Me._EmailAdr
        End Get
        Set(value As String)
            Me._EmailAdr = value
        End Set
    End Property

    ''' <summary>
    ''' This limit is 35 characters, far shorter than Nm or EmailAdr, so values copied from those
    ''' fields can fail validation here.
    ''' </summary>
    <MinLength(1),
MaxLength(35)>
    <System.Xml.Serialization.XmlElementAttribute("Othr")> _
    Public Property Othr() As String
        Get
            Return Me._Othr
        End Get
        Set(value As String)
            Me._Othr = value
        End Set
    End Property

End Class

''' <summary>
''' One credit transfer within a payment: identification and amount are marked Required, and the
''' other parts are optional (type, exchange rate, charge bearer, cheque, parties, three
''' intermediary agents with accounts, creditor agent and account, instructions, purpose, reporting,
''' tax and remittance). The XmlInclude lets XmlSerializer handle
''' AtCreditTransferTransactionInformation10 instances where this type is declared, marking them
''' with xsi:type.
''' </summary>
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Xml.Serialization.XmlTypeAttribute("CreditTransferTransactionInformation10", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCreditTransferTransactionInformation10))> _
Public Class CreditTransferTransactionInformation10

    Private _PmtId As PaymentIdentification1

    Private _PmtTpInf As PaymentTypeInformation19

    Private _Amt As AmountType3Choice

    Private _XchgRateInf As ExchangeRateInformation1

    ''' <summary>
    ''' ChrgBr is written only when ChrgBrSpecified is True, so this field's default value is never
    ''' emitted on its own.
    ''' </summary>
    Private _ChrgBr As ChargeBearerType1Code

    Private _ChrgBrSpecified As Boolean

    Private _ChqInstr As Cheque6

    Private _UltmtDbtr As PartyIdentification32

    ''' <summary>
    ''' Each intermediary agent has its own account field, but the class does not link the two, so
    ''' an account can be set without its agent and vice versa.
    ''' </summary>
    Private _IntrmyAgt1 As BranchAndFinancialInstitutionIdentification4

    Private _IntrmyAgt1Acct As CashAccount16

    Private _IntrmyAgt2 As BranchAndFinancialInstitutionIdentification4

    Private _IntrmyAgt2Acct As CashAccount16

    Private _IntrmyAgt3 As BranchAndFinancialInstitutionIdentification4

    Private _IntrmyAgt3Acct As CashAccount16

    Private _CdtrAgt As BranchAndFinancialInstitutionIdentification4

    Private _CdtrAgtAcct As CashAccount16

    Private _Cdtr As PartyIdentification32

    Private _CdtrAcct As CashAccount16

    Private _UltmtCdtr As PartyIdentification32

    ''' <summary>
    ''' Backing list for InstrForCdtrAgt. It is created in New and can be replaced only from inside
    ''' this class, because the property setter is private.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _instrForCdtrAgt As System.Collections.ObjectModel.Collection(Of InstructionForCreditorAgent1)

    Private _InstrForDbtrAgt As String

    Private _Purp As Purpose2Choice

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _rgltryRptg As System.Collections.ObjectModel.Collection(Of RegulatoryReporting3)

    Private _Tax As TaxInformation3

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Private _rltdRmtInf As System.Collections.ObjectModel.Collection(Of RemittanceLocation2)

    Private _RmtInf As RemittanceInformation5

    ''' <summary>
    ''' Required on a non-string type fails only when the value is Nothing. AllowEmptyStrings has no
    ''' effect here, and a validator run on this object does not descend into the nested
    ''' PaymentIdentification1 to check its own rules.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("PmtId")> _
    Public Property PmtId() As PaymentIdentification1
        Get
            Return Me._PmtId
        End Get
        Set(value As PaymentIdentification1)
            Me._PmtId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PmtTpInf")> _
    Public Property PmtTpInf() As PaymentTypeInformation19
        Get
            Return Me._PmtTpInf
        End Get
        Set(value As PaymentTypeInformation19)
            Me._PmtTpInf = value
        End Set
    End Property

    ''' <summary>
    ''' As with PmtId, only a Nothing amount fails; the contents of the AmountType3Choice are not
    ''' checked from here.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("Amt")> _
    Public Property Amt() As AmountType3Choice
        Get
            Return Me._Amt
        End Get
        Set(value As AmountType3Choice)
            Me._Amt = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("XchgRateInf")> _
    Public Property XchgRateInf() As ExchangeRateInformation1
        Get
            Return Me._XchgRateInf
        End Get
        Set(value As ExchangeRateInformation1)
            Me._XchgRateInf = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ChrgBr")> _
    Public Property ChrgBr() As ChargeBearerType1Code
        Get
            Return Me._ChrgBr
        End Get
        Set(value As ChargeBearerType1Code)
            Me._ChrgBr = value
        End Set
    End Property

    ''' <summary>
    ''' Flag pattern for the optional ChrgBr element: it is False after construction and True after
    ''' reading XML that contains ChrgBr. Callers building a message must set it themselves.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ChrgBrSpecified() As Boolean
        Get
            Return Me._ChrgBrSpecified
        End Get
        Set(value As Boolean)
            Me._ChrgBrSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ChqInstr")> _
    Public Property ChqInstr() As Cheque6
        Get
            Return Me._ChqInstr
        End Get
        Set(value As Cheque6)
            Me._ChqInstr = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("UltmtDbtr")> _
    Public Property UltmtDbtr() As PartyIdentification32
        Get
            Return Me._UltmtDbtr
        End Get
        Set(value As PartyIdentification32)
            Me._UltmtDbtr = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt1")> _
    Public Property IntrmyAgt1() As BranchAndFinancialInstitutionIdentification4
        Get
            Return Me._IntrmyAgt1
        End Get
        Set(value As BranchAndFinancialInstitutionIdentification4)
            Me._IntrmyAgt1 = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt1Acct")> _
    Public Property IntrmyAgt1Acct() As CashAccount16
        Get
            Return Me._IntrmyAgt1Acct
        End Get
        Set(value As CashAccount16)
            Me._IntrmyAgt1Acct = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt2")> _
    Public Property IntrmyAgt2() As BranchAndFinancialInstitutionIdentification4
        Get
            Return Me._IntrmyAgt2
        End Get
        Set(value As BranchAndFinancialInstitutionIdentification4)
            Me._IntrmyAgt2 = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt2Acct")> _
    Public Property IntrmyAgt2Acct() As CashAccount16
        Get
            Return Me._IntrmyAgt2Acct
        End Get
        Set(value As CashAccount16)
            Me._IntrmyAgt2Acct = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt3")> _
    Public Property IntrmyAgt3() As BranchAndFinancialInstitutionIdentification4
        Get
            Return Me._IntrmyAgt3
        End Get
        Set(value As BranchAndFinancialInstitutionIdentification4)
            Me._IntrmyAgt3 = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt3Acct")> _
    Public Property IntrmyAgt3Acct() As CashAccount16
        Get
            Return Me._IntrmyAgt3Acct
        End Get
        Set(value As CashAccount16)
            Me._IntrmyAgt3Acct = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CdtrAgt")> _
    Public Property CdtrAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            Return Me._CdtrAgt
        End Get
        Set(value As BranchAndFinancialInstitutionIdentification4)
            Me._CdtrAgt = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CdtrAgtAcct")> _
    Public Property CdtrAgtAcct() As CashAccount16
        Get
            Return Me._CdtrAgtAcct
        End Get
        Set(value As CashAccount16)
            Me._CdtrAgtAcct = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Cdtr")> _
    Public Property Cdtr() As PartyIdentification32
        Get
            Return Me._Cdtr
        End Get
        Set(value As PartyIdentification32)
            Me._Cdtr = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CdtrAcct")> _
    Public Property CdtrAcct() As CashAccount16
        Get
            Return Me._CdtrAcct
        End Get
        Set(value As CashAccount16)
            Me._CdtrAcct = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("UltmtCdtr")> _
    Public Property UltmtCdtr() As PartyIdentification32
        Get
            Return Me._UltmtCdtr
        End Get
        Set(value As PartyIdentification32)
            Me._UltmtCdtr = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer fills this collection by calling the getter and adding items to the returned
    ''' list. That works despite the private setter because New has already created the list. Each
    ''' item becomes a repeated InstrForCdtrAgt element with no wrapper element around the group.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InstrForCdtrAgt")> _
    Public Property InstrForCdtrAgt() As System.Collections.ObjectModel.Collection(Of InstructionForCreditorAgent1)
        Get
            Return Me._instrForCdtrAgt
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of InstructionForCreditorAgent1))
            Me._instrForCdtrAgt = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only and derived from Count, so an empty list writes no InstrForCdtrAgt elements. It
    ''' depends on the list never being Nothing; otherwise reading Count would throw
    ''' NullReferenceException during serialization.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property InstrForCdtrAgtSpecified() As Boolean
        Get
            Return Me.InstrForCdtrAgt.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates all three collections up front, so the getters, the Count-based Specified properties
    ''' and deserialization always find a list. Removing one of these lines would make the matching
    ''' Specified property throw on first use.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._instrForCdtrAgt = New System.Collections.ObjectModel.Collection(Of InstructionForCreditorAgent1)()
        Me._rgltryRptg = New System.Collections.ObjectModel.Collection(Of RegulatoryReporting3)()
        Me._rltdRmtInf = New System.Collections.ObjectModel.Collection(Of RemittanceLocation2)()
    End Sub

    ''' <summary>
    ''' A single string of 1 to 140 characters, unlike the creditor-agent instructions, which are
    ''' held as a list of structured items.
    ''' </summary>
    <MinLength(1),
MaxLength(140)>
    <System.Xml.Serialization.XmlElementAttribute("InstrForDbtrAgt")> _
    Public Property InstrForDbtrAgt() As String
        Get
            Return Me._InstrForDbtrAgt
        End Get
        Set(value As String)
            Me._InstrForDbtrAgt = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Purp")> _
    Public Property Purp() As Purpose2Choice
        Get
            Return Me._Purp
        End Get
        Set(value As Purpose2Choice)
            Me._Purp = value
        End Set
    End Property

    ''' <summary>
    ''' Same collection pattern as InstrForCdtrAgt: the list is filled through the getter, and each
    ''' entry becomes one RgltryRptg element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RgltryRptg")> _
    Public Property RgltryRptg() As System.Collections.ObjectModel.Collection(Of RegulatoryReporting3)
        Get
            Return Me._rgltryRptg
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of RegulatoryReporting3))
            Me._rgltryRptg = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property RgltryRptgSpecified() As Boolean
        Get
            ' False for an empty list, which keeps XmlSerializer from writing any RgltryRptg
            ' element.
            Return Me.RgltryRptg.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Tax")> _
    Public Property Tax() As TaxInformation3
        Get
            Return Me._Tax
        End Get
        Set(value As TaxInformation3)
            Me._Tax = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern again; RltdRmtInfSpecified below depends on the list created in New.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RltdRmtInf")> _
    Public Property RltdRmtInf() As System.Collections.ObjectModel.Collection(Of RemittanceLocation2)
        Get
            Return Me._rltdRmtInf
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of RemittanceLocation2))
            Me._rltdRmtInf = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property RltdRmtInfSpecified() As Boolean
        Get
            Return Me.RltdRmtInf.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' A single optional object, written only when not Nothing, alongside the RltdRmtInf list
    ''' above.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RmtInf")> _
    Public Property RmtInf() As RemittanceInformation5
        Get
            Return Me._RmtInf
        End Get
        Set(value As RemittanceInformation5)
            Me._RmtInf = value
        End Set
    End Property

End Class

''' <summary>
''' Identifiers for one transaction: EndToEndId is mandatory and InstrId is optional. XmlInclude
''' lets AtPaymentIdentification1 instances stand in for this type.
''' </summary>
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Xml.Serialization.XmlTypeAttribute("PaymentIdentification1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPaymentIdentification1))> _
Public Class PaymentIdentification1

    Private _InstrId As String

    Private _EndToEndId As String

    ''' <summary>
    ''' Nothing is valid here because InstrId has no Required attribute; a non-empty value must be
    ''' at most 35 characters.
    ''' </summary>
    <MinLength(1),
MaxLength(35)>
    <System.Xml.Serialization.XmlElementAttribute("InstrId")>
    Public Property InstrId() As String
        Get
            Return Me._InstrId
        End Get
        Set(value As String)
            Me._InstrId = value
        End Set
    End Property

    ''' <summary>
    ''' Required with AllowEmptyStrings True accepts "", but MinLength(1) then rejects it. Net
    ''' effect: Nothing fails on Required, "" fails on MinLength, and 1 to 35 characters pass.
    ''' </summary>
    <MinLength(1),
MaxLength(35),
Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("EndToEndId")> _
    Public Property EndToEndId() As String
        Get
            Return Me._EndToEndId
        End Get
        Set(value As String)
            Me._EndToEndId = value
        End Set
    End Property

End Class

''' <summary>
''' Optional payment type: priority, service level, local instrument and category purpose. Two
''' XmlInclude entries let XmlSerializer handle the Batch and Single variants named in them wherever
''' this type is declared.
''' </summary>
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Xml.Serialization.XmlTypeAttribute("PaymentTypeInformation19", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPaymentTypeInformation19Batch)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPaymentTypeInformation19Single))> _
Public Class PaymentTypeInformation19

    ''' <summary>
    ''' Written only when InstrPrtySpecified is True, so the enum's default value never appears in
    ''' the XML by accident.
    ''' </summary>
    Private _InstrPrty As Priority2Code

    Private _InstrPrtySpecified As Boolean

    Private _SvcLvl As ServiceLevel8Choice

    Private _LclInstrm As LocalInstrument2Choice

    Private _CtgyPurp As CategoryPurpose1Choice

    <System.Xml.Serialization.XmlElementAttribute("InstrPrty")> _
    Public Property InstrPrty() As Priority2Code
        Get
            Return Me._InstrPrty
        End Get
        Set(value As Priority2Code)
            Me._InstrPrty = value
        End Set
    End Property

    ''' <summary>
    ''' On read, XmlSerializer sets this flag when InstrPrty was present; on write, it checks the
    ''' flag before emitting InstrPrty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property InstrPrtySpecified() As Boolean
        Get
            Return Me._InstrPrtySpecified
        End Get
        Set(value As Boolean)
            Me._InstrPrtySpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SvcLvl")> _
    Public Property SvcLvl() As ServiceLevel8Choice
        Get
            Return Me._SvcLvl
        End Get
        Set(value As ServiceLevel8Choice)
            Me._SvcLvl = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LclInstrm")> _
    Public Property LclInstrm() As LocalInstrument2Choice
        Get
            Return Me._LclInstrm
        End Get
        Set(value As LocalInstrument2Choice)
            Me._LclInstrm = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CtgyPurp")> _
    Public Property CtgyPurp() As CategoryPurpose1Choice
        Get
            Return Me._CtgyPurp
        End Get
        Set(value As CategoryPurpose1Choice)
            Me._CtgyPurp = value
        End Set
    End Property

End Class

''' <summary>
''' Service level given either as a code of at most 4 characters or as a proprietary text of at most
''' 35. The class stores both independently and does not enforce that only one is set; each
''' non-Nothing value is written as its own element.
''' </summary>
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Xml.Serialization.XmlTypeAttribute("ServiceLevel8Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AtServiceLevel8Choice))> _
Public Class ServiceLevel8Choice

    Private _Cd As String

    Private _Prtry As String

    ''' <summary>
    ''' The limit of 4 here is the only difference from LocalInstrument2Choice, where Cd allows 35.
    ''' </summary>
    <MinLength(1),
MaxLength(4)>
    <System.Xml.Serialization.XmlElementAttribute("Cd")> _
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set(value As String)
            Me._Cd = value
        End Set
    End Property

    <MinLength(1),
MaxLength(35)>
    <System.Xml.Serialization.XmlElementAttribute("Prtry")> _
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set(value As String)
            Me._Prtry = value
        End Set
    End Property

End Class

''' <summary>
''' Same two-way choice as ServiceLevel8Choice, but both Cd and Prtry allow 1 to 35 characters.
''' Nothing in the class stops both from being set.
''' </summary>
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Xml.Serialization.XmlTypeAttribute("LocalInstrument2Choice", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AtLocalInstrument2Choice))> _
Public Class LocalInstrument2Choice

    Private _Cd As String

    Private _Prtry As String

    <MinLength(1),
MaxLength(35)>
    <System.Xml.Serialization.XmlElementAttribute("Cd")> _
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set(value As String)
            Me._Cd = value
        End Set
    End Property

    <MinLength(1),
MaxLength(35)>
    <System.Xml.Serialization.XmlElementAttribute("Prtry")> _
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set(value As String)
            Me._Prtry = value
        End Set
    End Property

End Class

''' <summary>
''' Optional exchange-rate details: a decimal rate, a rate-type code and a contract identifier. The
''' two value-type members each rely on their own Specified flag.
''' </summary>
<Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Xml.Serialization.XmlTypeAttribute("ExchangeRateInformation1", Namespace:="ISO:pain.001.001.03:APC:STUZZA:payments:004"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class ExchangeRateInformation1

    ''' <summary>
    ''' A Decimal defaults to 0, so an unset rate and an explicit rate of 0 look the same here. Only
    ''' XchgRateSpecified distinguishes them and decides whether XchgRate is written.
    ''' </summary>
    Private _XchgRate As Decimal

    Private _XchgRateSpecified As Boolean

    Private _RateTp As ExchangeRateType1Code

    Private _RateTpSpecified As Boolean

    Private _CtrctId As String

    <System.Xml.Serialization.XmlElementAttribute("XchgRate")> _
    Public Property XchgRate() As Decimal
        Get
            Return Me._XchgRate
        End Get
        Set(value As Decimal)
            Me._XchgRate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property XchgRateSpecified() As Boolean
        Get
            Return Me._XchgRateSpecified
        End Get
        Set(value As Boolean)
            Me._XchgRateSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Like XchgRate, RateTp is controlled by its own flag, independent of XchgRateSpecified, so a
    ''' rate type can be written without a rate.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RateTp")> _
    Public Property RateTp() As ExchangeRateType1Code
        Get
            Return Me._RateTp
        End Get
        Set(value As ExchangeRateType1Code)
            Me._RateTp = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property RateTpSpecified() As Boolean
        Get
            Return Me._RateTpSpecified
        End Get
        Set(value As Boolean)
            Me._RateTpSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Contract identifier of 1 to 35 characters. As a reference type it is written only when not
    ''' Nothing and needs no Specified flag.
    ''' </summary>
    <MinLength(1),
MaxLength(35)>
    <System.Xml.Serialization.XmlElementAttribute("CtrctId")> _
    Public Property CtrctId() As String
        Get
            Return Me._CtrctId
        End Get
        Set(value As String)
            Me._CtrctId = value
        End Set
    End Property

End Class
End Namespace
