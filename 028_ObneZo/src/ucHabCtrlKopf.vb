''' <summary>
''' Declares two public classes that have no members and no behavior.
''' </summary>
Public Class ucHabCtrlKopf1

End Class

Public Class ucHabCtrlKopf2

End Class
