' Holds one billing line as plain String properties, written and read by XmlSerializer with one
' element per public property. Numbers and flags are kept as text too, so any parsing happens in
' calling code.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSBillingInformation
  Sub New()
  End Sub
  ''' <summary>
  ''' Each property defaults to an empty string rather than Nothing, so an unset value is serialized
  ''' as an empty element instead of being left out.
  ''' </summary>
  Public Property PositionNumber() As String = ""
  Public Property ArticleDescription() As String = ""
  Public Property Quantity() As String = ""
  Public Property QuantityUnit() As String = ""
  Public Property Freitext1() As String = ""
  Public Property Freitext2() As String = ""
  Public Property Freitext3() As String = ""
  Public Property Freitext4() As String = ""
  Public Property Freitext5() As String = ""
  Public Property Freinum1() As String = ""
  Public Property Freinum2() As String = ""
  Public Property Freibit1() As String = ""
  Public Property Freibit2() As String = ""
  Public Property Freibit3() As String = ""
  Public Property Freibit4() As String = ""
  Public Property Freidatum1() As String = ""
  Public Property Freidatum2() As String = ""
  Public Property Preis() As String = ""
  Public Property Verrechenbar() As String = ""
  Public Property Adresse() As String = ""
  Public Property Abrechnungskreis() As String = ""
  Public Property ArtikelID() As String = ""

End Class
End Namespace
