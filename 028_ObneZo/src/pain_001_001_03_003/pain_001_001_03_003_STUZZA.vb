Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

Namespace pain_001_001_03_003


''' <summary>
''' Pagamento in bonifico
''' Pagamento in bonifico
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("CreditTransferTransactionInformation10", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtCreditTransferTransactionInformation10))> _
Public Class CreditTransferTransactionInformation10
    Inherits Object

    ''' <summary>
    ''' One transfer inside a payment block. Reference-type members stay Nothing until assigned, and
    ''' XmlSerializer leaves out a Nothing member, so an optional element is omitted simply by not
    ''' setting it. The three list fields are the exception: the constructor creates them, and they
    ''' are left empty instead of Nothing.
    ''' </summary>
    Private _PmtId As PaymentIdentification1

    Private _PmtTpInf As PaymentTypeInformation19

    Private _Amt As AmountType3Choice

    Private _XchgRateInf As ExchangeRateInformation1

    Private _ChrgBr As ChargeBearerType1Code

    Private _ChrgBrSpecified As Boolean

    Private _ChqInstr As Cheque6

    Private _UltmtDbtr As PartyIdentification32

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

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _instrForCdtrAgt As System.Collections.ObjectModel.Collection(Of InstructionForCreditorAgent1)

    Private _InstrForDbtrAgt As String

    Private _Purp As Purpose2Choice

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _rgltryRptg As System.Collections.ObjectModel.Collection(Of RegulatoryReporting3)

    Private _Tax As TaxInformation3

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _rltdRmtInf As System.Collections.ObjectModel.Collection(Of RemittanceLocation2)

    Private _RmtInf As RemittanceInformation5

    ''' <summary>
    ''' Riferimento univoco assegnato al pagamento della posizione debitoria dall&apos;iniziatore del pagamento.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("PmtId")> _
    Public Property PmtId() As PaymentIdentification1
        Get
            ' Required fails validation when this is Nothing. AllowEmptyStrings only matters for
            ' strings, so here it has no effect. The setter accepts Nothing too; the rule is
            ' checked only when a validator runs over this object.
            Return Me._PmtId
        End Get
        Set(ByVal value As PaymentIdentification1)
            Me._PmtId = Value
        End Set
    End Property

    ''' <summary>
    ''' Informazioni utilizzate per identificare una categoria di regolamento
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PmtTpInf")> _
    Public Property PmtTpInf() As PaymentTypeInformation19
        Get
            Return Me._PmtTpInf
        End Get
        Set(ByVal value As PaymentTypeInformation19)
            Me._PmtTpInf = Value
        End Set
    End Property

    ''' <summary>
    ''' Valore del pagamento determinato in termini monetari
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("Amt")> _
    Public Property Amt() As AmountType3Choice
        Get
            ' Required as for PmtId: Nothing fails validation, but the setter still accepts it.
            Return Me._Amt
        End Get
        Set(ByVal value As AmountType3Choice)
            Me._Amt = Value
        End Set
    End Property

    ''' <summary>
    ''' Informazioni sul rapporto di cambio valuta tra i conti di debito e credito.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("XchgRateInf")> _
    Public Property XchgRateInf() As ExchangeRateInformation1
        Get
            Return Me._XchgRateInf
        End Get
        Set(ByVal value As ExchangeRateInformation1)
            Me._XchgRateInf = Value
        End Set
    End Property

    ''' <summary>
    ''' Specifica le commissioni a carico del mittente
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ChrgBr")> _
    Public Property ChrgBr() As ChargeBearerType1Code
        Get
            ' ChrgBr is an enum and cannot be Nothing, so assigning it does not mark it present.
            ' It is written only while ChrgBrSpecified is True.
            Return Me._ChrgBr
        End Get
        Set(ByVal value As ChargeBearerType1Code)
            Me._ChrgBr = Value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ChrgBrSpecified() As Boolean
        Get
            ' XmlSerializer writes ChrgBr only while this is True, and sets it to True when ChrgBr
            ' is read from a file. Setting ChrgBr without this flag leaves the charge bearer out
            ' of the output with no error.
            Return Me._ChrgBrSpecified
        End Get
        Set(ByVal value As Boolean)
            Me._ChrgBrSpecified = Value
        End Set
    End Property

    ''' <summary>
    ''' Supporto utilizzato per indicare dove chiedere il pagamento di un assegno
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ChqInstr")> _
    Public Property ChqInstr() As Cheque6
        Get
            Return Me._ChqInstr
        End Get
        Set(ByVal value As Cheque6)
            Me._ChqInstr = Value
        End Set
    End Property

    ''' <summary>
    ''' Ultimo debitore
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("UltmtDbtr")> _
    Public Property UltmtDbtr() As PartyIdentification32
        Get
            Return Me._UltmtDbtr
        End Get
        Set(ByVal value As PartyIdentification32)
            Me._UltmtDbtr = Value
        End Set
    End Property

    ''' <summary>
    ''' Istituzione finanziaria attraverso la quale deve passare il pagamento della posizione debitoria, che è tenuta o a cui è affidato l&apos;incarico di far giungere la posizione debitoria al beneficiario.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt1")> _
    Public Property IntrmyAgt1() As BranchAndFinancialInstitutionIdentification4
        Get
            Return Me._IntrmyAgt1
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            Me._IntrmyAgt1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Conto aperto dall&apos;agente intermediario presso un&apos;istituzione alternativa.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt1Acct")> _
    Public Property IntrmyAgt1Acct() As CashAccount16
        Get
            Return Me._IntrmyAgt1Acct
        End Get
        Set(ByVal value As CashAccount16)
            Me._IntrmyAgt1Acct = Value
        End Set
    End Property

    ''' <summary>
    ''' Istituzione finanziaria/succursale di istituzione finanziaria sotto-corrispondente e attraverso la quale deve passare il pagamento della posizione debitoria, che è tenuta o a cui è affidato l&apos;incarico di far giungere la posizione debitoria al beneficiario.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt2")> _
    Public Property IntrmyAgt2() As BranchAndFinancialInstitutionIdentification4
        Get
            Return Me._IntrmyAgt2
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            Me._IntrmyAgt2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Conto aperto dall&apos;agente intermediario presso un&apos;istituzione alternativa.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt2Acct")> _
    Public Property IntrmyAgt2Acct() As CashAccount16
        Get
            Return Me._IntrmyAgt2Acct
        End Get
        Set(ByVal value As CashAccount16)
            Me._IntrmyAgt2Acct = Value
        End Set
    End Property

    ''' <summary>
    ''' Istituzione finanziaria/succursale di istituzione finanziaria sotto-corrispondente e attraverso la quale deve passare il pagamento della posizione debitoria, che è tenuta o a cui è affidato l&apos;incarico di far giungere la posizione debitoria al beneficiario.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt3")> _
    Public Property IntrmyAgt3() As BranchAndFinancialInstitutionIdentification4
        Get
            Return Me._IntrmyAgt3
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            Me._IntrmyAgt3 = Value
        End Set
    End Property

    ''' <summary>
    ''' Conto aperto dall&apos;agente intermediario presso un&apos;istituzione alternativa.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IntrmyAgt3Acct")> _
    Public Property IntrmyAgt3Acct() As CashAccount16
        Get
            Return Me._IntrmyAgt3Acct
        End Get
        Set(ByVal value As CashAccount16)
            Me._IntrmyAgt3Acct = Value
        End Set
    End Property

    ''' <summary>
    ''' Istituzione finanziaria/succursale di istituzione finanziaria a cui viene affidato l&apos;incarico di rendere disponibile il pagamento della posizione debitosi.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CdtrAgt")> _
    Public Property CdtrAgt() As BranchAndFinancialInstitutionIdentification4
        Get
            Return Me._CdtrAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentification4)
            Me._CdtrAgt = Value
        End Set
    End Property

    ''' <summary>
    ''' Conto intermediario aperto dall&apos;agente creditore presso un&apos;istituzione alternativa.
    '''                 Inteso come conto/i aperti dall&apos;agente creditore presso un&apos;istituzione finanziaria alternativa, per agevolare il pagamento di accrediti sul conto del creditore.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CdtrAgtAcct")> _
    Public Property CdtrAgtAcct() As CashAccount16
        Get
            Return Me._CdtrAgtAcct
        End Get
        Set(ByVal value As CashAccount16)
            Me._CdtrAgtAcct = Value
        End Set
    End Property

    ''' <summary>
    ''' Creditore
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cdtr")> _
    Public Property Cdtr() As PartyIdentification32
        Get
            Return Me._Cdtr
        End Get
        Set(ByVal value As PartyIdentification32)
            Me._Cdtr = Value
        End Set
    End Property

    ''' <summary>
    ''' Identificazione del conto
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CdtrAcct")> _
    Public Property CdtrAcct() As CashAccount16
        Get
            Return Me._CdtrAcct
        End Get
        Set(ByVal value As CashAccount16)
            Me._CdtrAcct = Value
        End Set
    End Property

    ''' <summary>
    ''' Parte a cui la somma viene versata in ultima istanza
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("UltmtCdtr")> _
    Public Property UltmtCdtr() As PartyIdentification32
        Get
            Return Me._UltmtCdtr
        End Get
        Set(ByVal value As PartyIdentification32)
            Me._UltmtCdtr = Value
        End Set
    End Property

    ''' <summary>
    ''' Specifica ulteriori istruzioni indirizzate dall&apos;iniziatore del pagamento all&apos;agente creditore destinatario.
    '''                 Le informazioni non sono trasmesse all&apos;agente creditore destinatario in un ordine strutturato di pagamento.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InstrForCdtrAgt")> _
    Public Property InstrForCdtrAgt() As System.Collections.ObjectModel.Collection(Of InstructionForCreditorAgent1)
        Get
            Return Me._instrForCdtrAgt
        End Get
        Private Set(ByVal value As System.Collections.ObjectModel.Collection(Of InstructionForCreditorAgent1))
            Me._instrForCdtrAgt = Value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property InstrForCdtrAgtSpecified() As Boolean
        Get
            ' Reads Count directly, so _instrForCdtrAgt must never be Nothing. The constructor
            ' creates it, and only the private setter can replace it. An empty collection writes
            ' no InstrForCdtrAgt element, and each item writes one repeated element.
            Return Me.InstrForCdtrAgt.Count <> 0
        End Get
    End Property

    ''' <remarks/>
    Public Sub New()
        MyBase.New

        ' Created here so the Specified properties and callers can use the collections without a
        ' null check, and so reading a file adds items to an existing collection.
        Me._instrForCdtrAgt = New System.Collections.ObjectModel.Collection(Of InstructionForCreditorAgent1)

        Me._rgltryRptg = New System.Collections.ObjectModel.Collection(Of RegulatoryReporting3)

        Me._rltdRmtInf = New System.Collections.ObjectModel.Collection(Of RemittanceLocation2)
    End Sub

    ''' <summary>
    ''' Specifica ulteriori informazioni al beneficiario.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1), System.ComponentModel.DataAnnotations.MaxLengthAttribute(140)> _
    <System.Xml.Serialization.XmlElementAttribute("InstrForDbtrAgt")> _
    Public Property InstrForDbtrAgt() As String
        Get
            ' Must be 1 to 140 characters when validated. Nothing passes, because MinLength and
            ' MaxLength skip a null value. Example: a 141-character text fails MaxLength, and an
            ' empty string fails MinLength.
            Return Me._InstrForDbtrAgt
        End Get
        Set(ByVal value As String)
            Me._InstrForDbtrAgt = Value
        End Set
    End Property

    ''' <summary>
    ''' Specifica il motivo del pagamento agendato tra il cliente debitore e il cliente creditore.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Purp")> _
    Public Property Purp() As Purpose2Choice
        Get
            Return Me._Purp
        End Get
        Set(ByVal value As Purpose2Choice)
            Me._Purp = Value
        End Set
    End Property

    ''' <summary>
    ''' Repeated element: each item in the collection writes one RgltryRptg element, and an empty
    ''' collection writes none (see RgltryRptgSpecified). Only a getter is public, so callers add to
    ''' the existing collection instead of replacing it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RgltryRptg")> _
    Public Property RgltryRptg() As System.Collections.ObjectModel.Collection(Of RegulatoryReporting3)
        Get
            Return Me._rgltryRptg
        End Get
        Private Set(ByVal value As System.Collections.ObjectModel.Collection(Of RegulatoryReporting3))
            Me._rgltryRptg = Value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property RgltryRptgSpecified() As Boolean
        Get
            ' Same rule as InstrForCdtrAgtSpecified: it depends on _rgltryRptg never being
            ' Nothing.
            Return Me.RgltryRptg.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Informazioni sulle implicazioni fiscali di un pagamento.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Tax")> _
    Public Property Tax() As TaxInformation3
        Get
            Return Me._Tax
        End Get
        Set(ByVal value As TaxInformation3)
            Me._Tax = Value
        End Set
    End Property

    ''' <summary>
    ''' Repeated element with the same rules as RgltryRptg: one element per item, none when empty,
    ''' and the collection is changed only through its contents.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RltdRmtInf")> _
    Public Property RltdRmtInf() As System.Collections.ObjectModel.Collection(Of RemittanceLocation2)
        Get
            Return Me._rltdRmtInf
        End Get
        Private Set(ByVal value As System.Collections.ObjectModel.Collection(Of RemittanceLocation2))
            Me._rltdRmtInf = Value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property RltdRmtInfSpecified() As Boolean
        Get
            ' Depends on _rltdRmtInf being created in the constructor. Count on Nothing would
            ' throw.
            Return Me.RltdRmtInf.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Fornisce informazioni di riconciliazione remittente.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RmtInf")> _
    Public Property RmtInf() As RemittanceInformation5
        Get
            Return Me._RmtInf
        End Get
        Set(ByVal value As RemittanceInformation5)
            Me._RmtInf = Value
        End Set
    End Property
End Class

''' <summary>
''' Insieme di elementi utilizzati per fare riferimento a un pagamento in bonifico
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("PaymentIdentification1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPaymentIdentification1))> _
Public Class PaymentIdentification1
    Inherits Object

    ''' <summary>
    ''' InstrId is optional. EndToEndId is required. Both are checked only by validation, not by the
    ''' setters.
    ''' </summary>
    Private _InstrId As String

    Private _EndToEndId As String

    ''' <remarks/>
    Public Sub New()
        MyBase.New

    End Sub

    ''' <summary>
    ''' Riferimento univoco tra&apos;inizializzatore e&apos; l&apos;istituzione finanziaria servite per identificare univocamente l&apos;istruzione.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1), System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)> _
    <System.Xml.Serialization.XmlElementAttribute("InstrId")> _
    Public Property InstrId() As String
        Get
            Return Me._InstrId
        End Get
        Set(ByVal value As String)
            Me._InstrId = Value
        End Set
    End Property

    ''' <summary>
    ''' Riferimento univoco inviato per il debito dell&apos;iniziatore alla parte finale che ha diritto al pagamento.
    '''                Il riferimento &quot;NOT PROVIDED&quot; deve essere indicato se iniziatore non ha fornito l&apos;informazione.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1), System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)> _
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("EndToEndId")> _
    Public Property EndToEndId() As String
        Get
            ' Nothing fails Required. AllowEmptyStrings lets an empty string pass Required, but
            ' MinLength(1) then rejects it, so the real rule is 1 to 35 characters. The NOT
            ' PROVIDED value from the summary is 12 characters and fits.
            Return Me._EndToEndId
        End Get
        Set(ByVal value As String)
            Me._EndToEndId = Value
        End Set
    End Property
End Class

''' <summary>
''' Set di elementi utilizzati per indicare il tipo di pagamento.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("PaymentTypeInformation19", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPaymentTypeInformation19Batch))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPaymentTypeInformation19Single))> _
Public Class PaymentTypeInformation19
    Inherits Object

    ''' <summary>
    ''' Every member is optional. The XmlInclude list lets an instance of either At subclass be
    ''' assigned wherever this type is expected; the serializer then writes it with an xsi:type
    ''' attribute.
    ''' </summary>
    Private _InstrPrty As Priority2Code

    Private _InstrPrtySpecified As Boolean

    Private _SvcLvl As ServiceLevel8Choice

    Private _LclInstrm As LocalInstrument2Choice

    Private _CtgyPurp As CategoryPurpose1Choice

    ''' <remarks/>
    Public Sub New()
        MyBase.New

    End Sub

    ''' <summary>
    ''' Indica il livello di importanza dell&apos;istruzione
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InstrPrty")> _
    Public Property InstrPrty() As Priority2Code
        Get
            ' Priority2Code is an enum, so its default value is always present in memory.
            ' InstrPrtySpecified alone decides whether the element is written.
            Return Me._InstrPrty
        End Get
        Set(ByVal value As Priority2Code)
            Me._InstrPrty = Value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property InstrPrtySpecified() As Boolean
        Get
            ' False by default, so InstrPrty is left out until this is set to True. A file that
            ' contains InstrPrty sets it to True on read.
            Return Me._InstrPrtySpecified
        End Get
        Set(ByVal value As Boolean)
            Me._InstrPrtySpecified = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica il livello di servizio
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SvcLvl")> _
    Public Property SvcLvl() As ServiceLevel8Choice
        Get
            Return Me._SvcLvl
        End Get
        Set(ByVal value As ServiceLevel8Choice)
            Me._SvcLvl = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica lo strumento locale da utilizzare quando elaborata la transazione
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("LclInstrm")> _
    Public Property LclInstrm() As LocalInstrument2Choice
        Get
            Return Me._LclInstrm
        End Get
        Set(ByVal value As LocalInstrument2Choice)
            Me._LclInstrm = Value
        End Set
    End Property

    ''' <summary>
    ''' Motivo del pagamento in base alla categorizzazione definita da ciascuna infrastruttura di pagamento (ad esempio, prodotto
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CtgyPurp")> _
    Public Property CtgyPurp() As CategoryPurpose1Choice
        Get
            Return Me._CtgyPurp
        End Get
        Set(ByVal value As CategoryPurpose1Choice)
            Me._CtgyPurp = Value
        End Set
    End Property
End Class

''' <summary>
''' Scelta di formati per la specifica del livello di servizio.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("ServiceLevel8Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtServiceLevel8Choice))> _
Public Class ServiceLevel8Choice
    Inherits Object

    ''' <summary>
    ''' Choice between Cd and Prtry. This class does not keep them exclusive: each one that is not
    ''' Nothing is written as its own element.
    ''' </summary>
    Private _Cd As String

    Private _Prtry As String

    ''' <remarks/>
    Public Sub New()
        MyBase.New

    End Sub

    ''' <summary>
    ''' Indica il livello di servizio come codice ISO.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1), System.ComponentModel.DataAnnotations.MaxLengthAttribute(4)> _
    <System.Xml.Serialization.XmlElementAttribute("Cd")> _
    Public Property Cd() As String
        Get
            ' A code of 1 to 4 characters. A longer value is stored and written, and fails only
            ' when validated.
            Return Me._Cd
        End Get
        Set(ByVal value As String)
            Me._Cd = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica il livello di servizio come codice proprietario.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1), System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)> _
    <System.Xml.Serialization.XmlElementAttribute("Prtry")> _
    Public Property Prtry() As String
        Get
            ' Up to 35 characters, unlike the 4-character limit on Cd.
            Return Me._Prtry
        End Get
        Set(ByVal value As String)
            Me._Prtry = Value
        End Set
    End Property
End Class

''' <summary>
''' Strumento utilizzato per specificare il servizio.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("LocalInstrument2Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtLocalInstrument2Choice))> _
Public Class LocalInstrument2Choice
    Inherits Object

    ''' <summary>
    ''' Same Cd/Prtry choice as ServiceLevel8Choice. Here both members allow 35 characters.
    ''' </summary>
    Private _Cd As String

    Private _Prtry As String

    ''' <remarks/>
    Public Sub New()
        MyBase.New

    End Sub

    ''' <summary>
    ''' Specifica la transazione di bonifico locale che si desidera avviare (on line, in batch, da e verso...).
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1), System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)> _
    <System.Xml.Serialization.XmlElementAttribute("Cd")> _
    Public Property Cd() As String
        Get
            ' Cd here allows 35 characters, while ServiceLevel8Choice.Cd allows only 4. Copying a
            ' value between the two can pass one check and fail the other.
            Return Me._Cd
        End Get
        Set(ByVal value As String)
            Me._Cd = Value
        End Set
    End Property

    ''' <summary>
    ''' Specifica la transazione di bonifico locale che si desidera avviare.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1), System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)> _
    <System.Xml.Serialization.XmlElementAttribute("Prtry")> _
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set(ByVal value As String)
            Me._Prtry = Value
        End Set
    End Property
End Class

''' <summary>
''' Serie di elementi utilizzati per definire il tasso di cambio, il tipo di tasso di cambio e il contratto di ambio applicato cambiando una denominazione valutaria in una diversa.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("ExchangeRateInformation1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
Public Class ExchangeRateInformation1
    Inherits Object

    ''' <summary>
    ''' XchgRate and RateTp are value types, so each has a Specified flag. Without the flag, an
    ''' absent rate could not be told apart from a rate of zero.
    ''' </summary>
    Private _XchgRate As Decimal

    Private _XchgRateSpecified As Boolean

    Private _RateTp As ExchangeRateType1Code

    Private _RateTpSpecified As Boolean

    Private _CtrctId As String

    ''' <remarks/>
    Public Sub New()
        MyBase.New

    End Sub

    ''' <summary>
    ''' Tasso di cambio (ammontare della valuta controparte), o valore di scambio, utilizzato per convertire una valuta in un&apos;altra.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("XchgRate")> _
    Public Property XchgRate() As Decimal
        Get
            ' Written only when XchgRateSpecified is True. Example: XchgRate = 1.2345 with the
            ' flag still False writes no XchgRate element.
            Return Me._XchgRate
        End Get
        Set(ByVal value As Decimal)
            Me._XchgRate = Value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property XchgRateSpecified() As Boolean
        Get
            ' Set to True by the serializer when XchgRate is present in a file being read. It must
            ' be set by hand when the rate is assigned in code.
            Return Me._XchgRateSpecified
        End Get
        Set(ByVal value As Boolean)
            Me._XchgRateSpecified = Value
        End Set
    End Property

    ''' <summary>
    ''' Modo in cui il tasso di cambio viene applicato.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RateTp")> _
    Public Property RateTp() As ExchangeRateType1Code
        Get
            Return Me._RateTp
        End Get
        Set(ByVal value As ExchangeRateType1Code)
            Me._RateTp = Value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property RateTpSpecified() As Boolean
        Get
            ' Controls RateTp the same way XchgRateSpecified controls XchgRate. The enum's default
            ' value is never written unless this is True.
            Return Me._RateTpSpecified
        End Get
        Set(ByVal value As Boolean)
            Me._RateTpSpecified = Value
        End Set
    End Property

    ''' <summary>
    ''' Contratto di ambio utilizzato tra due parti.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1), System.ComponentModel.DataAnnotations.MaxLengthAttribute(35)> _
    <System.Xml.Serialization.XmlElementAttribute("CtrctId")> _
    Public Property CtrctId() As String
        Get
            ' 1 to 35 characters when validated. Nothing means no CtrctId element is written.
            Return Me._CtrctId
        End Get
        Set(ByVal value As String)
            Me._CtrctId = Value
        End Set
    End Property
End Class

''' <summary>
''' Informazioni identificative di tutte le persone e organizzazioni.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("PartyIdentification32", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPartyIdentification32Cdtr))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPartyIdentification32Dbtr))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPartyIdentification32InitgPty))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPartyIdentification32UltmtCrdt))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtPartyIdentification32UltmtDbtr))> _
Public Class PartyIdentification32
    Inherits Object

    ''' <summary>
    ''' Base type for every party role. The XmlInclude list covers the At role subclasses, so any of
    ''' them can be assigned here and serialized with xsi:type.
    ''' </summary>
    Private _Nm As String

    Private _PstlAdr As PostalAddress6

    Private _Id As Party6Choice

    Private _CtryOfRes As String

    Private _CtctDtls As ContactDetails2

    ''' <remarks/>
    Public Sub New()
        MyBase.New

    End Sub

    ''' <summary>
    ''' Nome della parte identificata.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1), System.ComponentModel.DataAnnotations.MaxLengthAttribute(140)> _
    <System.Xml.Serialization.XmlElementAttribute("Nm")> _
    Public Property Nm() As String
        Get
            ' 1 to 140 characters when validated. Nothing writes no Nm element.
            Return Me._Nm
        End Get
        Set(ByVal value As String)
            Me._Nm = Value
        End Set
    End Property

    ''' <summary>
    ''' Indirizzo postale.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PstlAdr")> _
    Public Property PstlAdr() As PostalAddress6
        Get
            Return Me._PstlAdr
        End Get
        Set(ByVal value As PostalAddress6)
            Me._PstlAdr = Value
        End Set
    End Property

    ''' <summary>
    ''' Identificazione unica della parte.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Id")> _
    Public Property Id() As Party6Choice
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Party6Choice)
            Me._Id = Value
        End Set
    End Property

    ''' <summary>
    ''' Paese di residenza.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{2,2}")> _
    <System.Xml.Serialization.XmlElementAttribute("CtryOfRes")> _
    Public Property CtryOfRes() As String
        Get
            ' RegularExpressionAttribute needs the pattern to match the whole value, so "AT"
            ' passes while "at" and "AUT" fail. Nothing and an empty string pass because the
            ' attribute skips empty values, and an empty string would still be written as an empty
            ' element.
            Return Me._CtryOfRes
        End Get
        Set(ByVal value As String)
            Me._CtryOfRes = Value
        End Set
    End Property

    ''' <summary>
    ''' Informazioni di contatto in capo a partparyticolare.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CtctDtls")> _
    Public Property CtctDtls() As ContactDetails2
        Get
            Return Me._CtctDtls
        End Get
        Set(ByVal value As ContactDetails2)
            Me._CtctDtls = Value
        End Set
    End Property
End Class

''' <summary>
''' Scelta di parte
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("Party6Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtParty6Choice))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtParty6ChoiceDbtr))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtParty6ChoiceInitgPty))> _
Public Class Party6Choice
    Inherits Object

    ''' <summary>
    ''' Choice between OrgId and PrvtId. The class does not stop both from being set; each one that
    ''' is not Nothing is written.
    ''' </summary>
    Private _OrgId As OrganisationIdentification4

    Private _PrvtId As PersonIdentification5

    ''' <remarks/>
    Public Sub New()
        MyBase.New

    End Sub

    ''' <summary>
    ''' Identificazione unica di una organizzazione, come un Codice Fiscale
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrgId")> _
    Public Property OrgId() As OrganisationIdentification4
        Get
            Return Me._OrgId
        End Get
        Set(ByVal value As OrganisationIdentification4)
            Me._OrgId = Value
        End Set
    End Property

    ''' <summary>
    ''' Identificazione unica di una persona, come una carta di identità.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PrvtId")> _
    Public Property PrvtId() As PersonIdentification5
        Get
            Return Me._PrvtId
        End Get
        Set(ByVal value As PersonIdentification5)
            Me._PrvtId = Value
        End Set
    End Property
End Class

''' <summary>
''' Operante, identificabile direttamente attraverso un codice ufficiale.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute("OrganisationIdentification4", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtOrganisationIdentification4))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtOrganisationIdentification4Dbtr))> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(AtOrganisationIdentification4InitgPty))> _
Public Class OrganisationIdentification4
    Inherits Object

    ''' <summary>
    ''' BicOrBei is a single string. Othr is a list that the constructor creates and that callers
    ''' can only add to.
    ''' </summary>
    Private _BicOrBei As String

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _othr As System.Collections.ObjectModel.Collection(Of GenericOrganisationIdentification1)

    '''<remarks/>
    <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{6,6}[A-Z2-9][A-NP-Z0-9]([A-Z0-9]{3,3}){0,1}")>
    <System.Xml.Serialization.XmlElementAttribute("BICOrBEI")>
    Public Property BicOrBei() As String
        Get
            ' The pattern gives 8 or 11 characters: six letters, then a letter or a digit 2 to 9,
            ' then a letter other than O or any digit, then three optional letters or digits.
            ' Example: "AAAABBCC" and "AAAABBCCXXX" pass, while "AAAABB1C" (seventh is 1),
            ' "AAAABBCO" (eighth is O) and any 9- or 10-character value fail. The XML name comes
            ' from the attribute string "BICOrBEI", not from the property name.
            Return Me._BicOrBei
        End Get
        Set(ByVal value As String)
            Me._BicOrBei = Value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Othr")>
    Public Property Othr() As System.Collections.ObjectModel.Collection(Of GenericOrganisationIdentification1)
        Get
            Return Me._othr
        End Get
        Private Set(ByVal value As System.Collections.ObjectModel.Collection(Of GenericOrganisationIdentification1))
            Me._othr = Value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property OthrSpecified() As Boolean
        Get
            ' False for an empty list, so no Othr element is written. Like the other collection
            ' flags, it throws if _othr were ever Nothing.
            Return Me.Othr.Count <> 0
        End Get
    End Property

    '''<remarks/>
    Public Sub New()
        MyBase.New

        ' Created here so OthrSpecified and callers never see Nothing, and so reading a file adds
        ' items to this collection.
        Me._othr = New System.Collections.ObjectModel.Collection(Of GenericOrganisationIdentification1)
    End Sub

End Class

End Namespace
