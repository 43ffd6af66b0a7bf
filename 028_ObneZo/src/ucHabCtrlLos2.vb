''' <summary>
''' Declares a public class with an empty body and no members in this declaration.
''' </summary>
Public Class ucHabCtrlLos2

End Class
