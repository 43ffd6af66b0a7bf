' Binds a nullable Decimal to a nullable Integer editor through text. Convert parses the decimal's
' string form, so 5 gives 5, while 5.5, 5.00 or values beyond the Integer range give Nothing.
' ConvertBack uses c_format.to_decimal.
Imports DevExpress.Utils.MVVM
Imports CalbeTra

Public Class DecimalToIntConverter
    Implements IBindingConverter(Of Decimal?, Integer?)

    Public Function Convert(ByVal value As Decimal?) As Integer? Implements IBindingConverter(Of Decimal?, Integer?).Convert
        If value.HasValue Then
            Dim result As Integer
            If Integer.TryParse(value.ToString, result) Then
                Return result
            Else
                Return Nothing
            End If

        Else
            Return Nothing
        End If

    End Function

    Public Function ConvertBack(ByVal destValue As Integer?) As Decimal? Implements IBindingConverter(Of Decimal?, Integer?).ConvertBack
        If Not destValue.HasValue Then
            Return Nothing
        Else
            Return c_format.to_decimal(CStr(destValue.Value))
        End If
    End Function
End Class
