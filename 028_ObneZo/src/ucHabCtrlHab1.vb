''' <summary>
''' Declares ucHabCtrlHab1 with an empty body, adding no fields, methods or state.
''' </summary>
Public Class ucHabCtrlHab1


End Class
