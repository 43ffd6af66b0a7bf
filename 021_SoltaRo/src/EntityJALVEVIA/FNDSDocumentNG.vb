' Describes one document as a GUID, a name and file content, all strings serialized as XML
' elements.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSDocumentNG

  Public Property GUID() As String = ""
  Public Property Name() As String = ""
  Public Property DocFile() As String = ""

End Class
End Namespace
