' Stand-in for System.Security.Cryptography.CryptographicOperations of .NET Core 2.1 and later, which
' .NET Framework 4.8 lacks: only FixedTimeEquals, which CalbeTra's C_PasswordHasher calls. Compiled
' into CalbeTra.
Public NotInheritable Class CryptographicOperations
    Private Sub New()
    End Sub

    ''' <summary>Compares two byte arrays in a time that depends only on their length.</summary>
    Public Shared Function FixedTimeEquals(ByVal left As Byte(), ByVal right As Byte()) As Boolean
        If left.Length <> right.Length Then Return False
        Dim diff As Integer = 0
        For i As Integer = 0 To left.Length - 1
            diff = diff Or (CInt(left(i)) Xor CInt(right(i)))
        Next
        Return diff = 0
    End Function
End Class
