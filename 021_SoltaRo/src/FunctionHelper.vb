' Flattens text onto one line by replacing each line break with a given string, a space by
' default; null or empty input gives an empty string.
Imports Microsoft.VisualBasic
Module FunctionHelper
    ''' <summary>
    ''' remove CR
    ''' </summary>
    Public Function RemoveCarriageChar(ByVal strText As String, Optional ByVal replaceWith As String = " ") As String
        If strText Is Nothing Then
            Return ""
        End If
        If strText = "" Then
            Return ""
        End If

        strText = Replace(strText, Environment.NewLine, replaceWith)
        ' CRLF pairs are replaced before lone CR and LF, so "a" & vbCrLf & "b" gives "a b" rather
        ' than "a  b".
        strText = Replace(strText, vbCrLf, replaceWith)
        strText = Replace(strText, vbCr, replaceWith)
        strText = Replace(strText, vbLf, replaceWith)

        If strText Is Nothing Then
            Return ""
        Else
            Return strText
        End If

    End Function
End Module
