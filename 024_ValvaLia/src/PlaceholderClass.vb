''' <summary>
''' Empty class with no members, fields or behaviour of its own.
''' </summary>
Public Class PlaceholderClass

End Class
