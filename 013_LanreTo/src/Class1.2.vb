''' <summary>
''' Declares no members.
''' </summary>
Public Class Class1

End Class
