' Provides the XmlSerializer data classes for party, contact and financial-institution
' identification in pain.008.001.08 messages, each bound to that schema namespace by its
' XmlTypeAttribute. Objects nest by reference: BranchAndFinancialInstitutionIdentification6 holds
' FinancialInstitutionIdentification18, which holds a clearing-system member ID and a generic
' identification, each naming its scheme through a Cd/Prtry class, while PersonIdentification13
' holds birth data and a list of GenericPersonIdentification1. No setter checks its value; the
' DataAnnotations length, pattern and Required attributes act only when a validator such as
' Validator.TryValidateObject runs, and that checks only the object passed to it, not the objects
' nested inside. When writing XML, Nothing references are left out, enum properties depend on
' their paired Specified flags, and collections appear only when their OthrSpecified property
' returns True.
Option Strict On
Option Explicit On

Imports System.Collections.ObjectModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

Imports ObneZo.pain_001_001_03_003
Namespace pain_008_001_08

''' <summary>
''' Scheme name for an organisation identification, a Cd of 1 to 4 characters or a Prtry of 1 to 35;
''' each property is written as its own element whenever it is not Nothing, so the caller decides
''' which of the two to fill.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("OrganisationIdentificationSchemeName1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class OrganisationIdentificationSchemeName1Choice
    
    Private _Cd As String
    
    Private _Prtry As String
    
    ''' <summary>
    ''' MinLength(1) passes Nothing but rejects an empty string, so an unset Cd passes validation
    ''' and is simply not written, "" fails, and "ABCDE" (5 characters) fails MaxLength(4).
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(4),  _
     System.Xml.Serialization.XmlElementAttribute("Cd")>  _
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set
            Me._Cd = value
        End Set
    End Property
    
    ''' <summary>
    ''' Same rule with a wider limit: a 35-character Prtry passes, a 36-character one fails.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.Xml.Serialization.XmlElementAttribute("Prtry")>  _
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set
            Me._Prtry = value
        End Set
    End Property
End Class

''' <summary>
''' Identification of a private person: optional birth details plus any number of generic
''' identifiers.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("PersonIdentification13", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class PersonIdentification13
    
    Private _DtAndPlcOfBirth As DateAndPlaceOfBirth1
    
    ''' <summary>
    ''' XmlSerializer works only on public members, so this private field reaches the XML only
    ''' through the Othr property.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _othr As ObjectModel.Collection(Of GenericPersonIdentification1)
    
    <System.Xml.Serialization.XmlElementAttribute("DtAndPlcOfBirth")>  _
    Public Property DtAndPlcOfBirth() As DateAndPlaceOfBirth1
        Get
            Return Me._DtAndPlcOfBirth
        End Get
        Set
            Me._DtAndPlcOfBirth = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlElementAttribute on a collection writes one Othr element per item directly under the
    ''' parent, with no wrapping element; two items give two sibling Othr elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Othr")>  _
    Public Property Othr() As ObjectModel.Collection(Of GenericPersonIdentification1)
        Get
            Return Me._othr
        End Get
        Set
            Me._othr = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlSerializer checks this member before writing Othr, so an empty collection writes nothing;
    ''' it has no setter, so reading XML cannot change it and its value is always computed from the
    ''' collection.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property OthrSpecified() As Boolean
        Get
            ' The public setter on Othr lets a caller assign Nothing, so Count is read only when
            ' the collection exists; Nothing writes no Othr elements.
            Return Me.Othr IsNot Nothing AndAlso Me.Othr.Count <> 0
        End Get
    End Property
    
    Public Sub New()
        MyBase.New
        ' Starting with an empty collection lets callers Add at once and lets deserialization
        ' append items to it; after New, OthrSpecified is False until the first item is added.
        Me._othr = New ObjectModel.Collection(Of GenericPersonIdentification1)()
    End Sub
End Class

''' <summary>
''' Birth date and place of a person; BirthDt, CityOfBirth and CtryOfBirth carry Required, while
''' PrvcOfBirth is optional and left out when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("DateAndPlaceOfBirth1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class DateAndPlaceOfBirth1
    
    ''' <summary>
    ''' As a value type this field holds 0001-01-01 until BirthDt is set.
    ''' </summary>
    Private _BirthDt As Date
    
    Private _PrvcOfBirth As String
    
    Private _CityOfBirth As String
    
    Private _CtryOfBirth As String
    
    ''' <summary>
    ''' Date can never be Nothing, so Required always passes and an unset BirthDt is still written;
    ''' DataType date makes XmlSerializer write only the day part, for example 1980-05-17, with no
    ''' time of day.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("BirthDt", DataType:="date")>  _
    Public Property BirthDt() As Date
        Get
            Return Me._BirthDt
        End Get
        Set
            Me._BirthDt = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.Xml.Serialization.XmlElementAttribute("PrvcOfBirth")>  _
    Public Property PrvcOfBirth() As String
        Get
            Return Me._PrvcOfBirth
        End Get
        Set
            Me._PrvcOfBirth = value
        End Set
    End Property
    
    ''' <summary>
    ''' Required with AllowEmptyStrings rejects only Nothing; an empty string passes it but fails
    ''' MinLength(1), so together they demand 1 to 35 characters.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("CityOfBirth")>  _
    Public Property CityOfBirth() As String
        Get
            Return Me._CityOfBirth
        End Get
        Set
            Me._CityOfBirth = value
        End Set
    End Property
    
    ''' <summary>
    ''' The pattern must match the whole value, so "DE" passes while "de" and "DEU" fail;
    ''' RegularExpressionAttribute skips Nothing and empty strings, so Required is what rejects
    ''' Nothing here.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z]{2,2}"),  _
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("CtryOfBirth")>  _
    Public Property CtryOfBirth() As String
        Get
            Return Me._CtryOfBirth
        End Get
        Set
            Me._CtryOfBirth = value
        End Set
    End Property
End Class

''' <summary>
''' One identifier for a person: Id is required with 1 to 35 characters, while SchmeNm and Issr are
''' optional and omitted from the XML when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("GenericPersonIdentification1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class GenericPersonIdentification1
    
    Private _Id As String
    
    Private _SchmeNm As PersonIdentificationSchemeName1Choice
    
    Private _Issr As String
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("Id")>  _
    Public Property Id() As String
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    
    ''' <summary>
    ''' The person scheme class has the same Cd/Prtry shape and limits as
    ''' OrganisationIdentificationSchemeName1Choice but is a separate XML type, so the two cannot be
    ''' swapped here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SchmeNm")>  _
    Public Property SchmeNm() As PersonIdentificationSchemeName1Choice
        Get
            Return Me._SchmeNm
        End Get
        Set
            Me._SchmeNm = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.Xml.Serialization.XmlElementAttribute("Issr")>  _
    Public Property Issr() As String
        Get
            Return Me._Issr
        End Get
        Set
            Me._Issr = value
        End Set
    End Property
End Class

''' <summary>
''' Scheme name for a person identifier, a Cd of 1 to 4 characters or a Prtry of 1 to 35, each
''' written only when it is not Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("PersonIdentificationSchemeName1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class PersonIdentificationSchemeName1Choice
    
    Private _Cd As String
    
    Private _Prtry As String
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(4),  _
     System.Xml.Serialization.XmlElementAttribute("Cd")>  _
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set
            Me._Cd = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.Xml.Serialization.XmlElementAttribute("Prtry")>  _
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set
            Me._Prtry = value
        End Set
    End Property
End Class

''' <summary>
''' Contact details for a party: the two enum properties use paired Specified flags because an enum
''' value cannot be Nothing, the string properties are left out when Nothing, and Othr holds any
''' number of further contact entries.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("Contact4", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class Contact4
    
    Private _NmPrfx As NamePrefix2Code
    
    ''' <summary>
    ''' Defaults to False, so a new Contact4 writes no NmPrfx element even though _NmPrfx already
    ''' holds the enum's default value.
    ''' </summary>
    Private _NmPrfxSpecified As Boolean
    
    Private _Nm As String
    
    Private _PhneNb As String
    
    Private _MobNb As String
    
    Private _FaxNb As String
    
    Private _EmailAdr As String
    
    Private _EmailPurp As String
    
    Private _JobTitl As String
    
    Private _Rspnsblty As String
    
    Private _Dept As String
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _othr As ObjectModel.Collection(Of OtherContact1)
    
    Private _PrefrdMtd As PreferredContactMethod1Code
    
    Private _PrefrdMtdSpecified As Boolean
    
    ''' <summary>
    ''' Setting NmPrfx alone does not put it in the XML; NmPrfxSpecified must also be set to True,
    ''' in either order, before serializing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("NmPrfx")>  _
    Public Property NmPrfx() As NamePrefix2Code
        Get
            Return Me._NmPrfx
        End Get
        Set
            Me._NmPrfx = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlSerializer reads this flag to decide whether to write NmPrfx and sets it to True when it
    ''' reads an NmPrfx element, so after deserializing it tells whether the element was present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property NmPrfxSpecified() As Boolean
        Get
            Return Me._NmPrfxSpecified
        End Get
        Set
            Me._NmPrfxSpecified = value
        End Set
    End Property
    
    ''' <summary>
    ''' Allows up to 140 characters, wider than the 35-character text fields that follow.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(140),  _
     System.Xml.Serialization.XmlElementAttribute("Nm")>  _
    Public Property Nm() As String
        Get
            Return Me._Nm
        End Get
        Set
            Me._Nm = value
        End Set
    End Property
    
    ''' <summary>
    ''' The pattern must match the whole string: a plus sign, 1 to 3 digits, a hyphen, then 1 to 30
    ''' digits, parentheses, plus signs or hyphens; "+123-4567" passes, "+1234-5" fails with four
    ''' digits before the hyphen, and "123-4567" fails without the leading plus.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("\+[0-9]{1,3}-[0-9()+\-]{1,30}"),  _
     System.Xml.Serialization.XmlElementAttribute("PhneNb")>  _
    Public Property PhneNb() As String
        Get
            Return Me._PhneNb
        End Get
        Set
            Me._PhneNb = value
        End Set
    End Property
    
    ''' <summary>
    ''' Checked with the same pattern as PhneNb, so the same examples pass and fail.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("\+[0-9]{1,3}-[0-9()+\-]{1,30}"),  _
     System.Xml.Serialization.XmlElementAttribute("MobNb")>  _
    Public Property MobNb() As String
        Get
            Return Me._MobNb
        End Get
        Set
            Me._MobNb = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("\+[0-9]{1,3}-[0-9()+\-]{1,30}"),  _
     System.Xml.Serialization.XmlElementAttribute("FaxNb")>  _
    Public Property FaxNb() As String
        Get
            Return Me._FaxNb
        End Get
        Set
            Me._FaxNb = value
        End Set
    End Property
    
    ''' <summary>
    ''' Only length is checked, 1 to 2048 characters; these attributes apply no address format.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(2048),  _
     System.Xml.Serialization.XmlElementAttribute("EmailAdr")>  _
    Public Property EmailAdr() As String
        Get
            Return Me._EmailAdr
        End Get
        Set
            Me._EmailAdr = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.Xml.Serialization.XmlElementAttribute("EmailPurp")>  _
    Public Property EmailPurp() As String
        Get
            Return Me._EmailPurp
        End Get
        Set
            Me._EmailPurp = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.Xml.Serialization.XmlElementAttribute("JobTitl")>  _
    Public Property JobTitl() As String
        Get
            Return Me._JobTitl
        End Get
        Set
            Me._JobTitl = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.Xml.Serialization.XmlElementAttribute("Rspnsblty")>  _
    Public Property Rspnsblty() As String
        Get
            Return Me._Rspnsblty
        End Get
        Set
            Me._Rspnsblty = value
        End Set
    End Property
    
    ''' <summary>
    ''' Up to 70 characters, twice the limit of JobTitl and Rspnsblty.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(70),  _
     System.Xml.Serialization.XmlElementAttribute("Dept")>  _
    Public Property Dept() As String
        Get
            Return Me._Dept
        End Get
        Set
            Me._Dept = value
        End Set
    End Property
    
    ''' <summary>
    ''' The setter is private, so callers add to the collection created in the constructor; when
    ''' reading XML, XmlSerializer fills that same collection through the getter.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Othr")>  _
    Public Property Othr() As ObjectModel.Collection(Of OtherContact1)
        Get
            Return Me._othr
        End Get
        Private Set
            Me._othr = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike PersonIdentification13, no Nothing check is made, because the constructor creates the
    ''' collection and only the private setter can replace it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property OthrSpecified() As Boolean
        Get
            Return Me.Othr.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' Creates the Othr collection so OthrSpecified can read Count straight away; for a new
    ''' instance it returns False and no Othr element is written.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._othr = New ObjectModel.Collection(Of OtherContact1)()
    End Sub
    
    ''' <summary>
    ''' Like NmPrfx, this value is written only when PrefrdMtdSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PrefrdMtd")>  _
    Public Property PrefrdMtd() As PreferredContactMethod1Code
        Get
            Return Me._PrefrdMtd
        End Get
        Set
            Me._PrefrdMtd = value
        End Set
    End Property
    
    ''' <summary>
    ''' Set to True by XmlSerializer when a PrefrdMtd element is read; a caller must set it to True
    ''' to have PrefrdMtd written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property PrefrdMtdSpecified() As Boolean
        Get
            Return Me._PrefrdMtdSpecified
        End Get
        Set
            Me._PrefrdMtdSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' One further contact entry: ChanlTp is required with 1 to 4 characters, and Id is optional with 1
''' to 128 characters and left out when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("OtherContact1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class OtherContact1
    
    Private _ChanlTp As String
    
    Private _Id As String
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(4),  _
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("ChanlTp")>  _
    Public Property ChanlTp() As String
        Get
            Return Me._ChanlTp
        End Get
        Set
            Me._ChanlTp = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(128),  _
     System.Xml.Serialization.XmlElementAttribute("Id")>  _
    Public Property Id() As String
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
End Class

''' <summary>
''' Pairs an institution identification with optional branch data; BrnchId is written only when it
''' is not Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("BranchAndFinancialInstitutionIdentification6", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class BranchAndFinancialInstitutionIdentification6
    
    Private _FinInstnId As FinancialInstitutionIdentification18
    
    Private _BrnchId As BranchData3
    
    ''' <summary>
    ''' Required on an object property only checks that an object is present; validating this class
    ''' does not validate the properties inside FinInstnId, which needs its own validator call.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("FinInstnId")>  _
    Public Property FinInstnId() As FinancialInstitutionIdentification18
        Get
            Return Me._FinInstnId
        End Get
        Set
            Me._FinInstnId = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("BrnchId")>  _
    Public Property BrnchId() As BranchData3
        Get
            Return Me._BrnchId
        End Get
        Set
            Me._BrnchId = value
        End Set
    End Property
End Class

''' <summary>
''' Holds several alternative ways to identify an institution; any combination of these properties
''' may be set, and each one that is not Nothing is written as its own element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("FinancialInstitutionIdentification18", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class FinancialInstitutionIdentification18
    
    Private _Bicfi As String
    
    Private _ClrSysMmbId As ClearingSystemMemberIdentification2
    
    Private _Lei As String
    
    Private _Nm As String
    
    Private _PstlAdr As PostalAddress24
    
    Private _Othr As GenericFinancialIdentification1
    
    ''' <summary>
    ''' Whole-value pattern giving 8 or 11 characters: 4 letters or digits, 2 letters, 2 letters or
    ''' digits, then optionally 3 letters or digits; "AAAABBCC" (8) and "AAAABBCCDDD" (11) pass,
    ''' while 9 or 10 characters or any lowercase letter fail; the element is named BICFI, not
    ''' Bicfi.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z0-9]{4,4}[A-Z]{2,2}[A-Z0-9]{2,2}([A-Z0-9]{3,3}){0,1}"),  _
     System.Xml.Serialization.XmlElementAttribute("BICFI")>  _
    Public Property Bicfi() As String
        Get
            Return Me._Bicfi
        End Get
        Set
            Me._Bicfi = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("ClrSysMmbId")>  _
    Public Property ClrSysMmbId() As ClearingSystemMemberIdentification2
        Get
            Return Me._ClrSysMmbId
        End Get
        Set
            Me._ClrSysMmbId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Exactly 20 characters, 18 uppercase letters or digits followed by 2 digits, so a value
    ''' ending in a letter fails; only this shape is checked, not what the last two digits compute
    ''' to, and the element is named LEI.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RegularExpressionAttribute("[A-Z0-9]{18,18}[0-9]{2,2}"),  _
     System.Xml.Serialization.XmlElementAttribute("LEI")>  _
    Public Property Lei() As String
        Get
            Return Me._Lei
        End Get
        Set
            Me._Lei = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(140),  _
     System.Xml.Serialization.XmlElementAttribute("Nm")>  _
    Public Property Nm() As String
        Get
            Return Me._Nm
        End Get
        Set
            Me._Nm = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("PstlAdr")>  _
    Public Property PstlAdr() As PostalAddress24
        Get
            Return Me._PstlAdr
        End Get
        Set
            Me._PstlAdr = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike the collection Othr in PersonIdentification13 and Contact4, this Othr holds a single
    ''' GenericFinancialIdentification1, so at most one Othr element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Othr")>  _
    Public Property Othr() As GenericFinancialIdentification1
        Get
            Return Me._Othr
        End Get
        Set
            Me._Othr = value
        End Set
    End Property
End Class

''' <summary>
''' Member identifier within a clearing system: MmbId is required with 1 to 35 characters, and
''' ClrSysId is optional and left out when Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ClearingSystemMemberIdentification2", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class ClearingSystemMemberIdentification2
    
    Private _ClrSysId As ClearingSystemIdentification2Choice
    
    Private _MmbId As String
    
    <System.Xml.Serialization.XmlElementAttribute("ClrSysId")>  _
    Public Property ClrSysId() As ClearingSystemIdentification2Choice
        Get
            Return Me._ClrSysId
        End Get
        Set
            Me._ClrSysId = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("MmbId")>  _
    Public Property MmbId() As String
        Get
            Return Me._MmbId
        End Get
        Set
            Me._MmbId = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("ClearingSystemIdentification2Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class ClearingSystemIdentification2Choice
    
    Private _Cd As String
    
    Private _Prtry As String
    
    ''' <summary>
    ''' Allows up to 5 characters, one more than the Cd in the other scheme classes in this file, so
    ''' "ABCDE" passes here but would fail FinancialIdentificationSchemeName1Choice.Cd.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(5),  _
     System.Xml.Serialization.XmlElementAttribute("Cd")>  _
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set
            Me._Cd = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.Xml.Serialization.XmlElementAttribute("Prtry")>  _
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set
            Me._Prtry = value
        End Set
    End Property
End Class

''' <summary>
''' Institution identifier with the same Id, SchmeNm and Issr shape and limits as
''' GenericPersonIdentification1, except that its scheme uses
''' FinancialIdentificationSchemeName1Choice.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("GenericFinancialIdentification1", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class GenericFinancialIdentification1
    
    Private _Id As String
    
    Private _SchmeNm As FinancialIdentificationSchemeName1Choice
    
    Private _Issr As String
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=true),  _
     System.Xml.Serialization.XmlElementAttribute("Id")>  _
    Public Property Id() As String
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("SchmeNm")>  _
    Public Property SchmeNm() As FinancialIdentificationSchemeName1Choice
        Get
            Return Me._SchmeNm
        End Get
        Set
            Me._SchmeNm = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.Xml.Serialization.XmlElementAttribute("Issr")>  _
    Public Property Issr() As String
        Get
            Return Me._Issr
        End Get
        Set
            Me._Issr = value
        End Set
    End Property
End Class

''' <summary>
''' Scheme name for a financial identifier, a Cd of 1 to 4 characters or a Prtry of 1 to 35, each
''' written only when it is not Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("FinancialIdentificationSchemeName1Choice", Namespace:="urn:iso:std:iso:20022:tech:xsd:pain.008.001.08")> _
Public Class FinancialIdentificationSchemeName1Choice
    
    Private _Cd As String
    
    Private _Prtry As String
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(4),  _
     System.Xml.Serialization.XmlElementAttribute("Cd")>  _
    Public Property Cd() As String
        Get
            Return Me._Cd
        End Get
        Set
            Me._Cd = value
        End Set
    End Property
    
    <System.ComponentModel.DataAnnotations.MinLengthAttribute(1),  _
     System.ComponentModel.DataAnnotations.MaxLengthAttribute(35),  _
     System.Xml.Serialization.XmlElementAttribute("Prtry")>  _
    Public Property Prtry() As String
        Get
            Return Me._Prtry
        End Get
        Set
            Me._Prtry = value
        End Set
    End Property
End Class

End Namespace
