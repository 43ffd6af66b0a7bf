''' <summary>
''' Public class that declares no members, fields or logic of its own.
''' </summary>
Public Class ucHabCtrlHabFreiRel

End Class
