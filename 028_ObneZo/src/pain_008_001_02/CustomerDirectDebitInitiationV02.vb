Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations


Namespace pain_008_001_02
''' <summary>
''' XmlSerializer matches element and type names case-sensitively, so the XmlType name
''' "CashAccountSEPA1" sets the schema name, not the VB class name. All types here share the
''' pain.008.001.02 namespace, so renaming the class is safe but changing that string is not.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("CashAccountSEPA1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class CashAccountSepa1

    ''' <summary>
    ''' Required only rejects Nothing here, so an account without Id fails validation but can still
    ''' be serialized.
    ''' </summary>
    Private _Id As AccountIdentificationSepa
    ''' <summary>
    ''' RegularExpression checks the whole value, so exactly three capitals such as "EUR" pass and
    ''' "eur" or "EURO" fail. Nothing and an empty string both pass, and a Nothing value writes no
    ''' Ccy element at all.
    ''' </summary>
    Private _Ccy As String

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Identification which unambiguously identifies the account.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Id"), Required(AllowEmptyStrings:=True)>
    Public Property Id() As AccountIdentificationSepa
        Get
            Return Me._Id
        End Get
        Set(ByVal value As AccountIdentificationSepa)
            Me._Id = value
        End Set
    End Property
    ''' <summary>
    ''' Identification of the Currency in which the account is held. This data element must be filled in if the account currency is different from Euro.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Ccy")>
    <RegularExpression("[A-Z]{3,3}")>
    Public Property Ccy() As String
        Get
            Return Me._Ccy
        End Get
        Set(ByVal value As String)
            Me._Ccy = value
        End Set
    End Property
End Class



''' <summary>
''' This has the same Id element as CashAccountSepa1 but no Ccy, so no currency element can ever be
''' written from this type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("CashAccountSEPA2", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class CashAccountSepa2

    Private _Id As AccountIdentificationSepa

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Identification which unambiguously identifies the account.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Id"), Required(AllowEmptyStrings:=True)>
    Public Property Id() As AccountIdentificationSepa
        Get
            Return Me._Id
        End Get
        Set(ByVal value As AccountIdentificationSepa)
            Me._Id = value
        End Set
    End Property

End Class


<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("CategoryPurposeSEPA", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class CategoryPurposeSepa

    ''' <summary>
    ''' MinLength(1) rejects an empty string even though Required allows one, so valid values are 1
    ''' to 4 characters.
    ''' </summary>
    Private _Cd As String

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Category purpose, as published in an external purpose code list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cd"), Required(AllowEmptyStrings:=True), MinLength(1), MaxLength(4)>
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set(ByVal value As String)
            Me._Cd = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("CreditorReferenceInformationSEPA1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class CreditorReferenceInformationSepa1

    Private _Tp As CreditorReferenceTypeSepa

    ''' <summary>
    ''' The value must be 1 to 35 characters. Per the Description, any check digit in it need not be
    ''' validated by the receiving bank.
    ''' </summary>
    Private _Ref As String

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Reference information (normally provided by the Creditor) to allow the identification of the underlying documents.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Tp"), Required(AllowEmptyStrings:=True)>
    Public Property Tp() As CreditorReferenceTypeSepa
        Get
            Return Me._Tp
        End Get
        Set(ByVal value As CreditorReferenceTypeSepa)
            Me._Tp = value
        End Set
    End Property
    ''' <summary>
    ''' Reference information (normally provided by the Creditor) to allow the identification of the underlying documents.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Ref"), Required(AllowEmptyStrings:=True), MinLength(1), MaxLength(35), Description("If a Creditor Reference contains a check digit, the receiving bank is not required to validate this. If the receiving bank validates the check digit and if this validation fails, the bank may continue its processing and send the transaction to the next party in the chain.")>
    Public Property Ref() As String
        Get
            Return Me._Ref
        End Get
        Set(ByVal value As String)
            Me._Ref = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("CreditorReferenceTypeSEPA", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class CreditorReferenceTypeSepa

    Private _CdOrPrtry As CreditorReferenceTypeCodeSepa

    ''' <summary>
    ''' MinLength and MaxLength both accept Nothing, so the rule in the summary that an issuer must
    ''' be present for 'SCOR' is not enforced here and is left to the caller.
    ''' </summary>
    Private _Issr As String

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Entry specifying the type of Creditor Reference, e.g. Creditor Reference is generated by an invoicing system. 
    ''' If no specific Reference Type is selected, the type of reference is proprietary and the code 'SCOR' must be used to specify that the content 
    ''' of the tag is a Creditor Reference
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CdOrPrtry"), Required(AllowEmptyStrings:=True)>
    Public Property CdOrPrtry() As CreditorReferenceTypeCodeSepa
        Get
            Return Me._CdOrPrtry
        End Get
        Set(ByVal value As CreditorReferenceTypeCodeSepa)
            Me._CdOrPrtry = value
        End Set
    End Property
    ''' <summary>
    ''' The issuer identifies the party specifying the type and value of a Creditor Reference. The issuer is optional. However, if the Creditor Reference Type is 'SCOR' there must be 
    ''' an issuer and this must be set to the Creditor's BIC or LEI
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Issr"), MinLength(1), MaxLength(35)>
    Public Property Issr() As String
        Get
            Return Me._Issr
        End Get
        Set(ByVal value As String)
            Me._Issr = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("CreditorReferenceTypeCodeSEPA", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class CreditorReferenceTypeCodeSepa

    Private _Cd As DocumentType3CodeSepa

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Type of Creditor Reference. 
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cd"), Required(AllowEmptyStrings:=True)>
    Public Property Cd() As DocumentType3CodeSepa
        Get
            Return Me._Cd
        End Get
        Set(ByVal value As DocumentType3CodeSepa)
            Me._Cd = value
        End Set
    End Property

End Class
''' <summary>
''' The DataAnnotations attributes in these classes are checked only when a Validator is run.
''' XmlSerializer writes whatever the properties hold. Validator.TryValidateObject does not descend
''' into nested objects such as GrpHdr or the PmtInf items, so each object has to be validated on
''' its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("CustomerDirectDebitInitiationV02", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class CustomerDirectDebitInitiationV02

    Private _GrpHdr As GroupHeaderSdd

    ''' <summary>
    ''' XmlElement on a collection property makes every item a repeated PmtInf element directly
    ''' under this message, with no wrapper element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _pmtInf As Collections.ObjectModel.Collection(Of PaymentInstructionInformationSdd)

    Public Sub New()
        MyBase.New()
        ' The collection is created up front so callers can Add to PmtInf at once. The setter can
        ' still replace it with Nothing.
        Me._pmtInf = New System.Collections.ObjectModel.Collection(Of PaymentInstructionInformationSdd)()
    End Sub
    ''' <summary>
    ''' Set of characteristics of the CustomerDirectDebitInitiation message.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("GrpHdr"), Required(AllowEmptyStrings:=True)>
    Public Property GrpHdr() As GroupHeaderSdd
        Get
            Return Me._GrpHdr
        End Get
        Set(ByVal value As GroupHeaderSdd)
            Me._GrpHdr = value
        End Set
    End Property

    ''' <summary>
    ''' Individual transaction information.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PmtInf"), Required(AllowEmptyStrings:=True)>
    Public Property PmtInf() As System.Collections.ObjectModel.Collection(Of PaymentInstructionInformationSdd)
        Get
            Return Me._pmtInf
        End Get
        Set(ByVal value As System.Collections.ObjectModel.Collection(Of PaymentInstructionInformationSdd))
            ' With Nothing assigned, no PmtInf element is written, and Required then fails
            ' validation.
            Me._pmtInf = value
        End Set
    End Property

End Class
''' <summary>
''' GroupHeader
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("GroupHeaderSDD", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class GroupHeaderSdd

    ''' <summary>
    ''' Nothing fails Required. An empty string passes Required, and RegularExpression skips empty
    ''' values. A non-empty value must be 1 to 35 characters taken from letters, digits and the
    ''' listed punctuation, e.g. "BATCH-0001/A".
    ''' </summary>
    Private _MsgId As String

    ''' <summary>
    ''' Date is a value type, so Required can never fail on it. An unset value is written as the
    ''' minimum date. The DateTime Kind decides the offset written: Utc adds "Z", Local adds the
    ''' local offset, and Unspecified adds none.
    ''' </summary>
    Private _CreDtTm As Date

    ''' <summary>
    ''' This is held as a string so up to 15 digits fit, which is beyond what Integer allows.
    ''' Leading zeros pass the pattern. Nothing in these classes ties this value to the number of
    ''' transactions actually added.
    ''' </summary>
    Private _NbOfTxs As String

    ''' <summary>
    ''' The total is a plain sum of the amounts with currencies ignored. For example, 10.50 and 4.25
    ''' give 14.75.
    ''' </summary>
    Private _CtrlSum As Decimal

    ''' <summary>
    ''' While this is False, CtrlSum is left out of the XML, even if it holds a value. When reading,
    ''' the serializer sets this to True only if a CtrlSum element was present.
    ''' </summary>
    Private _CtrlSumSpecified As Boolean

    Private _InitgPty As PartyIdentificationSepa1

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Message Identification assigned by the Sender to unambiguously identify the message. 
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MsgId"), Required(AllowEmptyStrings:=True),
        RegularExpression("([A-Za-z0-9]|[\+|\?|/|\-|:|\(|\)|\.|,|'| ]){1,35}")>
    Public Property MsgId() As String
        Get
            Return Me._MsgId
        End Get
        Set(ByVal value As String)
            Me._MsgId = value
        End Set
    End Property
    ''' <summary>
    ''' Date and time at which the message was created by the Sender.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CreDtTm", DataType:="dateTime"), Required(AllowEmptyStrings:=True)>
    Public Property CreDtTm() As Date
        Get
            Return Me._CreDtTm
        End Get
        Set(ByVal value As Date)
            Me._CreDtTm = value
        End Set
    End Property


    ''' <summary>
    ''' Number of individual transactions contained in the message
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("NbOfTxs"), Required(AllowEmptyStrings:=True),
        RegularExpression("[0-9]{1,15}")>
    Public Property NbOfTxs() As String
        Get
            Return Me._NbOfTxs
        End Get
        Set(ByVal value As String)
            Me._NbOfTxs = value
        End Set
    End Property

    ''' <summary>
    ''' Total of all individual amounts included in the message, irrespective of currencies
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CtrlSum")>
    Public Property CtrlSum() As Decimal
        Get
            Return Me._CtrlSum
        End Get
        Set(ByVal value As Decimal)
            Me._CtrlSum = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer links a public Boolean named "&lt;member&gt;Specified" to that member.
    ''' XmlIgnore keeps this flag itself from being written as an element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property CtrlSumSpecified() As Boolean
        Get
            Return Me._CtrlSumSpecified
        End Get
        Set(ByVal value As Boolean)
            Me._CtrlSumSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Party that issues the message. This is the original sender of the message or could be either  the creditor or the debtor or their agents..
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InitgPty"), Required(AllowEmptyStrings:=True)>
    Public Property InitgPty() As PartyIdentificationSepa1
        Get
            Return Me._InitgPty
        End Get
        Set(ByVal value As PartyIdentificationSepa1)
            Me._InitgPty = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("PartyIdentificationSEPA1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class PartyIdentificationSepa1

    ''' <summary>
    ''' An empty string fails MinLength(1), while Nothing passes and writes no Nm element. Anything
    ''' over 70 characters fails MaxLength.
    ''' </summary>
    Private _Nm As String

    Private _Id As PartySepaChoice

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Name of the party.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Nm"), MinLength(1), MaxLength(70), Description("‘Name’ is limited to 70 characters in length.")>
    Public Property Nm() As String
        Get
            Return Me._Nm
        End Get
        Set(ByVal value As String)
            Me._Nm = value
        End Set
    End Property

    ''' <summary>
    ''' Unambiguous identification of the party.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Id")>
    Public Property Id() As PartySepaChoice
        Get
            Return Me._Id
        End Get
        Set(ByVal value As PartySepaChoice)
            Me._Id = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("PartySEPAChoice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class PartySepaChoice

    ''' <summary>
    ''' Both branches are plain properties, so nothing here stops OrgId and PrvtId from both being
    ''' set and both written. The caller must fill only one.
    ''' </summary>
    Private _OrgId As OrganisationIdentificationSepaChoice

    Private _PrvtId As PersonIdentificationSepa1Choice

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Identifies an organisation.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrgId"), Description("Either ‘BIC or BEI’ or one occurrence of ‘Other’ is allowed.")>
    Public Property OrgId() As OrganisationIdentificationSepaChoice
        Get
            Return Me._OrgId
        End Get
        Set(ByVal value As OrganisationIdentificationSepaChoice)
            Me._OrgId = value
        End Set
    End Property
    ''' <summary>
    ''' Identifies a private person. Either ‘Date and Place of Birth’ or one occurrence of ‘Other’ is allowed
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PrvtId"), Description("Either ‘Date and Place of Birth’ or one occurrence of ‘Other’ is allowed")>
    Public Property PrvtId() As PersonIdentificationSepa1Choice
        Get
            Return Me._PrvtId
        End Get
        Set(ByVal value As PersonIdentificationSepa1Choice)
            Me._PrvtId = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("OrganisationIdentificationSEPAChoice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class OrganisationIdentificationSepaChoice


    ''' <summary>
    ''' The value must be 8 or 11 characters: six letters, then a letter or a digit 2 to 9, then any
    ''' capital but O or any digit, and an optional three-character branch. "ABCDEFGH" and
    ''' "ABCDEFGHXXX" pass, but "ABCDEF1H" fails on the 1.
    ''' </summary>
    Private _BicOrBei As String

    ''' <summary>
    ''' Only one of BicOrBei and Othr should be set, per the Description on OrgId. This class does
    ''' not enforce that.
    ''' </summary>
    Private _Othr As GenericOrganisationIdentification1

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Code allocated to a financial institution by the ISO 9362 Registration Authority, as described in ISO 9362 "Banking - Banking telecommunication
    ''' messages - Bank identifier code (BIC)". The code can be either a Business identifier code (BIC) or a Bank Entity Identifier (BEI). http://www.europeanpaymentscouncil.eu/documents/sdd_bici_guidance_1.1.pdf
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BICOrBEI"), RegularExpression("[A-Z]{6,6}[A-Z2-9][A-NP-Z0-9]([A-Z0-9]{3,3}){0,1}")>
    Public Property BicOrBei() As String
        Get
            Return Me._BicOrBei
        End Get
        Set(ByVal value As String)
            Me._BicOrBei = value
        End Set
    End Property

    ''' <summary>
    ''' Unique and unambiguous identification for a party.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Othr")>
    Public Property Othr() As GenericOrganisationIdentification1
        Get
            Return Me._Othr
        End Get
        Set(ByVal value As GenericOrganisationIdentification1)
            Me._Othr = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("GenericOrganisationIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class GenericOrganisationIdentification1

    ''' <summary>
    ''' Per the summary, a Creditor Identifier is allowed here. An empty string fails MinLength(1),
    ''' and values over 35 characters fail MaxLength.
    ''' </summary>
    Private _Id As String

    ''' <summary>
    ''' Per the summary, the scheme name holds only one occurrence of either 'Code' or
    ''' 'Proprietary'. This is not checked here.
    ''' </summary>
    Private _SchmeNm As OrganisationIdentificationSchemeName1Choice

    Private _Issr As String

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Identification assigned by an institution. ‘Creditor Identifier’ is allowed.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Id"), Required(AllowEmptyStrings:=True), MinLength(1), MaxLength(35)>
    Public Property Id() As String
        Get
            Return Me._Id
        End Get
        Set(ByVal value As String)
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the identification scheme.  Only one occurence of either ‘Code’ or ‘Proprietary’ is
    ''' allowed.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SchmeNm")>
    Public Property SchmeNm() As OrganisationIdentificationSchemeName1Choice
        Get
            Return Me._SchmeNm
        End Get
        Set(ByVal value As OrganisationIdentificationSchemeName1Choice)
            Me._SchmeNm = value
        End Set
    End Property

    ''' <summary>
    ''' Entity that assigns the identification.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Issr"), MinLength(1), MaxLength(35)>
    Public Property Issr() As String
        Get
            Return Me._Issr
        End Get
        Set(ByVal value As String)
            Me._Issr = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("OrganisationIdentificationSchemeName1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class OrganisationIdentificationSchemeName1Choice


    ''' <summary>
    ''' Cd (1 to 4 characters) and Prtry (1 to 35 characters) are alternatives, but both can be set
    ''' and both written. The caller keeps to one.
    ''' </summary>
    Private _Cd As String

    Private _Prtry As String

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Name of the identification scheme, in a coded form as published in an external list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cd"), MinLength(1), MaxLength(4)>
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set(ByVal value As String)
            Me._Cd = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the identification scheme, in a free text form.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Prtry"), MinLength(1), MaxLength(35)>
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set(ByVal value As String)
            Me._Prtry = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("PersonIdentificationSEPA1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class PersonIdentificationSepa1Choice

    ''' <summary>
    ''' Either DtAndPlcOfBirth or Othr is allowed, not both. Both are plain properties, so this
    ''' class does not enforce that.
    ''' </summary>
    Private _DtAndPlcOfBirth As DateAndPlaceOfBirth

    Private _Othr As GenericPersonIdentification1

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Date and place of birth of the person specified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DtAndPlcOfBirth")>
    Public Property DtAndPlcOfBirth() As DateAndPlaceOfBirth
        Get
            Return Me._DtAndPlcOfBirth
        End Get
        Set(ByVal value As DateAndPlaceOfBirth)
            Me._DtAndPlcOfBirth = value
        End Set
    End Property

    ''' <summary>
    ''' Unique and unambiguous identification for a party.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Othr")>
    Public Property Othr() As GenericPersonIdentification1
        Get
            Return Me._Othr
        End Get
        Set(ByVal value As GenericPersonIdentification1)
            Me._Othr = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("DateAndPlaceOfBirth", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class DateAndPlaceOfBirth


    ''' <summary>
    ''' DataType "date" writes only the calendar date, so any time part is dropped. As a value type,
    ''' this is never rejected by Required.
    ''' </summary>
    Private _BirthDt As Date

    ''' <summary>
    ''' This is optional because MinLength and MaxLength pass on Nothing. An empty string still
    ''' fails MinLength(1).
    ''' </summary>
    Private _PrvcOfBirth As String

    ''' <summary>
    ''' Nothing fails Required, an empty string fails MinLength(1), and values over 35 characters
    ''' fail MaxLength.
    ''' </summary>
    Private _CityOfBirth As String

    ''' <summary>
    ''' The value must be exactly two capital letters, so "de" or "DEU" fail. An empty string passes
    ''' the pattern check, and only Nothing fails Required.
    ''' </summary>
    Private _CtryOfBirth As String

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Date on which the person was born.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BirthDt", DataType:="date"), Required(AllowEmptyStrings:=True)>
    Public Property BirthDt() As Date
        Get
            Return Me._BirthDt
        End Get
        Set(ByVal value As Date)
            Me._BirthDt = value
        End Set
    End Property

    ''' <summary>
    ''' Province where the person was born.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PrvcOfBirth"), MinLength(1), MaxLength(35)>
    Public Property PrvcOfBirth() As String
        Get
            Return Me._PrvcOfBirth
        End Get
        Set(ByVal value As String)
            Me._PrvcOfBirth = value
        End Set
    End Property

    ''' <summary>
    ''' City where the person was born.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CityOfBirth"), Required(AllowEmptyStrings:=True), MinLength(1), MaxLength(35)>
    Public Property CityOfBirth() As String
        Get
            Return Me._CityOfBirth
        End Get
        Set(ByVal value As String)
            Me._CityOfBirth = value
        End Set
    End Property


    <System.Xml.Serialization.XmlElementAttribute("CtryOfBirth"), Required(AllowEmptyStrings:=True), RegularExpression("[A-Z]{2,2}")>
    Public Property CtryOfBirth() As String
        Get
            Return Me._CtryOfBirth
        End Get
        Set(ByVal value As String)
            Me._CtryOfBirth = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("GenericPersonIdentification1", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class GenericPersonIdentification1

    Private _Id As String

    ''' <summary>
    ''' Like the organisation scheme choice, PersonIdentificationSchemeName1Choice leaves it to the
    ''' caller to set only one of Cd and Prtry.
    ''' </summary>
    Private _SchmeNm As PersonIdentificationSchemeName1Choice

    Private _Issr As String

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Unique and unambiguous identification for a party.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Id"), Required(AllowEmptyStrings:=True), MinLength(1), MaxLength(35)>
    Public Property Id() As String
        Get
            Return Me._Id
        End Get
        Set(ByVal value As String)
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the identification scheme.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SchmeNm")>
    Public Property SchmeNm() As PersonIdentificationSchemeName1Choice
        Get
            Return Me._SchmeNm
        End Get
        Set(ByVal value As PersonIdentificationSchemeName1Choice)
            Me._SchmeNm = value
        End Set
    End Property

    ''' <summary>
    ''' Entity that assigns the identification.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Issr"), MinLength(1), MaxLength(35)>
    Public Property Issr() As String
        Get
            Return Me._Issr
        End Get
        Set(ByVal value As String)
            Me._Issr = value
        End Set
    End Property

End Class
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute("PersonIdentificationSchemeName1Choice", [Namespace]:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.02")> _
Public Class PersonIdentificationSchemeName1Choice


    ''' <summary>
    ''' Cd (1 to 4 characters) and Prtry (1 to 35 characters) are alternatives. Nothing here
    ''' prevents setting both, and if both are set, both are written.
    ''' </summary>
    Private _Cd As String

    Private _Prtry As String

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Name of the identification scheme, in a coded form as published in an external list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Cd"), MinLength(1), MaxLength(4)>
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set(ByVal value As String)
            Me._Cd = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the identification scheme, in a free text form.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Prtry"), MinLength(1), MaxLength(35)>
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set(ByVal value As String)
            Me._Prtry = value
        End Set
    End Property

End Class


End Namespace
