''' <summary>
''' Declares a public class whose body here holds no fields, methods or other members.
''' </summary>
Public Class ucHabCtrlHab4

End Class
