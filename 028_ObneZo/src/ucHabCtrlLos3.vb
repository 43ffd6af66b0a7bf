''' <summary>
''' Declares the public class ucHabCtrlLos3, whose body here holds no members.
''' </summary>
Public Class ucHabCtrlLos3

End Class
