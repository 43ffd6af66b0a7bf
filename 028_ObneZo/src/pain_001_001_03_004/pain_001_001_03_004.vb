' Maps part of an ISO 20022 pain.001.001.03 payment message onto classes that XmlSerializer reads
' and writes. The classes cover party names and identifiers, birth data, instructions to the
' creditor agent, purpose codes and regulatory reporting. Every type is bound to the same schema
' namespace, and parent objects hold child objects in properties, so serializing a
' PartyIdentification32 walks down through Party6Choice to the organisation or person identifiers.
' The DataAnnotations length, pattern and required rules are checked only when a Validator is run;
' XmlSerializer ignores them. Repeating elements live in collections that each constructor
' creates, and companion Specified properties tell the serializer which optional elements to emit.
Option Strict On
Option Explicit On

Imports System
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations

Imports ObneZo.pain_001_001_03_003
Namespace pain_001_001_03_004

    ''' <summary>
    ''' XmlInclude registers the listed types with XmlSerializer, so an object of one of them held
    ''' in a property typed as this class is written with an xsi:type attribute and read back as
    ''' that type.
    ''' </summary>
    <Serializable>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("PartyIdentification32", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <XmlIncludeAttribute(GetType(AtPartyIdentification32Cdtr))>
    <XmlIncludeAttribute(GetType(AtPartyIdentification32Dbtr))>
    <XmlIncludeAttribute(GetType(AtPartyIdentification32InitgPty))>
    <XmlIncludeAttribute(GetType(AtPartyIdentification32UltmtCrdt))>
    <XmlIncludeAttribute(GetType(AtPartyIdentification32UltmtDbtr))>
    Public Class PartyIdentification32
        ''' <summary>
        ''' Nm allows 1 to 140 characters when validated. A null value passes MinLength and
        ''' MaxLength, and the serializer then omits the element.
        ''' </summary>
        <XmlElementAttribute("Nm")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(140)>
        Public Property Nm() As String

        <XmlElementAttribute("PstlAdr")>
        Public Property PstlAdr() As PostalAddress6

        ''' <summary>
        ''' Holds organisation or private identification for the party.
        ''' </summary>
        <XmlElementAttribute("Id")>
        Public Property Id() As Party6Choice

        ''' <summary>
        ''' RegularExpressionAttribute must match the whole string, so "AT" passes while "at" or
        ''' "AUT" fails; null passes.
        ''' </summary>
        <XmlElementAttribute("CtryOfRes")>
        <RegularExpressionAttribute("[A-Z]{2,2}")>
        Public Property CtryOfRes() As String

        <XmlElementAttribute("CtctDtls")>
        Public Property CtctDtls() As ContactDetails2

    End Class

    ''' <summary>
    ''' The class does not force a single choice. Each non-null property is written as its own
    ''' element, in declaration order.
    ''' </summary>
    <Serializable>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("Party6Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <XmlIncludeAttribute(GetType(AtParty6Choice))>
    <XmlIncludeAttribute(GetType(AtParty6ChoiceDbtr))>
    <XmlIncludeAttribute(GetType(AtParty6ChoiceInitgPty))>
    Public Class Party6Choice
        <XmlElementAttribute("OrgId")>
        Public Property OrgId() As OrganisationIdentification4

        <XmlElementAttribute("PrvtId")>
        Public Property PrvtId() As PersonIdentification5

    End Class

    <Serializable>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("OrganisationIdentification4", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <XmlIncludeAttribute(GetType(AtOrganisationIdentification4))>
    <XmlIncludeAttribute(GetType(AtOrganisationIdentification4Dbtr))>
    <XmlIncludeAttribute(GetType(AtOrganisationIdentification4InitgPty))>
    Public Class OrganisationIdentification4
        ''' <summary>
        ''' Created in the constructor, so Othr and OthrSpecified can be read on a new instance
        ''' without a null check.
        ''' </summary>
        <XmlIgnoreAttribute()>
        Private _othr As Collection(Of GenericOrganisationIdentification1)

        ''' <summary>
        ''' Accepts six letters, then a letter or a digit from 2 to 9, then a letter other than O or
        ''' any digit, then an optional three-character branch. For example, "ABCDEF2A" (8
        ''' characters) and "ABCDEF2AXYZ" (11 characters) match, but a 9-character value does not.
        ''' </summary>
        <XmlElementAttribute("BICOrBEI")>
        <RegularExpressionAttribute("[A-Z]{6,6}[A-Z2-9][A-NP-Z0-9]([A-Z0-9]{3,3}){0,1}")>
        Public Property BicOrBei() As String

        ''' <summary>
        ''' The setter is private, so XmlSerializer reads the collection through the getter and adds
        ''' each parsed Othr element to it.
        ''' </summary>
        <XmlElementAttribute("Othr")>
        Public Property Othr() As Collection(Of GenericOrganisationIdentification1)
            Get
                Return Me._othr
            End Get
            Private Set(value As Collection(Of GenericOrganisationIdentification1))
                Me._othr = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer looks for a Boolean named after the property plus "Specified" and writes
        ''' Othr only when it is True. With two entries, two Othr elements are written; an empty
        ''' collection writes none.
        ''' </summary>
        <XmlIgnoreAttribute()>
        Public ReadOnly Property OthrSpecified() As Boolean
            Get
                Return Me.Othr.Count <> 0
            End Get
        End Property

        Public Sub New()
            Me._othr = New Collection(Of GenericOrganisationIdentification1)
        End Sub

    End Class

    <Serializable()>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("GenericOrganisationIdentification1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <XmlIncludeAttribute(GetType(AtGenericOrganisationIdentification1))>
    <XmlIncludeAttribute(GetType(AtGenericOrganisationIdentification1Dbtr))>
    <XmlIncludeAttribute(GetType(AtGenericOrganisationIdentification1InitgPty))>
    Public Class GenericOrganisationIdentification1
        ''' <summary>
        ''' Required with AllowEmptyStrings fails only on null. An empty string passes Required but
        ''' fails MinLength(1), so Id must hold 1 to 35 characters to validate.
        ''' </summary>
        <XmlElementAttribute("Id")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(35)>
        <RequiredAttribute(AllowEmptyStrings:=True)>
        Public Property Id() As String

        <XmlElementAttribute("SchmeNm")>
        Public Property SchmeNm() As OrganisationIdentificationSchemeName1Choice

        <XmlElementAttribute("Issr")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(35)>
        Public Property Issr() As String

    End Class

    ''' <summary>
    ''' Either a code of up to 4 characters or a free proprietary name of up to 35. As in
    ''' Party6Choice, nothing here prevents both from being set.
    ''' </summary>
    <Serializable()>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("OrganisationIdentificationSchemeName1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <XmlIncludeAttribute(GetType(AtOrganisationIdentificationSchemeName1Choice))>
    <XmlIncludeAttribute(GetType(AtOrganisationIdentificationSchemeName1ChoiceInitgPty))>
    Public Class OrganisationIdentificationSchemeName1Choice
        <XmlElementAttribute("Cd")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(4)>
        Public Property Cd() As String

        <XmlElementAttribute("Prtry")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(35)>
        Public Property Prtry() As String

    End Class

    ''' <summary>
    ''' Follows the same pattern as OrganisationIdentification4: an optional single birth record
    ''' plus a repeating Othr list that is written only when non-empty.
    ''' </summary>
    <Serializable()>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("PersonIdentification5", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <XmlIncludeAttribute(GetType(AtPersonIdentification5))>
    Public Class PersonIdentification5
        <XmlIgnoreAttribute()>
        Private _othr As Collection(Of GenericPersonIdentification1)

        <XmlElementAttribute("DtAndPlcOfBirth")>
        Public Property DtAndPlcOfBirth() As DateAndPlaceOfBirth

        <XmlElementAttribute("Othr")>
        Public Property Othr() As Collection(Of GenericPersonIdentification1)
            Get
                Return Me._othr
            End Get
            Private Set(value As Collection(Of GenericPersonIdentification1))
                Me._othr = value
            End Set
        End Property

        ''' <summary>
        ''' True once Othr holds at least one entry, which makes the serializer emit the Othr
        ''' elements.
        ''' </summary>
        <XmlIgnoreAttribute()>
        Public ReadOnly Property OthrSpecified() As Boolean
            Get
                Return Me.Othr.Count <> 0
            End Get
        End Property

        ''' <summary>
        ''' Creates the Othr collection up front so the Count check in OthrSpecified has a
        ''' collection to read.
        ''' </summary>
        Public Sub New()
            Me._othr = New Collection(Of GenericPersonIdentification1)
        End Sub

    End Class

    <Serializable()>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("DateAndPlaceOfBirth", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <XmlIncludeAttribute(GetType(AtDateAndPlaceOfBirth))>
    Public Class DateAndPlaceOfBirth
        ''' <summary>
        ''' DataType "date" writes only the calendar date. A value holding 1980-05-17 14:30 is
        ''' written as 1980-05-17, and reading it back gives midnight of that day.
        ''' </summary>
        <XmlElementAttribute("BirthDt", DataType:="date")>
        <RequiredAttribute(AllowEmptyStrings:=True)>
        Public Property BirthDt() As Date

        <XmlElementAttribute("PrvcOfBirth")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(35)>
        Public Property PrvcOfBirth() As String

        ''' <summary>
        ''' City and country are required for validation, while the province stays optional.
        ''' </summary>
        <XmlElementAttribute("CityOfBirth")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(35)>
        <RequiredAttribute(AllowEmptyStrings:=True)>
        Public Property CityOfBirth() As String

        ''' <summary>
        ''' Must be exactly two uppercase letters, matched against the whole string.
        ''' </summary>
        <XmlElementAttribute("CtryOfBirth")>
        <RegularExpressionAttribute("[A-Z]{2,2}")>
        <RequiredAttribute(AllowEmptyStrings:=True)>
        Public Property CtryOfBirth() As String

    End Class

    <Serializable>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("GenericPersonIdentification1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <XmlIncludeAttribute(GetType(AtGenericPersonIdentification1))>
    Public Class GenericPersonIdentification1
        <XmlElementAttribute("Id")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(35)>
        <RequiredAttribute(AllowEmptyStrings:=True)>
        Public Property Id() As String

        <XmlElementAttribute("SchmeNm")>
        Public Property SchmeNm() As PersonIdentificationSchemeName1Choice

        <XmlElementAttribute("Issr")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(35)>
        Public Property Issr() As String

    End Class

    <Serializable>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("PersonIdentificationSchemeName1Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <XmlIncludeAttribute(GetType(AtPersonIdentificationSchemeName1Choice))>
    Public Class PersonIdentificationSchemeName1Choice
        <XmlElementAttribute("Cd")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(4)>
        Public Property Cd() As String

        <XmlElementAttribute("Prtry")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(35)>
        Public Property Prtry() As String

    End Class

    <Serializable()>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("InstructionForCreditorAgent1", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Class InstructionForCreditorAgent1
        ''' <summary>
        ''' Instruction3Code is a value type and cannot be null, so CdSpecified decides whether Cd
        ''' is written at all.
        ''' </summary>
        <XmlElementAttribute("Cd")>
        Public Property Cd() As Instruction3Code

        ''' <summary>
        ''' When False, Cd is left out no matter what value it holds. The caller must set it to True
        ''' after assigning Cd, and the serializer sets it to True when it reads a Cd element.
        ''' </summary>
        <XmlIgnoreAttribute()>
        Public Property CdSpecified() As Boolean

        ''' <summary>
        ''' Free text for the creditor agent, 1 to 140 characters when validated.
        ''' </summary>
        <XmlElementAttribute("InstrInf")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(140)>
        Public Property InstrInf() As String

    End Class

    <Serializable()>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("Purpose2Choice", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    <XmlIncludeAttribute(GetType(AtPurpose2Choice))>
    Public Class Purpose2Choice
        ''' <summary>
        ''' Code form is limited to 4 characters; the proprietary form in Prtry allows up to 35.
        ''' </summary>
        <XmlElementAttribute("Cd")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(4)>
        Public Property Cd() As String

        <XmlElementAttribute("Prtry")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(35)>
        Public Property Prtry() As String

    End Class

    <Serializable()>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("RegulatoryReporting3", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Class RegulatoryReporting3
        <XmlIgnoreAttribute()>
        Private _dtls As Collection(Of StructuredRegulatoryReporting3)

        ''' <summary>
        ''' A value-type enum, so it is written only while DbtCdtRptgIndSpecified is True.
        ''' </summary>
        <XmlElementAttribute("DbtCdtRptgInd")>
        Public Property DbtCdtRptgInd() As RegulatoryReportingType1Code

        <XmlIgnoreAttribute()>
        Public Property DbtCdtRptgIndSpecified() As Boolean

        <XmlElementAttribute("Authrty")>
        Public Property Authrty() As RegulatoryAuthority2

        ''' <summary>
        ''' Each item in the collection becomes a separate Dtls element. The private setter leaves
        ''' deserialization to fill the collection created in the constructor.
        ''' </summary>
        <XmlElementAttribute("Dtls")>
        Public Property Dtls() As Collection(Of StructuredRegulatoryReporting3)
            Get
                Return Me._dtls
            End Get
            Private Set(value As Collection(Of StructuredRegulatoryReporting3))
                Me._dtls = value
            End Set
        End Property

        ''' <summary>
        ''' Reading this on an object whose collection is null would throw. The constructor prevents
        ''' that for instances it builds.
        ''' </summary>
        <XmlIgnoreAttribute()>
        Public ReadOnly Property DtlsSpecified() As Boolean
            Get
                Return Me.Dtls.Count <> 0
            End Get
        End Property

        Public Sub New()
            Me._dtls = New Collection(Of StructuredRegulatoryReporting3)
        End Sub

    End Class

    <Serializable()>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("RegulatoryAuthority2", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Class RegulatoryAuthority2
        <XmlElementAttribute("Nm")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(140)>
        Public Property Nm() As String

        <XmlElementAttribute("Ctry")>
        <RegularExpressionAttribute("[A-Z]{2,2}")>
        Public Property Ctry() As String

    End Class

    <Serializable()>
    <GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
    <DebuggerStepThroughAttribute()>
    <DesignerCategoryAttribute("code")>
    <XmlTypeAttribute("StructuredRegulatoryReporting3", [Namespace]:="ISO:pain.001.001.03:APC:STUZZA:payments:004")>
    Public Class StructuredRegulatoryReporting3
        ''' <summary>
        ''' Each string in the collection is written as its own Inf element, in collection order.
        ''' </summary>
        <XmlIgnoreAttribute()>
        Private _inf As Collection(Of String)

        <XmlElementAttribute("Tp")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(35)>
        Public Property Tp() As String

        ''' <summary>
        ''' Written as a date only, and only when DtSpecified is True. Without that flag, the
        ''' default Date value would never be emitted.
        ''' </summary>
        <XmlElementAttribute("Dt", DataType:="date")>
        Public Property Dt() As Date

        ''' <summary>
        ''' Must be set to True by the caller for Dt to be written. Deserialization sets it when a
        ''' Dt element is present.
        ''' </summary>
        <XmlIgnoreAttribute()>
        Public Property DtSpecified() As Boolean

        <XmlElementAttribute("Ctry")>
        <RegularExpressionAttribute("[A-Z]{2,2}")>
        Public Property Ctry() As String

        ''' <summary>
        ''' Cd allows up to 10 characters here, unlike the 4-character codes in the choice types
        ''' above.
        ''' </summary>
        <XmlElementAttribute("Cd")>
        <MinLengthAttribute(1)>
        <MaxLengthAttribute(10)>
        Public Property Cd() As String

        <XmlElementAttribute("Amt")>
        Public Property Amt() As ActiveOrHistoricCurrencyAndAmount

        <XmlElementAttribute("Inf")>
        Public Property Inf() As Collection(Of String)
            Get
                Return Me._inf
            End Get
            Private Set(value As Collection(Of String))
                Me._inf = value
            End Set
        End Property

        ''' <summary>
        ''' An empty Inf collection suppresses every Inf element in the output.
        ''' </summary>
        <XmlIgnoreAttribute()>
        Public ReadOnly Property InfSpecified() As Boolean
            Get
                Return Me.Inf.Count <> 0
            End Get
        End Property

        ''' <summary>
        ''' Starts with an empty Inf list, so InfSpecified is False until a string is added.
        ''' </summary>
        Public Sub New()
            Me._inf = New Collection(Of String)
        End Sub

    End Class
End Namespace
