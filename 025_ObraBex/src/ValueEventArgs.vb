''' <summary>
''' Holds a string fixed once by the constructor and exposed read-only as oldValue, plus a Cancel
''' flag that starts False and any holder can change.
''' </summary>
Public Class ValueEventArgs
    Private ReadOnly _oldValue As String = ""
    Private _Cancel As Boolean = False
    Public Sub New(ByVal pOldValue As String)
        _oldValue = pOldValue
    End Sub
    Public ReadOnly Property oldValue As String
        Get
            Return _oldValue
        End Get
    End Property
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(value As Boolean)
            _Cancel = value
        End Set
    End Property
End Class
