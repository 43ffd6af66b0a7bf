''' <summary>
''' Adds a single string, ValueModel, to the base saved control state.
''' </summary>
<Serializable()> _
Public Class UcHelpStateInfo
  Inherits ControlStateInfo

  Private myValueModel As String
  Public Property ValueModel() As String
    Set(value As String)
      myValueModel = value
    End Set
    Get
      Return myValueModel
    End Get
  End Property
End Class
