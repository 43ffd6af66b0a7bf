''' <summary>
''' Declares no members.
''' </summary>
Partial Public Class Class1

End Class
