''' <summary>
''' Declares a public class whose body here holds no fields, methods or other members.
''' </summary>
Public Class ucHabCtrlHab3
End Class
