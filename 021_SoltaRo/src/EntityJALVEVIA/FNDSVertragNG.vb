' Holds a larger record of 38 text values plus whatever public read/write properties the base
' class FNDSFreiFields declares, all serialized together as one object. Every property here is a
' bare pass-through to its private String field, so dates, amounts, day counts, flags and codes
' stay exactly as the caller or the XML gave them. No property reads or changes another, so
' related values must each be set separately. XmlSerializer derives element names from the
' property names, which makes renaming any property a change to the XML format. Because the type
' is marked Serializable, binary serialization copies the private fields, so renaming a field
' affects that format too.
Imports System.Xml.Serialization

Namespace EntityJALVEVIA
<Serializable(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSVertragNG
  Inherits FNDSFreiFields
  ''' <summary>
  ''' All fields start as Nothing. A document that omits an element leaves the matching field
  ''' Nothing, and a Nothing value is written as no element at all.
  ''' </summary>
  Private _GUID As String
  Private _ORIGINAL_GUID As String
  Private _Number As String
  Private _Acl As String
  ''' <summary>
  ''' This field backs the bracketed [Date] property further down; the backing field itself needs no
  ''' escaping.
  ''' </summary>
  Private _Date As String
  Private _User As String
  Private _DateChange As String
  Private _UserChange As String
  Private _DateLock As String
  Private _UserLock As String
  Private _DateRelease As String
  Private _UserRelease As String
  Private _DateContract As String
  Private _DateDeliverFrom As String
  Private _DateDeliverTo As String
  Private _Invoicetype As String
  Private _AdditionalInformationInternal As String
  Private _AdditionalInformationExternal As String
  Private _UserCompleted As String
  Private _DateCompleted As String
  Private _AclEmpty As String
  Private _Skonto1 As String
  Private _Skonto2 As String
  Private _NetDays As String
  Private _SkontoDays1 As String
  Private _SkontoDays2 As String
  Private _HabType As String
  Private _DeliveryMethod As String
  Private _AdrCategory As String
  Private _IsUnitAsAccounting As String
  Private _Invalid As String
  Private _PlaceOfFulfillmentType As String
  Private _ContractNumberExternal As String
  Private _AclOrg As String
  Private _Currency As String
  Private _ExchangeRate As String
  Private _Language As String
  Private _MeansOfTransport As String


  ''' <summary>
  ''' GUID and ORIGINAL_GUID are stored independently, and nothing here checks their format or keeps
  ''' them in step.
  ''' </summary>
  Public Property GUID() As String
    Get
      Return _GUID
    End Get
    Set(ByVal value As String)
      _GUID = value
    End Set
  End Property
  Public Property ORIGINAL_GUID() As String
    Get
      Return _ORIGINAL_GUID
    End Get
    Set(ByVal value As String)
      _ORIGINAL_GUID = value
    End Set
  End Property

  Public Property Number() As String
    Get
      Return _Number
    End Get
    Set(ByVal value As String)
      _Number = value
    End Set
  End Property

  Public Property Acl() As String
    Get
      Return _Acl
    End Get
    Set(ByVal value As String)
      _Acl = value
    End Set
  End Property

  ''' <summary>
  ''' The brackets let the reserved word Date serve as the property name. The XML element is still
  ''' named "Date" without brackets.
  ''' </summary>
  Public Property [Date]() As String
    Get
      Return _Date
    End Get
    Set(ByVal value As String)
      _Date = value
    End Set
  End Property

  Public Property User() As String
    Get
      Return _User
    End Get
    Set(ByVal value As String)
      _User = value
    End Set
  End Property

  Public Property DateChange() As String
    Get
      Return _DateChange
    End Get
    Set(ByVal value As String)
      _DateChange = value
    End Set
  End Property

  Public Property UserChange() As String
    Get
      Return _UserChange
    End Get
    Set(ByVal value As String)
      _UserChange = value
    End Set
  End Property

  ''' <summary>
  ''' Setting DateLock does not fill in UserLock, and the Change, Release and Completed pairs behave
  ''' the same way. Any such pairing is up to the caller.
  ''' </summary>
  Public Property DateLock() As String
    Get
      Return _DateLock
    End Get
    Set(ByVal value As String)
      _DateLock = value
    End Set
  End Property

  Public Property UserLock() As String
    Get
      Return _UserLock
    End Get
    Set(ByVal value As String)
      _UserLock = value
    End Set
  End Property

  Public Property DateRelease() As String
    Get
      Return _DateRelease
    End Get
    Set(ByVal value As String)
      _DateRelease = value
    End Set
  End Property

  Public Property UserRelease() As String
    Get
      Return _UserRelease
    End Get
    Set(ByVal value As String)
      _UserRelease = value
    End Set
  End Property

  Public Property DateContract() As String
    Get
      Return _DateContract
    End Get
    Set(ByVal value As String)
      _DateContract = value
    End Set
  End Property

  ''' <summary>
  ''' The delivery range is two strings that nothing compares or orders, so a From value later than
  ''' the To value is stored as given.
  ''' </summary>
  Public Property DateDeliverFrom() As String
    Get
      Return _DateDeliverFrom
    End Get
    Set(ByVal value As String)
      _DateDeliverFrom = value
    End Set
  End Property

  Public Property DateDeliverTo() As String
    Get
      Return _DateDeliverTo
    End Get
    Set(ByVal value As String)
      _DateDeliverTo = value
    End Set
  End Property

  Public Property Invoicetype() As String
    Get
      Return _Invoicetype
    End Get
    Set(ByVal value As String)
      _Invoicetype = value
    End Set
  End Property

  Public Property AdditionalInformationInternal() As String
    Get
      Return _AdditionalInformationInternal
    End Get
    Set(ByVal value As String)
      _AdditionalInformationInternal = value
    End Set
  End Property

  Public Property AdditionalInformationExternal() As String
    Get
      Return _AdditionalInformationExternal
    End Get
    Set(ByVal value As String)
      _AdditionalInformationExternal = value
    End Set
  End Property

  Public Property UserCompleted() As String
    Get
      Return _UserCompleted
    End Get
    Set(ByVal value As String)
      _UserCompleted = value
    End Set
  End Property

  Public Property DateCompleted() As String
    Get
      Return _DateCompleted
    End Get
    Set(ByVal value As String)
      _DateCompleted = value
    End Set
  End Property

  Public Property AclEmpty() As String
    Get
      Return _AclEmpty
    End Get
    Set(ByVal value As String)
      _AclEmpty = value
    End Set
  End Property

  ''' <summary>
  ''' Skonto1/Skonto2 and SkontoDays1/SkontoDays2 are four unrelated strings. A rate without its day
  ''' count, or the reverse, is accepted.
  ''' </summary>
  Public Property Skonto1() As String
    Get
      Return _Skonto1
    End Get
    Set(ByVal value As String)
      _Skonto1 = value
    End Set
  End Property

  Public Property Skonto2() As String
    Get
      Return _Skonto2
    End Get
    Set(ByVal value As String)
      _Skonto2 = value
    End Set
  End Property

  ''' <summary>
  ''' NetDays is text, so "30" and " 30" are different values until someone parses them.
  ''' </summary>
  Public Property NetDays() As String
    Get
      Return _NetDays
    End Get
    Set(ByVal value As String)
      _NetDays = value
    End Set
  End Property

  Public Property SkontoDays1() As String
    Get
      Return _SkontoDays1
    End Get
    Set(ByVal value As String)
      _SkontoDays1 = value
    End Set
  End Property

  Public Property SkontoDays2() As String
    Get
      Return _SkontoDays2
    End Get
    Set(ByVal value As String)
      _SkontoDays2 = value
    End Set
  End Property

  Public Property HabType() As String
    Get
      Return _HabType
    End Get
    Set(ByVal value As String)
      _HabType = value
    End Set
  End Property

  Public Property DeliveryMethod() As String
    Get
      Return _DeliveryMethod
    End Get
    Set(ByVal value As String)
      _DeliveryMethod = value
    End Set
  End Property

  Public Property AdrCategory() As String
    Get
      Return _AdrCategory
    End Get
    Set(ByVal value As String)
      _AdrCategory = value
    End Set
  End Property

  ''' <summary>
  ''' This flag is a String, not a Boolean, so "true", "1", "" and Nothing are all kept exactly as
  ''' written, and no meaning is assigned to them here.
  ''' </summary>
  Public Property IsUnitAsAccounting() As String
    Get
      Return _IsUnitAsAccounting
    End Get
    Set(ByVal value As String)
      _IsUnitAsAccounting = value
    End Set
  End Property

  ''' <summary>
  ''' Invalid, like IsUnitAsAccounting, holds any text, so its value has to be interpreted wherever
  ''' it is read.
  ''' </summary>
  Public Property Invalid() As String
    Get
      Return _Invalid
    End Get
    Set(ByVal value As String)
      _Invalid = value
    End Set
  End Property

  Public Property PlaceOfFulfillmentType() As String
    Get
      Return _PlaceOfFulfillmentType
    End Get
    Set(ByVal value As String)
      _PlaceOfFulfillmentType = value
    End Set
  End Property

  Public Property ContractNumberExternal() As String
    Get
      Return _ContractNumberExternal
    End Get
    Set(ByVal value As String)
      _ContractNumberExternal = value
    End Set
  End Property

  Public Property AclOrg() As String
    Get
      Return _AclOrg
    End Get
    Set(ByVal value As String)
      _AclOrg = value
    End Set
  End Property

  Public Property Currency() As String
    Get
      Return _Currency
    End Get
    Set(ByVal value As String)
      _Currency = value
    End Set
  End Property

  ''' <summary>
  ''' The rate keeps its decimal separator as written, so "1,25" and "1.25" are different strings
  ''' whose numeric value depends on how the reader parses them.
  ''' </summary>
  Public Property ExchangeRate() As String
    Get
      Return _ExchangeRate
    End Get
    Set(ByVal value As String)
      _ExchangeRate = value
    End Set
  End Property

  Public Property Language() As String
    Get
      Return _Language
    End Get
    Set(ByVal value As String)
      _Language = value
    End Set
  End Property

  Public Property MeansOfTransport() As String
    Get
      Return _MeansOfTransport
    End Get
    Set(ByVal value As String)
      _MeansOfTransport = value
    End Set
  End Property

End Class
End Namespace
