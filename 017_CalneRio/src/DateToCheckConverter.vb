' Binds a nullable date to a check box, where a date being present means checked. Checking sets
' the current date and time and unchecking clears it, so checking again replaces any earlier date.
Imports DevExpress.Utils.MVVM

''' <summary>
'''DateToCheckConverter
''' </summary>
Public Class DateToCheckConverter
    Implements IBindingConverter(Of Date?, Boolean)

    Public Function Convert(ByVal value As Date?) As Boolean Implements IBindingConverter(Of Date?, Boolean).Convert
        Return value.HasValue


    End Function

    Public Function ConvertBack(ByVal destValue As Boolean) As Date? Implements IBindingConverter(Of Date?, Boolean).ConvertBack
        If destValue Then
            Return Date.Now
        Else
            Return Nothing
        End If

    End Function
End Class
