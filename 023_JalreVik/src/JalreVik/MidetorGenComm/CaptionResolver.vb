' Resolves a column's display caption, optionally appending its caption group's suffix.
Namespace JalreVik.MidetorGenComm

Public Class CaptionResolver

    Public Function ResolveCaption(column As GenColumn) As String
        Dim result As String = If(column.DefaultCaption, "")

        If column.CaptionGroup IsNot Nothing AndAlso column.AddCaptionSuffix AndAlso
           Not String.IsNullOrEmpty(column.CaptionGroup.Suffix) Then
            ' With a null default caption and suffix "(EUR)", this gives " (EUR)", which the final
            ' Trim turns into "(EUR)".
            result = result.Trim() & " " & column.CaptionGroup.Suffix.Trim()
        End If

        Return result.Trim()
    End Function
End Class


End Namespace
