' Describes one project for XML, nesting an optional PHA_GESAMT block and repeated PHA_DETAIL
' positions beside flat string fields.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSProject

  ''' <summary>
  ''' Left as Nothing by default, so no PHA_GESAMT element appears until one is assigned.
  ''' </summary>
  <System.Xml.Serialization.XmlElement("PHA_GESAMT")> Public Property PHA_GESAMT() As FNDSPROJECTPHA_GESAMT
  ''' <summary>
  ''' Each array item becomes its own PHA_DETAIL element without a wrapper; a Nothing array writes
  ''' none.
  ''' </summary>
  <System.Xml.Serialization.XmlElement("PHA_DETAIL")> Public Property PHA_DETAIL() As FNDSPROJECTPHA_DETAIL()
  Public Property ProjectNumber() As String = ""
  Public Property GUID() As String = ""
  Public Property Species() As String = ""
  Public Property Assortment() As String = ""
  Public Property CustomersContractNumber() As String = ""
  Public Property Quantity() As String = ""
  Public Property QuantityUnit() As String = ""
  Public Property Quality() As String = ""
  Public Property NumberOfLogs() As String = ""
  Public Property MeansOfTransportation() As String = ""
  Public Property TransportMediumNumber() As String = ""
  Public Property Storage() As String = ""
  Public Property StorageNumber() As String = ""

End Class
End Namespace
