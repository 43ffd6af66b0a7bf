' Holds one wood yard entry as six text properties, marked serializable and as an anonymous XML
' type for XML reading and writing.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSWoodYardInformation

  Sub New()
  End Sub
  Public Property Assortment() As String = ""
  Public Property Species() As String = ""
  ''' <summary>
  ''' Quantity is kept as text, so callers must parse it themselves.
  ''' </summary>
  Public Property Quantity() As String = ""
  Public Property QuantityUnit() As String = ""
  Public Property StorageNumber() As String = ""
  Public Property StorageName() As String = ""

End Class
End Namespace
