Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Namespace pain_001_001_03_003

  '   Information that locates and identifies a specific party.
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("GenericOrganisationIdentification1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  <XmlInclude(GetType(AtGenericOrganisationIdentification1))> _
  <XmlInclude(GetType(AtGenericOrganisationIdentification1Dbtr))> _
  <XmlInclude(GetType(AtGenericOrganisationIdentification1InitgPty))> _
  Public Class GenericOrganisationIdentification1

#Region " Fields "

    ''' <summary>
    ''' XmlSerializer reads and writes only public members, so these fields reach the XML only
    ''' through the properties below. The XmlInclude list lets a member typed as this class hold one
    ''' of the At subclasses; that object is then written with an xsi:type attribute and read back
    ''' as the same subclass.
    ''' </summary>
    Private _Id As String
    ''' <summary>
    ''' When SchmeNm is Nothing, no SchmeNm element is written.
    ''' </summary>
    Private _SchmeNm As OrganisationIdentificationSchemeName1Choice
    ''' <summary>
    ''' Issr has no Required attribute, so Nothing passes validation and the Issr element is left
    ''' out. An empty string still fails MinLength(1).
    ''' </summary>
    Private _Issr As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to create instances when it reads a
    ''' file. Without one, building a serializer for this type fails.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

#Region " Methods "

#End Region

#Region " Properties "

    ''' <summary>
    '''   Unique and unambiguous identification of an organisation.
    '''   Identifier of the organisation.
    '''   Usage: The organisation identifier can be an identifier issued by an institution and assigned to the organisation, or an identifier assigned by an organisation and agreed to by an institution.
    '''   Usage: If an other identifier type is used, then "OrganisationIdentificationSchemeName" should be completed.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("Id")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    <Required(AllowEmptyStrings:=True)> _
    Public Property Id() As String
      Get
        ' Nothing fails Required. An empty string passes Required, because AllowEmptyStrings is
        ' True, but fails MinLength(1). A 36-character value fails MaxLength(35).
        Return _Id
      End Get
      Set(ByVal value As String)
        ' Assignment does not check these rules, and XmlSerializer writes the value as it stands.
        ' MinLength, MaxLength and Required apply only when the object is checked through the
        ' DataAnnotations Validator.
        _Id = value
      End Set
    End Property

    ''' <summary>
    '''   Name of the identification scheme.
    ''' </summary>
    <XmlElement("SchmeNm")> _
    Public Property SchmeNm() As OrganisationIdentificationSchemeName1Choice
      Get
        Return _SchmeNm
      End Get
      Set(ByVal value As OrganisationIdentificationSchemeName1Choice)
        _SchmeNm = value
      End Set
    End Property

    ''' <summary>
    '''   Entity that assigns the identification.
    '''   Usage: If an other identifier type is used, then "OrganisationIdentificationSchemeNameIdentification" should be completed.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("Issr")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    Public Property Issr() As String
      Get
        Return _Issr
      End Get
      Set(ByVal value As String)
        _Issr = value
      End Set
    End Property

#End Region

  End Class

  '   Organisation identification schemes are entered in the element name (identifier type).
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("OrganisationIdentificationSchemeName1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  <XmlInclude(GetType(AtOrganisationIdentificationSchemeName1Choice))> _
  <XmlInclude(GetType(AtOrganisationIdentificationSchemeName1ChoiceInitgPty))> _
  Public Class OrganisationIdentificationSchemeName1Choice
#Region " Fields "

    ''' <summary>
    '''   Name of the identification scheme, in a coded form as published in an external list.
    '''   [Min Length: 1]
    '''   [Max Length: 4]
    ''' </summary>
    Private _Cd As String

    ''' <summary>
    '''   Name of the identification scheme, in a free text form.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    Private _Prtry As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Cd and Prtry both start as Nothing, so a fresh instance set as SchmeNm writes an empty
    ''' SchmeNm element. Nothing here makes Cd and Prtry exclusive: each one that is not Nothing is
    ''' written.
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Name of the identification scheme, in a coded form as published in an external list.
    '''   [Min Length: 1]
    '''   [Max Length: 4]
    ''' </summary>
    <XmlElement("Cd")> _
    <MinLength(1)> _
    <MaxLength(4)> _
    Public Property Cd() As String
      Get
        ' MaxLength(4) accepts "ABCD" but rejects "ABCDE". Nothing passes and is omitted from the
        ' output.
        Return _Cd
      End Get
      Set(ByVal value As String)
        _Cd = value
      End Set
    End Property

    ''' <summary>
    '''   Name of the identification scheme, in a free text form.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("Prtry")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    Public Property Prtry() As String
      Get
        Return _Prtry
      End Get
      Set(ByVal value As String)
        _Prtry = value
      End Set
    End Property

#End Region

  End Class

  '   Specifies the identification of a person.
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("PersonIdentification5", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  <XmlInclude(GetType(AtPersonIdentification5))> _
  Public Class PersonIdentification5

#Region " Fields "

    Private _DtAndPlcOfBirth As DateAndPlaceOfBirth
    <XmlIgnore()> _
    Private _othr As Collection(Of GenericPersonIdentification1)

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Othr has a private setter, so XmlSerializer fills it on reading by calling Add on the
    ''' collection the getter returns. The collection must exist before that happens. OthrSpecified
    ''' also reads Count, which would throw on Nothing.
    ''' </summary>
    Public Sub New()
      _othr = New Collection(Of GenericPersonIdentification1)
    End Sub
#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Date and place of birth.
    ''' </summary>
    <XmlElement("DtAndPlcOfBirth")> _
    Public Property DtAndPlcOfBirth() As DateAndPlaceOfBirth
      Get
        Return _DtAndPlcOfBirth
      End Get
      Set(ByVal value As DateAndPlaceOfBirth)
        _DtAndPlcOfBirth = value
      End Set
    End Property

    ''' <summary>
    '''   Unique and unambiguous way to identify a person.
    ''' </summary>
    <XmlElement("Othr")> _
    Public Property Othr() As Collection(Of GenericPersonIdentification1)
      Get
        Return _othr
      End Get
      Private Set(ByVal value As Collection(Of GenericPersonIdentification1))
        _othr = value
      End Set
    End Property
    ''' <summary>
    ''' This flag is computed from the item count and has no setter. XmlSerializer omits Othr when
    ''' it returns False, and reading needs no flag to be set. With 0 items no Othr element is
    ''' written; with 2 items, two sibling Othr elements are written, with no wrapper.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property OthrSpecified() As Boolean
      Get
        Return Me.Othr.Count <> 0
      End Get
    End Property

#End Region

  End Class

  '   Information recorded in relation to the birth of a person.
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("DateAndPlaceOfBirth", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  <XmlInclude(GetType(AtDateAndPlaceOfBirth))> _
  Public Class DateAndPlaceOfBirth

#Region " Fields "

    ''' <summary>
    '''   Date on which a person was born.
    ''' </summary>
    Private _BirthDt As DateTime

    ''' <summary>
    '''   Province where a person was born.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    Private _PrvcOfBirth As String

    ''' <summary>
    '''   City where a person was born.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    Private _CityOfBirth As String

    ''' <summary>
    '''   Country where a person was born.
    '''   [Format: ISO 3166, 2 character alphabetic code
    '''   [Min Length: 2]
    '''   [Max Length: 2]]
    ''' </summary>
    Private _CtryOfBirth As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' BirthDt starts as DateTime.MinValue. Because there is no BirthDtSpecified flag, the date is
    ''' always written, so an unset date comes out as 0001-01-01.
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Date on which a person was born.
    ''' </summary>
    <XmlElement("BirthDt", DataType:="date")> _
    <Required(AllowEmptyStrings:=True)> _
    Public Property BirthDt() As DateTime
      Get
        ' DataType "date" writes only the date part. For example, 17 May 1980 14:30 is written as
        ' 1980-05-17, so the time of day is lost on a round trip.
        Return _BirthDt
      End Get
      Set(ByVal value As DateTime)
        _BirthDt = value
      End Set
    End Property

    ''' <summary>
    '''   Province where a person was born.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("PrvcOfBirth")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    Public Property PrvcOfBirth() As String
      Get
        ' PrvcOfBirth is optional. Nothing passes validation and writes no element, while an empty
        ' string fails MinLength(1).
        Return _PrvcOfBirth
      End Get
      Set(ByVal value As String)
        _PrvcOfBirth = value
      End Set
    End Property

    ''' <summary>
    '''   City where a person was born.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("CityOfBirth")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    <Required(AllowEmptyStrings:=True)> _
    Public Property CityOfBirth() As String
      Get
        ' CityOfBirth combines Required with MinLength(1). Nothing fails Required, an empty string
        ' fails MinLength, and 1 to 35 characters pass.
        Return _CityOfBirth
      End Get
      Set(ByVal value As String)
        _CityOfBirth = value
      End Set
    End Property

    ''' <summary>
    '''   Country where a person was born.
    '''   [Format: ISO 3166, 2 character alphabetic code
    '''   [Min Length: 2]
    '''   [Max Length: 2]]
    ''' </summary>
    <XmlElement("CtryOfBirth")> _
    <RegularExpression("[A-Z]{2,2}")> _
    <Required(AllowEmptyStrings:=True)> _
    Public Property CtryOfBirth() As String
      Get
        ' RegularExpressionAttribute requires the whole value to match. "AT" passes, while "at" or
        ' "AUT" fails. An empty string passes both the pattern and
        ' Required(AllowEmptyStrings:=True); only Nothing is rejected.
        Return _CtryOfBirth
      End Get
      Set(ByVal value As String)
        _CtryOfBirth = value
      End Set
    End Property
#End Region

  End Class


  '   Unique and unambiguous identification of a person.
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("GenericPersonIdentification1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  <XmlInclude(GetType(AtGenericPersonIdentification1))> _
  Public Class GenericPersonIdentification1
#Region " Fields "

    ''' <summary>
    '''   Identifier of the person.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    Private _Id As String

    ''' <summary>
    '''   Name of the identification scheme.
    ''' </summary>
    Private _SchmeNm As PersonIdentificationSchemeName1Choice

    ''' <summary>
    '''   Entity that assigns the identification.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    Private _Issr As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' These rules match GenericOrganisationIdentification1. Id fails validation on Nothing or an
    ''' empty string. Issr and SchmeNm may be Nothing, in which case they are omitted.
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Identifier of the person.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("Id")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    <Required(AllowEmptyStrings:=True)> _
    Public Property Id() As String
      Get
        Return _Id
      End Get
      Set(ByVal value As String)
        _Id = value
      End Set
    End Property

    ''' <summary>
    '''   Name of the identification scheme.
    ''' </summary>
    <XmlElement("SchmeNm")> _
    Public Property SchmeNm() As PersonIdentificationSchemeName1Choice
      Get
        Return _SchmeNm
      End Get
      Set(ByVal value As PersonIdentificationSchemeName1Choice)
        _SchmeNm = value
      End Set
    End Property

    ''' <summary>
    '''   Entity that assigns the identification.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("Issr")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    Public Property Issr() As String
      Get
        Return _Issr
      End Get
      Set(ByVal value As String)
        _Issr = value
      End Set
    End Property

#End Region

  End Class

  '   Person identification schemes are entered in the element name (identifier type).
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("PersonIdentificationSchemeName1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  <XmlInclude(GetType(AtPersonIdentificationSchemeName1Choice))> _
  Public Class PersonIdentificationSchemeName1Choice

#Region " Fields "

    ''' <summary>
    '''   Name of the identification scheme, in a coded form as published in an external list.
    '''   [Min Length: 1]
    '''   [Max Length: 4]
    ''' </summary>
    Private _Cd As String

    ''' <summary>
    '''   Name of the identification scheme, in a free text form.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    Private _Prtry As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' As with the organisation scheme choice, Cd and Prtry are independent, and every one that is
    ''' not Nothing is written.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Name of the identification scheme, in a coded form as published in an external list.
    '''   [Min Length: 1]
    '''   [Max Length: 4]
    ''' </summary>
    <XmlElement("Cd")> _
    <MinLength(1)> _
    <MaxLength(4)> _
    Public Property Cd() As String
      Get
        Return _Cd
      End Get
      Set(ByVal value As String)
        _Cd = value
      End Set
    End Property

    ''' <summary>
    '''   Name of the identification scheme, in a free text form.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("Prtry")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    Public Property Prtry() As String
      Get
        Return _Prtry
      End Get
      Set(ByVal value As String)
        _Prtry = value
      End Set
    End Property

#End Region

  End Class

  '   Further information complementing the coded instruction or instruction to the creditor’s agent that is bilaterally agreed or specific to a user community.
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("InstructionForCreditorAgent1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  Public Class InstructionForCreditorAgent1

#Region " Fields "

    ''' <summary>
    '''   Codified information related to the handling of the transaction.
    ''' </summary>
    Private _Cd As Instruction3Code

    ''' <summary>
    ''' Cd is an enum value type and cannot be Nothing. XmlSerializer writes Cd only while this flag
    ''' is True, and assigning Cd does not set the flag. On reading, the serializer sets the flag to
    ''' True when a Cd element is present.
    ''' </summary>
    Private _CdSpecified As Boolean

    ''' <summary>
    '''   Further information complementing the coded instruction or instruction to the creditor’s agent that is bilaterally agreed or specific to a user community.
    '''   [Min Length: 1]
    '''   [Max Length: 140]
    ''' </summary>
    Private _InstrInf As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' A new instance has CdSpecified False and InstrInf Nothing. Used as is, it writes an empty
    ''' InstrForCdtrAgt-style element with no children.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Codified information related to the handling of the transaction.
    ''' </summary>
    <XmlElement("Cd")> _
    Public Property Cd() As Instruction3Code
      Get
        Return _Cd
      End Get
      Set(ByVal value As Instruction3Code)
        _Cd = value
      End Set
    End Property
    ''' <summary>
    ''' XmlSerializer finds this flag by the Specified suffix after the member name, so it must stay
    ''' public under exactly this name. XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <XmlIgnore()> _
    Public Property CdSpecified() As Boolean
      Get
        Return _CdSpecified
      End Get
      Set(ByVal value As Boolean)
        _CdSpecified = value
      End Set
    End Property

    ''' <summary>
    '''   Further information complementing the coded instruction or instruction to the creditor’s agent that is bilaterally agreed or specific to a user community.
    '''   [Min Length: 1]
    '''   [Max Length: 140]
    ''' </summary>
    <XmlElement("InstrInf")> _
    <MinLength(1)> _
    <MaxLength(140)> _
    Public Property InstrInf() As String
      Get
        ' InstrInf allows 1 to 140 characters. A 141-character text fails MaxLength(140) during
        ' validation but would still be written.
        Return _InstrInf
      End Get
      Set(ByVal value As String)
        _InstrInf = value
      End Set
    End Property

#End Region

  End Class

  '   Underlying reason for the payment transaction.
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("Purpose2Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  <XmlInclude(GetType(AtPurpose2Choice))> _
  Public Class Purpose2Choice

#Region " Fields "

    ''' <summary>
    '''   Underlying reason for the payment transaction, as published in an external purpose code list.
    '''   [Min Length: 1]
    '''   [Max Length: 4]
    ''' </summary>
    Private _Cd As String

    ''' <summary>
    '''   Purpose, in a proprietary form.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    Private _Prtry As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Cd and Prtry are independent, and every one that is not Nothing is written. Cd is limited to
    ''' 4 characters and Prtry to 35.
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Underlying reason for the payment transaction, as published in an external purpose code list.
    '''   [Min Length: 1]
    '''   [Max Length: 4]
    ''' </summary>
    <XmlElement("Cd")> _
    <MinLength(1)> _
    <MaxLength(4)> _
    Public Property Cd() As String
      Get
        Return _Cd
      End Get
      Set(ByVal value As String)
        _Cd = value
      End Set
    End Property

    ''' <summary>
    '''   Purpose, in a proprietary form.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("Prtry")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    Public Property Prtry() As String
      Get
        Return _Prtry
      End Get
      Set(ByVal value As String)
        _Prtry = value
      End Set
    End Property

#End Region

  End Class

  '   Information related to a regulatory or statutory requirement.
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("RegulatoryReporting3", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  Public Class RegulatoryReporting3

#Region " Fields "

    ''' <summary>
    '''   Specifies the nature, purpose, or reason of a payment.
    ''' </summary>
    Private _DbtCdtRptgInd As RegulatoryReportingType1Code

    ''' <summary>
    ''' DbtCdtRptgInd is an enum and is written only while this flag is True. Reading sets the flag
    ''' when the element is present.
    ''' </summary>
    Private _DbtCdtRptgIndSpecified As Boolean

    ''' <summary>
    '''   Type of agency requesting regulatory information.
    ''' </summary>
    Private _Authrty As RegulatoryAuthority2

    ''' <summary>
    '''   Additional information related to the regulatory or statutory requirement.
    ''' </summary>
    <XmlIgnore()> _
    Private _dtls As Collection(Of StructuredRegulatoryReporting3)

#End Region

#Region " Constructors "

    Public Sub New()

      ' Dtls has a private setter, so the collection must exist here. XmlSerializer adds the Dtls
      ' items read from a file to it, and DtlsSpecified reads its Count.
      _dtls = New Collection(Of StructuredRegulatoryReporting3)

    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Specifies the nature, purpose, or reason of a payment.
    ''' </summary>
    <XmlElement("DbtCdtRptgInd")> _
    Public Property DbtCdtRptgInd() As RegulatoryReportingType1Code
      Get
        Return _DbtCdtRptgInd
      End Get
      Set(ByVal value As RegulatoryReportingType1Code)
        _DbtCdtRptgInd = value
      End Set
    End Property
    <XmlIgnore()> _
    Public Property DbtCdtRptgIndSpecified() As Boolean
      Get
        Return _DbtCdtRptgIndSpecified
      End Get
      Set(ByVal value As Boolean)
        _DbtCdtRptgIndSpecified = value
      End Set
    End Property

    ''' <summary>
    '''   Type of agency requesting regulatory information.
    ''' </summary>
    <XmlElement("Authrty")> _
    Public Property Authrty() As RegulatoryAuthority2
      Get
        Return _Authrty
      End Get
      Set(ByVal value As RegulatoryAuthority2)
        _Authrty = value
      End Set
    End Property

    ''' <summary>
    '''   Additional information related to the regulatory or statutory requirement.
    ''' </summary>
    <XmlElement("Dtls")> _
    Public Property Dtls() As Collection(Of StructuredRegulatoryReporting3)
      Get
        Return _dtls
      End Get
      Private Set(ByVal value As Collection(Of StructuredRegulatoryReporting3))
        _dtls = value
      End Set
    End Property
    ''' <summary>
    ''' With no items, no Dtls element is written. Each item becomes its own Dtls element.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property DtlsSpecified() As Boolean
      Get
        Return Me.Dtls.Count <> 0
      End Get
    End Property

#End Region

  End Class

  '   Information related to a regulatory report.
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("RegulatoryAuthority2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  Public Class RegulatoryAuthority2

#Region " Fields "

    ''' <summary>
    '''   Entity requesting the regulatory information.
    '''   [Min Length: 1]
    '''   [Max Length: 140]
    ''' </summary>
    Private _Nm As String

    ''' <summary>
    '''   Country of the entity requesting the regulatory information.
    '''   [Format: ISO 3166, 2 character alphabetic code
    '''   [Min Length: 2]
    '''   [Max Length: 2]]
    ''' </summary>
    Private _Ctry As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Nm and Ctry are both optional here. Either may be Nothing and is then omitted from the
    ''' output.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Entity requesting the regulatory information.
    '''   [Min Length: 1]
    '''   [Max Length: 140]
    ''' </summary>
    <XmlElement("Nm")> _
    <MinLength(1)> _
    <MaxLength(140)> _
    Public Property Nm() As String
      Get
        Return _Nm
      End Get
      Set(ByVal value As String)
        _Nm = value
      End Set
    End Property

    ''' <summary>
    '''   Country of the entity requesting the regulatory information.
    '''   [Format: ISO 3166, 2 character alphabetic code
    '''   [Min Length: 2]
    '''   [Max Length: 2]]
    ''' </summary>
    <XmlElement("Ctry")> _
    <RegularExpression("[A-Z]{2,2}")> _
    Public Property Ctry() As String
      Get
        ' Ctry has a pattern but no Required attribute. Nothing and an empty string both pass
        ' validation, while "at" or "AUT" fails.
        Return _Ctry
      End Get
      Set(ByVal value As String)
        _Ctry = value
      End Set
    End Property

#End Region

  End Class

  '   Information needed due to regulatory and statutory requirements.
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("StructuredRegulatoryReporting3", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  Public Class StructuredRegulatoryReporting3

#Region " Fields "

    ''' <summary>
    '''   Specifies the nature, purpose or reason of the report.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    Private _Tp As String

    ''' <summary>
    '''   Date related to the information in the regulatory report.
    ''' </summary>
    Private _Dt As DateTime

    ''' <summary>
    ''' Dt is a DateTime and never Nothing. It is written only while this flag is True, so setting
    ''' Dt alone leaves it out of the output.
    ''' </summary>
    Private _DtSpecified As Boolean

    ''' <summary>
    '''   Country related to the information in the regulatory report.
    '''   [Format: ISO 3166, 2 character alphabetic code
    '''   [Min Length: 2]
    '''   [Max Length: 2]]
    ''' </summary>
    Private _Ctry As String

    ''' <summary>
    '''   Identification of the specified information related to the regulatory report.
    '''   [Min Length: 1]
    '''   [Max Length: 10]
    ''' </summary>
    Private _Cd As String

    ''' <summary>
    '''   Amount of money to be reported to central bank or other regulatory entity as part of the processing of the instruction.
    ''' </summary>
    Private _Amt As ActiveOrHistoricCurrencyAndAmount

    ''' <summary>
    '''   Information supplied in addition to the regulatory report.
    ''' </summary>
    <XmlIgnore()> _
    Private _inf As Collection(Of String)

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Every reference member except Inf starts as Nothing and is omitted until it is set.
    ''' </summary>
    Public Sub New()

      ' Inf has a private setter, so the collection must exist before XmlSerializer adds the Inf
      ' strings read from a file. InfSpecified also reads its Count.
      _inf = New Collection(Of String)

    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Specifies the nature, purpose or reason of the report.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("Tp")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    Public Property Tp() As String
      Get
        Return _Tp
      End Get
      Set(ByVal value As String)
        _Tp = value
      End Set
    End Property

    ''' <summary>
    '''   Date related to the information in the regulatory report.
    ''' </summary>
    <XmlElement("Dt", DataType:="date")> _
    Public Property Dt() As DateTime
      Get
        Return _Dt
      End Get
      Set(ByVal value As DateTime)
        _Dt = value
      End Set
    End Property
    <XmlIgnore()> _
    Public Property DtSpecified() As Boolean
      Get
        Return _DtSpecified
      End Get
      Set(ByVal value As Boolean)
        _DtSpecified = value
      End Set
    End Property

    ''' <summary>
    '''   Country related to the information in the regulatory report.
    '''   [Format: ISO 3166, 2 character alphabetic code
    '''   [Min Length: 2]
    '''   [Max Length: 2]]
    ''' </summary>
    <XmlElement("Ctry")> _
    <RegularExpression("[A-Z]{2,2}")> _
    Public Property Ctry() As String
      Get
        Return _Ctry
      End Get
      Set(ByVal value As String)
        _Ctry = value
      End Set
    End Property

    ''' <summary>
    '''   Identification of the specified information related to the regulatory report.
    '''   [Min Length: 1]
    '''   [Max Length: 10]
    ''' </summary>
    <XmlElement("Cd")> _
    <MinLength(1)> _
    <MaxLength(10)> _
    Public Property Cd() As String
      Get
        ' Cd allows 1 to 10 characters, which is a longer limit than the 4-character Cd members of
        ' the Choice types.
        Return _Cd
      End Get
      Set(ByVal value As String)
        _Cd = value
      End Set
    End Property

    ''' <summary>
    '''   Amount of money to be reported to central bank or other regulatory entity as part of the processing of the instruction.
    ''' </summary>
    <XmlElement("Amt")> _
    Public Property Amt() As ActiveOrHistoricCurrencyAndAmount
      Get
        Return _Amt
      End Get
      Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
        _Amt = value
      End Set
    End Property

    ''' <summary>
    '''   Information supplied in addition to the regulatory report.
    ''' </summary>
    <XmlElement("Inf")> _
    Public Property Inf() As Collection(Of String)
      Get
        Return _inf
      End Get
      Private Set(ByVal value As Collection(Of String))
        _inf = value
      End Set
    End Property
    ''' <summary>
    ''' Each string in Inf is written as a separate Inf element. The attributes here do not check
    ''' the length of individual items.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property InfSpecified() As Boolean
      Get
        Return Me.Inf.Count <> 0
      End Get
    End Property

#End Region

  End Class

  '   Set of elements used to provide information on the remittance advice of the task.
  <Serializable()> _
  <System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")> _
  <XmlType("TaxInformation3", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:003")> _
  <DebuggerStepThrough()> _
  <System.ComponentModel.DesignerCategory("code")> _
  Public Class TaxInformation3
#Region " Fields "

    ''' <summary>
    '''   Provides details on creditor of the tax.
    ''' </summary>
    Private _Cdtr As TaxParty1

    ''' <summary>
    '''   Provides details on debtor of the tax.
    ''' </summary>
    Private _Dbtr As TaxParty2

    ''' <summary>
    '''   Set of elements defining the tax administration zone.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    Private _AdmstnZn As String

    ''' <summary>
    '''   Provides the details on the identification of the tax.
    '''   [Min Length: 1]
    '''   [Max Length: 140]
    ''' </summary>
    Private _RefNb As String

    ''' <summary>
    '''   Provides the details on the identification of the tax.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    Private _Mtd As String

    ''' <summary>
    '''   Total amount of money on which tax is calculated.
    ''' </summary>
    Private _TtlTaxblBaseAmt As ActiveOrHistoricCurrencyAndAmount

    ''' <summary>
    '''   Total amount of money as result of the tax calculation.
    ''' </summary>
    Private _TtlTaxAmt As ActiveOrHistoricCurrencyAndAmount

    ''' <summary>
    '''   Date by which tax is due.
    ''' </summary>
    Private _Dt As DateTime

    ''' <summary>
    ''' The due date is written only while this flag is True. Without the flag, a set date is
    ''' dropped, and an unset one would otherwise appear as 0001-01-01.
    ''' </summary>
    Private _DtSpecified As Boolean

    ''' <summary>
    '''   Provides further details of the record component that contains the msitake.
    ''' </summary>
    Private _SeqNb As Long

    ''' <summary>
    ''' SeqNb defaults to 0. With this flag False, no SeqNb element is written, so a real sequence
    ''' number of 0 also needs the flag set to True.
    ''' </summary>
    Private _SeqNbSpecified As Boolean

    ''' <summary>
    '''   Provides the details on the identification of the tax.
    ''' </summary>
    <XmlIgnore()> _
    Private _rcrd As Collection(Of TaxRecord1)

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Cdtr, Dbtr and both amount members start as Nothing, and each is omitted until assigned.
    ''' </summary>
    Public Sub New()

      ' Rcrd has a private setter, so XmlSerializer fills this instance on reading. RcrdSpecified
      ' reads its Count, which would throw on Nothing.
      _rcrd = New Collection(Of TaxRecord1)

    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Properties "

    ''' <summary>
    '''   Provides details on creditor of the tax.
    ''' </summary>
    <XmlElement("Cdtr")> _
    Public Property Cdtr() As TaxParty1
      Get
        Return _Cdtr
      End Get
      Set(ByVal value As TaxParty1)
        _Cdtr = value
      End Set
    End Property

    ''' <summary>
    '''   Provides details on debtor of the tax.
    ''' </summary>
    <XmlElement("Dbtr")> _
    Public Property Dbtr() As TaxParty2
      Get
        Return _Dbtr
      End Get
      Set(ByVal value As TaxParty2)
        _Dbtr = value
      End Set
    End Property

    ''' <summary>
    '''   Set of elements defining the tax administration zone.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("AdmstnZn")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    Public Property AdmstnZn() As String
      Get
        Return _AdmstnZn
      End Get
      Set(ByVal value As String)
        _AdmstnZn = value
      End Set
    End Property

    ''' <summary>
    '''   Provides the details on the identification of the tax.
    '''   [Min Length: 1]
    '''   [Max Length: 140]
    ''' </summary>
    <XmlElement("RefNb")> _
    <MinLength(1)> _
    <MaxLength(140)> _
    Public Property RefNb() As String
      Get
        Return _RefNb
      End Get
      Set(ByVal value As String)
        _RefNb = value
      End Set
    End Property

    ''' <summary>
    '''   Provides the details on the identification of the tax.
    '''   [Min Length: 1]
    '''   [Max Length: 35]
    ''' </summary>
    <XmlElement("Mtd")> _
    <MinLength(1)> _
    <MaxLength(35)> _
    Public Property Mtd() As String
      Get
        Return _Mtd
      End Get
      Set(ByVal value As String)
        _Mtd = value
      End Set
    End Property

    ''' <summary>
    '''   Total amount of money on which tax is calculated.
    ''' </summary>
    <XmlElement("TtlTaxblBaseAmt")> _
    Public Property TtlTaxblBaseAmt() As ActiveOrHistoricCurrencyAndAmount
      Get
        Return _TtlTaxblBaseAmt
      End Get
      Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
        _TtlTaxblBaseAmt = value
      End Set
    End Property

    ''' <summary>
    '''   Total amount of money as result of the tax calculation.
    ''' </summary>
    <XmlElement("TtlTaxAmt")> _
    Public Property TtlTaxAmt() As ActiveOrHistoricCurrencyAndAmount
      Get
        Return _TtlTaxAmt
      End Get
      Set(ByVal value As ActiveOrHistoricCurrencyAndAmount)
        _TtlTaxAmt = value
      End Set
    End Property

    ''' <summary>
    '''   Date by which tax is due.
    ''' </summary>
    <XmlElement("Dt", DataType:="date")> _
    Public Property Dt() As DateTime
      Get
        Return _Dt
      End Get
      Set(ByVal value As DateTime)
        _Dt = value
      End Set
    End Property
    <XmlIgnore()> _
    Public Property DtSpecified() As Boolean
      Get
        Return _DtSpecified
      End Get
      Set(ByVal value As Boolean)
        _DtSpecified = value
      End Set
    End Property

    ''' <summary>
    '''   Provides further details of the record component that contains the msitake.
    ''' </summary>
    <XmlElement("SeqNb")> _
    Public Property SeqNb() As Long
      Get
        Return _SeqNb
      End Get
      Set(ByVal value As Long)
        _SeqNb = value
      End Set
    End Property
    <XmlIgnore()> _
    Public Property SeqNbSpecified() As Boolean
      Get
        Return _SeqNbSpecified
      End Get
      Set(ByVal value As Boolean)
        _SeqNbSpecified = value
      End Set
    End Property

    ''' <summary>
    '''   Provides the details on the identification of the tax.
    ''' </summary>
    <XmlElement("Rcrd")> _
    Public Property Rcrd() As Collection(Of TaxRecord1)
      Get
        Return _rcrd
      End Get
      Private Set(ByVal value As Collection(Of TaxRecord1))
        _rcrd = value
      End Set
    End Property
    ''' <summary>
    ''' With no TaxRecord1 items, no Rcrd element is written. Each item becomes its own sibling Rcrd
    ''' element.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property RcrdSpecified() As Boolean
      Get
        Return Me.Rcrd.Count <> 0
      End Get
    End Property

#End Region

  End Class

End Namespace
