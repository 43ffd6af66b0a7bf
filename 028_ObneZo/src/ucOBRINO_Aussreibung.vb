''' <summary>
''' Declares the class with no members of its own, so it adds no behavior.
''' </summary>
Public Class ucOBRINO_Aussreibung

End Class
