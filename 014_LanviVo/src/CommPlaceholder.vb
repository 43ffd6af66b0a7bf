''' <summary>
''' Declares no members; only the class name exists in LanviVo.
''' </summary>
Public Class CommPlaceholder

End Class
