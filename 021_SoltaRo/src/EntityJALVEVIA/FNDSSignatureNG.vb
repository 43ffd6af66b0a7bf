' Holds one signature record as strings, including its creation date and time kept as text, for
' XML serialization with empty-string defaults.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSSignatureNG

  Public Property GUID() As String = ""
  Public Property CreationDate() As String = ""
  Public Property CreationTime() As String = ""
  Public Property Adresstype() As String = ""
  Public Property Signature() As String = ""
  Public Property Text() As String = ""
  Public Property Quelle() As String = ""

End Class
End Namespace
