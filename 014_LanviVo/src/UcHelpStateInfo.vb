''' <summary>
''' Saved state of a help control, holding one string value.
''' </summary>
<Serializable()>
Public Class UcHelpStateInfo : Inherits ControlStateInfo

    Public Property ValueModel() As String
End Class
