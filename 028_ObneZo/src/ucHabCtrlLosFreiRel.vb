''' <summary>
''' Declares a public class that has no members or behavior of its own.
''' </summary>
Public Class ucHabCtrlLosFreiRel

End Class
