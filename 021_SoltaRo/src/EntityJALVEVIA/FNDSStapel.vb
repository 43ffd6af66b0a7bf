Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSStapel

  Sub New()
  End Sub
  Private _Nummer As String = ""
  Public Property [Nummer]() As String
    Get
      ' While the GUID backing field is empty, Nummer reads as "1" whatever was assigned to it.
      If String.IsNullOrEmpty(_GUID) = True Then
        Return CStr(1)
      End If
      Return _Nummer
    End Get
    Set(value As String)
      _Nummer = value
    End Set
  End Property
  Private _GUID As String = ""
  Private _GeneratedGUID As String = ""
  Public Property [GUID]() As String
    Get
      If String.IsNullOrEmpty(_GUID) = True Then
        ' While no GUID is assigned, one is made on the first read and kept, so later reads of an unset
        ' GUID give the same value.
        If String.IsNullOrEmpty(_GeneratedGUID) = True Then
          _GeneratedGUID = System.Guid.NewGuid.ToString()
        End If
        Return _GeneratedGUID
      End If
      Return _GUID
    End Get
    Set(value As String)
      _GUID = value
    End Set
  End Property
  Public Property Breite() As String = ""
  Public Property Hohe() As String = ""
  Public Property Lange() As String = ""

End Class
End Namespace
