' Holds one status entry for XML serialization. AdditionalInformation and both coordinates keep
' the raw assigned value and return a changed form from their getters, and that changed form is
' what gets serialized. The read-only Orig properties expose the raw coordinates, but they have no
' setter, so XmlSerializer skips them.
Namespace EntityJALVEVIA
<Serializable(), System.ComponentModel.DesignerCategory("code"), System.Xml.Serialization.XmlType(AnonymousType:=True)>
Public Class FNDSStatus

  Public Property CreationDate() As String = ""
  Public Property CreationTime() As String = ""
  Public Property StatusID() As String = ""
  Public Property AdditionalInformation() As String
    Get
      Return FunctionHelper.RemoveCarriageChar(_AdditionalInformation, Chr(32))
    End Get
    Set(value As String)
      _AdditionalInformation = value
    End Set
  End Property
  Private _AdditionalInformation As String = ""
  Public Property XCoordinate() As String
    Get
      ' Removes every comma and period, then keeps at most 10 characters. For example,
      ' "12.34567890123" becomes "1234567890123" and then "1234567890".
      Return Left(Replace(Replace(_XCoordinate, ",", ""), ".", ""), 10)
    End Get
    Set(value As String)
      _XCoordinate = value
    End Set
  End Property
  Public ReadOnly Property YCoordinateOrig() As String
    Get
      Return _YCoordinate
    End Get
  End Property
  Public Property YCoordinate() As String
    Get
      Return Left(Replace(Replace(_YCoordinate, ",", ""), ".", ""), 10)
    End Get
    Set(value As String)
      _YCoordinate = value
    End Set
  End Property
  Public ReadOnly Property XCoordinateOrig() As String
    Get
      Return _XCoordinate
    End Get
  End Property

  Private _XCoordinate As String = ""
  Private _YCoordinate As String = ""
  Public Property Graticule() As String = ""

End Class
End Namespace
