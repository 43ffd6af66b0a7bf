''' <summary>
''' Declares a public class whose body here holds no fields, properties or methods.
''' </summary>
Public Class ucHabCtrlLos1

End Class
