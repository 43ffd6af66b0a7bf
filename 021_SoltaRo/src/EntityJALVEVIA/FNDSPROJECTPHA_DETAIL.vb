' Holds one detail position of a project as string fields; FNDSProject serializes an array of
' these as repeated PHA_DETAIL elements.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSPROJECTPHA_DETAIL

  Public Property PHA_POS_ID() As String = ""
  Public Property PHA_AUFTLG_POS_PROZ() As String = ""
  Public Property PHA_SPECIES() As String = ""
  Public Property PHA_ASSORTMENT() As String = ""
  Public Property POS_MENGE() As String = ""
  Public Property EH_POS_MENGE() As String = ""

End Class
End Namespace
