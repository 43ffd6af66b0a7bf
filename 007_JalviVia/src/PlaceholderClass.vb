''' <summary>
''' Declares an empty public class with no members or behaviour of its own.
''' </summary>
Public Class PlaceholderClass

End Class
