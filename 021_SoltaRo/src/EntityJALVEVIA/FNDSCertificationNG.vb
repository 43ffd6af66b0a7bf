' Carries one certification record as String properties for XML serialization, each defaulting to
' an empty string.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSCertificationNG

  Sub New()
  End Sub
  ''' <summary>
  ''' XmlIgnore keeps this identifier in memory only; it is neither written to nor read from the
  ''' XML.
  ''' </summary>
  <System.Xml.Serialization.XmlIgnore> Public Property AdrZertID() As String = ""

  Public Property Bemerkung() As String = ""
  Public Property Typ() As String = ""
  Public Property GUID() As String = ""
  Public Property Nummer() As String = ""
  Public Property Prozent() As String = ""
  Public Property Herkunft() As String = ""
  Public Property Von() As String = ""
  Public Property Bis() As String = ""
  Public Property Referenznummer() As String = ""
  Public Property Verifizierungsnummer() As String = ""
  Public Property Int_Referenznummer() As String = ""
  Public Property [Unzulassig]() As String = ""

End Class
End Namespace
