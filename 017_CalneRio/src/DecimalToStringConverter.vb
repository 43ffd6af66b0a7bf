' Binds a nullable Decimal to a text editor, using c_format in both directions. Nothing shows as
' an empty string. An empty or Nothing string converts back to Nothing, because VB compares
' Nothing as equal to "".
Imports DevExpress.Utils.MVVM
Imports CalbeTra

Public Class DecimalToStringConverter
    Implements IBindingConverter(Of Decimal?, String)

    Public Function Convert(ByVal value As Decimal?) As String Implements IBindingConverter(Of Decimal?, String).Convert
        If value.HasValue Then
            Return c_format.to_string(value, "")
        Else
            Return ""
        End If
    End Function

    Public Function ConvertBack(ByVal destValue As String) As Decimal? Implements IBindingConverter(Of Decimal?, String).ConvertBack
        If destValue = "" Then
            Return Nothing
        Else
            Return c_format.to_decimal(destValue)

        End If
    End Function
End Class
