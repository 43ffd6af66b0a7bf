''' <summary>
''' Declares a public class with no members, so its instances hold no state of their own.
''' </summary>
Public Class Class1

End Class
