' Holds the PHA_GESAMT block of a project as string fields. The PHA_FUHR_BRUTTO, PHA_FUHR_TARA and
' PHA_FUHR_NETTO values are stored independently as text, with no calculation linking them here.
' FNDSProject serializes one instance under its PHA_GESAMT element and leaves it out while unset.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSPROJECTPHA_GESAMT

  Public Property PHA_UA_ID() As String = ""
  Public Property PHA_FUHR_ID() As String = ""
  Public Property PHA_MESS_DAT() As String = ""
  Public Property PHA_MESS_TIME_IN() As String = ""
  Public Property PHA_MESS_TIME_OUT() As String = ""
  Public Property PHA_KU_UEBRNR_ID() As String = ""
  Public Property PHA_FUHR_BRUTTO() As String = ""
  Public Property PHA_FUHR_TARA() As String = ""
  Public Property PHA_FUHR_NETTO() As String = ""
  Public Property PHA_EH_GES_MENGE() As String = ""
  Public Property PHA_EINGABE_BRUTTO() As String = ""
  Public Property PHA_EINGABE_TARA() As String = ""

End Class
End Namespace
