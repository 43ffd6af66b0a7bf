' Binds a nullable Integer to a nullable Decimal editor through text, so Convert turns 12 into
' "12" and then into 12D. ConvertBack accepts only decimals whose text has no decimal part: 3
' gives 3, but 3.5 and 3.0 give Nothing, as do values outside the Integer range. Nothing stays
' Nothing in both directions.
Imports DevExpress.Utils.MVVM
Imports CalbeTra

''' <summary>
''' IntToDecimalConverter
''' </summary>
Public Class IntToDecimalConverter
    Implements IBindingConverter(Of Integer?, Decimal?)

    Public Function Convert(ByVal value As Integer?) As Decimal? Implements IBindingConverter(Of Integer?, Decimal?).Convert
        If value.HasValue Then
            Dim result As Decimal
            If Decimal.TryParse(value.ToString, result) Then
                Return result
            Else
                Return Nothing
            End If

        Else
            Return Nothing
        End If
    End Function

    Public Function ConvertBack(ByVal destValue As Decimal?) As Integer? Implements IBindingConverter(Of Integer?, Decimal?).ConvertBack
        If Not destValue.HasValue Then
            Return Nothing
        Else
            Dim result As Integer
            If Integer.TryParse(destValue.ToString, result) Then
                Return result
            Else
                Return Nothing
            End If
        End If
    End Function
End Class
