' Holds a flat record of twelve text values that can be written to and read from XML, or
' serialized as a whole object, without any processing. Each property passes a String straight to
' and from its private field, with no parsing, trimming or checks. Numbers and ranges such as
' Quantity or LenghtFrom/LenghtTo therefore come back exactly as they were set.
' DesignerCategory("code") makes Visual Studio open the class as code rather than in a designer.
Imports System.Xml.Serialization

Namespace EntityJALVEVIA
<Serializable(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True)>
Public Class FNDSVertragMengeNG
  ''' <summary>
  ''' Every field starts as Nothing. XmlSerializer leaves a field Nothing when the element is
  ''' missing, and writes no element for a Nothing value.
  ''' </summary>
  Private _GUID As String
  Private _ORIGINAL_GUID As String
  Private _Label As String
  Private _Quantity As String
  Private _QuantityUnit As String
  Private _WoodType As String
  Private _WoodVariety As String
  Private _QualityGrade As String
  Private _StrengthClass As String
  Private _LenghtFrom As String
  Private _LenghtTo As String
  Private _HabType As String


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

  Public Property Quantity() As String
    Get
      Return _Quantity
    End Get
    Set(ByVal value As String)
      _Quantity = value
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
  ''' Without an XmlElement attribute, the property name, spelling included, is the XML element
  ''' name, so renaming it changes the document format. Both range ends are text, so an ordinal
  ''' comparison puts "10" before "9".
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

  Public Property HabType() As String
    Get
      Return _HabType
    End Get
    Set(ByVal value As String)
      _HabType = value
    End Set
  End Property

End Class
End Namespace
