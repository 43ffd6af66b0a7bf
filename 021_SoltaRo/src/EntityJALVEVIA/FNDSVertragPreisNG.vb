' Holds one row of price data as seventeen text values for XML or whole-object serialization, each
' property passing its String straight to and from a private field. Many property names match
' those of FNDSVertragMengeNG, so both classes write identically named elements for those values.
' Price, Tax and the min/max pairs are never parsed or checked here. Renaming a property changes
' the XML element it reads and writes.
Imports System.Xml.Serialization

Namespace EntityJALVEVIA
<Serializable(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSVertragPreisNG
  ''' <summary>
  ''' Fields default to Nothing. XmlSerializer leaves a field Nothing when its element is absent and
  ''' omits the element when the value is Nothing.
  ''' </summary>
  Private _GUID As String
  Private _ORIGINAL_GUID As String
  Private _Label As String
  Private _Price As String
  Private _QuantityUnit As String
  Private _WoodType As String
  Private _WoodVariety As String
  Private _QualityGrade As String
  Private _StrengthClass As String
  Private _LenghtFrom As String
  Private _LenghtTo As String
  Private _Tax As String
  Private _TreeTopMin As String
  Private _TreeTopMax As String
  Private _StockMax As String
  Private _Excess As String
  Private _FREITEXT1 As String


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

  Public Property Label() As String
    Get
      Return _Label
    End Get
    Set(ByVal value As String)
      _Label = value
    End Set
  End Property

  ''' <summary>
  ''' Price is text, so its decimal separator and any currency text stay as supplied. For example,
  ''' "12,50" is not turned into 12.5 here.
  ''' </summary>
  Public Property Price() As String
    Get
      Return _Price
    End Get
    Set(ByVal value As String)
      _Price = value
    End Set
  End Property

  Public Property QuantityUnit() As String
    Get
      Return _QuantityUnit
    End Get
    Set(ByVal value As String)
      _QuantityUnit = value
    End Set
  End Property

  Public Property WoodType() As String
    Get
      Return _WoodType
    End Get
    Set(ByVal value As String)
      _WoodType = value
    End Set
  End Property

  Public Property WoodVariety() As String
    Get
      Return _WoodVariety
    End Get
    Set(ByVal value As String)
      _WoodVariety = value
    End Set
  End Property

  Public Property QualityGrade() As String
    Get
      Return _QualityGrade
    End Get
    Set(ByVal value As String)
      _QualityGrade = value
    End Set
  End Property

  Public Property StrengthClass() As String
    Get
      Return _StrengthClass
    End Get
    Set(ByVal value As String)
      _StrengthClass = value
    End Set
  End Property

  ''' <summary>
  ''' The misspelled name is also the XML element name, so it has to stay the same as the name used
  ''' in the documents this class reads.
  ''' </summary>
  Public Property LenghtFrom() As String
    Get
      Return _LenghtFrom
    End Get
    Set(ByVal value As String)
      _LenghtFrom = value
    End Set
  End Property

  Public Property LenghtTo() As String
    Get
      Return _LenghtTo
    End Get
    Set(ByVal value As String)
      _LenghtTo = value
    End Set
  End Property

  Public Property Tax() As String
    Get
      Return _Tax
    End Get
    Set(ByVal value As String)
      _Tax = value
    End Set
  End Property

  ''' <summary>
  ''' TreeTopMin and TreeTopMax are separate strings with no check that min is at most max. An
  ''' ordinal comparison would put "100" before "20".
  ''' </summary>
  Public Property TreeTopMin() As String
    Get
      Return _TreeTopMin
    End Get
    Set(ByVal value As String)
      _TreeTopMin = value
    End Set
  End Property

  Public Property TreeTopMax() As String
    Get
      Return _TreeTopMax
    End Get
    Set(ByVal value As String)
      _TreeTopMax = value
    End Set
  End Property

  Public Property StockMax() As String
    Get
      Return _StockMax
    End Get
    Set(ByVal value As String)
      _StockMax = value
    End Set
  End Property

  Public Property Excess() As String
    Get
      Return _Excess
    End Get
    Set(ByVal value As String)
      _Excess = value
    End Set
  End Property

  ''' <summary>
  ''' FREITEXT1 is the only property written in capitals, and its XML element keeps that exact
  ''' casing because XML names are case sensitive.
  ''' </summary>
  Public Property FREITEXT1() As String
    Get
      Return _FREITEXT1
    End Get
    Set(ByVal value As String)
      _FREITEXT1 = value
    End Set
  End Property

End Class
End Namespace
