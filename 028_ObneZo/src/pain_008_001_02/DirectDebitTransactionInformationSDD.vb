' Holds one direct debit transaction of the pain.008.001.02 message as a plain object that
' XmlSerializer maps to XML, with each public property written as a child element in the namespace
' set on the class. The object only stores values and checks nothing itself. The DataAnnotations
' attributes take effect only when a caller runs a validator such as
' System.ComponentModel.DataAnnotations.Validator. Instances are collected in
' PaymentInstructionInformationSdd.DrctDbtTxInf, and each one holds a DirectDebitTransactionSdd
' for the mandate data. ChrgBr is a value type, so it is paired with ChrgBrSpecified to allow the
' element to be left out.
Namespace pain_008_001_02
''' <summary>
''' The XML type name keeps the schema's upper-case SDD while the class name uses Sdd; the
''' serializer takes the name and namespace from this attribute, so renaming the class leaves the
''' XML unchanged. DebuggerStepThrough makes the debugger step over these accessors, and moving a
''' property can change element order in the output because no Order argument is set.
''' </summary>
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Xml.Serialization.XmlTypeAttribute("DirectDebitTransactionInformationSDD", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class DirectDebitTransactionInformationSdd
    ''' <summary>
    ''' Every reference-typed backing field starts as Nothing, and XmlSerializer omits an element
    ''' whose property is Nothing, even when that property carries Required.
    ''' </summary>
    Private _PmtId As PaymentIdentificationSepa

    Private _InstdAmt As ActiveOrHistoricCurrencyAndAmountSepa

    ''' <summary>
    ''' The enum's default is its zero member, and that value is written only while ChrgBrSpecified
    ''' is True.
    ''' </summary>
    Private _ChrgBr As ChargeBearerTypeSepaCode

    Private _ChrgBrSpecified As Boolean

    Private _DrctDbtTx As DirectDebitTransactionSdd

    Private _UltmtCdtr As PartyIdentificationSepa1

    Private _DbtrAgt As BranchAndFinancialInstitutionIdentificationSepa3

    Private _Dbtr As PartyIdentificationSepa2

    Private _DbtrAcct As CashAccountSepa2

    Private _UltmtDbtr As PartyIdentificationSepa1

    Private _Purp As PurposeSepa

    Private _RmtInf As RemittanceInformationSepa1Choice

    ''' <summary>
    ''' Required with AllowEmptyStrings True makes a validator reject only Nothing, so for this
    ''' object-typed property it just means PmtId must be assigned before validation passes.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("PmtId")>
    Public Property PmtId() As PaymentIdentificationSepa
        Get
            Return Me._PmtId
        End Get
        Set(ByVal value As PaymentIdentificationSepa)
            Me._PmtId = value
        End Set
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("InstdAmt")>
    Public Property InstdAmt() As ActiveOrHistoricCurrencyAndAmountSepa
        Get
            Return Me._InstdAmt
        End Get
        Set(ByVal value As ActiveOrHistoricCurrencyAndAmountSepa)
            Me._InstdAmt = value
        End Set
    End Property

    ''' <summary>
    ''' Setting ChrgBr alone changes nothing in the output; ChrgBrSpecified must also be True for
    ''' the element to appear.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("It is recommended that this element be specified at ‘Payment Information’ leve" &
        "l.")>
    <System.Xml.Serialization.XmlElementAttribute("ChrgBr")>
    Public Property ChrgBr() As ChargeBearerTypeSepaCode
        Get
            Return Me._ChrgBr
        End Get
        Set(ByVal value As ChargeBearerTypeSepaCode)
            Me._ChrgBr = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer treats a public Boolean named ChrgBrSpecified as the presence flag for ChrgBr.
    ''' When it is False no ChrgBr element is written, and on reading the serializer sets it True if
    ''' the element was present. XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property ChrgBrSpecified() As Boolean
        Get
            Return Me._ChrgBrSpecified
        End Get
        Set(ByVal value As Boolean)
            Me._ChrgBrSpecified = value
        End Set
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("DrctDbtTx")>
    Public Property DrctDbtTx() As DirectDebitTransactionSdd
        Get
            Return Me._DrctDbtTx
        End Get
        Set(ByVal value As DirectDebitTransactionSdd)
            Me._DrctDbtTx = value
        End Set
    End Property

    ''' <summary>
    ''' This UltmtCdtr is independent of the one on PaymentInstructionInformationSdd; nothing here
    ''' copies or compares the two.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("This data element may be present either at ‘Payment Information’ or at ‘Direc" &
        "t Debit Transaction Information’ level.")>
    <System.Xml.Serialization.XmlElementAttribute("UltmtCdtr")>
    Public Property UltmtCdtr() As PartyIdentificationSepa1
        Get
            Return Me._UltmtCdtr
        End Get
        Set(ByVal value As PartyIdentificationSepa1)
            Me._UltmtCdtr = value
        End Set
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("DbtrAgt")>
    Public Property DbtrAgt() As BranchAndFinancialInstitutionIdentificationSepa3
        Get
            Return Me._DbtrAgt
        End Get
        Set(ByVal value As BranchAndFinancialInstitutionIdentificationSepa3)
            Me._DbtrAgt = value
        End Set
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("Dbtr")>
    Public Property Dbtr() As PartyIdentificationSepa2
        Get
            Return Me._Dbtr
        End Get
        Set(ByVal value As PartyIdentificationSepa2)
            Me._Dbtr = value
        End Set
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("DbtrAcct")>
    Public Property DbtrAcct() As CashAccountSepa2
        Get
            Return Me._DbtrAcct
        End Get
        Set(ByVal value As CashAccountSepa2)
            Me._DbtrAcct = value
        End Set
    End Property

    ''' <summary>
    ''' No Required attribute, so leaving UltmtDbtr as Nothing passes validation and simply omits
    ''' the element; the mandate condition in the description is not checked by code.
    ''' </summary>
    <System.ComponentModel.DescriptionAttribute("Mandatory if provided by the debtor in the mandate.")>
    <System.Xml.Serialization.XmlElementAttribute("UltmtDbtr")>
    Public Property UltmtDbtr() As PartyIdentificationSepa1
        Get
            Return Me._UltmtDbtr
        End Get
        Set(ByVal value As PartyIdentificationSepa1)
            Me._UltmtDbtr = value
        End Set
    End Property

    ''' <summary>
    ''' Purp and RmtInf are optional in the same way: with Nothing they are skipped on write and
    ''' stay Nothing after reading XML that lacks them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Purp")>
    Public Property Purp() As PurposeSepa
        Get
            Return Me._Purp
        End Get
        Set(ByVal value As PurposeSepa)
            Me._Purp = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("RmtInf")>
    Public Property RmtInf() As RemittanceInformationSepa1Choice
        Get
            Return Me._RmtInf
        End Get
        Set(ByVal value As RemittanceInformationSepa1Choice)
            Me._RmtInf = value
        End Set
    End Property
End Class
End Namespace
