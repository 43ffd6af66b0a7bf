' Groups numbered Freitext, Freinum, Freibit and Freidatum fields as strings for XML
' serialization. All of them default to an empty string. Only Freidatum5 has a custom getter,
' which keeps the assigned value raw and transforms it on each read.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSFreiFields
  Public Property Freitext1() As String = ""
  Public Property Freitext2() As String = ""
  Public Property Freitext3() As String = ""
  Public Property Freitext4() As String = ""
  Public Property Freitext5() As String = ""

  Public Property Freinum1() As String = ""
  Public Property Freinum2() As String = ""
  Public Property Freinum3() As String = ""
  Public Property Freinum4() As String = ""
  Public Property Freinum5() As String = ""

  Public Property Freibit1() As String = ""
  Public Property Freibit2() As String = ""
  Public Property Freibit3() As String = ""
  Public Property Freibit4() As String = ""
  Public Property Freibit5() As String = ""

  Public Property Freidatum1() As String = ""
  Public Property Freidatum2() As String = ""
  Public Property Freidatum3() As String = ""
  Public Property Freidatum4() As String = ""

  Private _Freidatum5 As String = ""
  Public Property Freidatum5() As String
    Get
      ' Passes the stored value and a space (Chr(32)) to FunctionHelper.RemoveCarriageChar.
      ' XmlSerializer reads through this getter, so the XML carries that result.
      Return FunctionHelper.RemoveCarriageChar(_Freidatum5, Chr(32))

    End Get
    Set(value As String)
      _Freidatum5 = value
    End Set
  End Property


End Class
End Namespace
