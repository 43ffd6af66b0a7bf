' Stand-in for Stream.ReadExactly of .NET 7 and later, which .NET Framework 4.8 lacks (the parts call
' it on file streams). In namespace System, so every file finds it through the project import
' System. Compiled into CalbeTra.
Imports System.Runtime.CompilerServices

Namespace Global.System
    Public Module StreamReadExactly
        ''' <summary>Reads exactly count bytes into buffer at offset, or throws EndOfStreamException.</summary>
        <Extension()>
        Public Sub ReadExactly(ByVal stream As IO.Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
            While count > 0
                Dim n As Integer = stream.Read(buffer, offset, count)
                If n = 0 Then Throw New IO.EndOfStreamException()
                offset += n
                count -= n
            End While
        End Sub
    End Module
End Namespace
