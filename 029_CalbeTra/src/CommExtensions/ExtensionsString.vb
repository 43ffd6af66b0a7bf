' Converts a string to T. Empty input, Nothing and the word "null" in any letter case all give
' Nothing, which is the default for value types. Integer and Double use TryParse and fall back to
' the default when parsing fails. Other types go through Convert.ChangeType on the
' Nullable-unwrapped type, and any failure is rethrown with the input text in the message.
Imports System.Runtime.CompilerServices

Namespace CommExtensions
Public Module ExtensionsString

    <Extension()>
    Public Function ToValue(Of T)(value As String) As T
        If String.IsNullOrEmpty(value) Then
            Return Nothing
        End If

        If value.ToLower() = "null" Then
            Return Nothing
        End If

        ' For Integer? this yields Integer; for non-Nullable T the If falls back to T itself.
        Dim targetType = If(Nullable.GetUnderlyingType(GetType(T)), GetType(T))

        Try
            If targetType Is GetType(Integer) Then
                Dim intValue As Integer
                If Integer.TryParse(value, intValue) Then
                    Return CType(CObj(intValue), T)

                End If
                ' "12x" yields 0 when T is Integer and Nothing when T is Integer?.
                Return Nothing
            ElseIf targetType Is GetType(Double) Then
                Dim doubleValue As Double
                If Double.TryParse(value, doubleValue) Then
                    Return CType(CObj(doubleValue), T)

                End If
                Return Nothing
            End If

            Return CType(Convert.ChangeType(value, targetType), T)
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message shows the rejected
            ' input in brackets.
            Throw New Exception("Error convert [" & value & "]" & vbNewLine & ex.Message, ex)
        End Try
    End Function
End Module
End Namespace
