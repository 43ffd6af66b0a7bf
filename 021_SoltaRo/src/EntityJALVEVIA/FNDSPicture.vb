' Pairs a picture name with its picture content held as a string, for XML serialization.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSPicture

  Public Property PictureName() As String = ""
  Public Property Picture() As String = ""

End Class
End Namespace
