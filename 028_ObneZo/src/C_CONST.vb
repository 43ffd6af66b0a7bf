''' <summary>
''' Text constants the custom add-on form compares and joins with (written here: no part held them).
''' </summary>
Public NotInheritable Class C_CONST
    Public Const C_STR_EMPTY As String = ""
    Public Const C_STR_DLM_CRLF As String = vbCrLf
End Class
