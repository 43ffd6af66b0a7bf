''' <summary>
''' The input box for a longer remark or tooltip (caption, prompt, maximum length); no file held this form.
''' It is F_InputBox with the callers' argument order.
''' </summary>
Public Class F_InputBoxRtf
    Inherits F_InputBox

    Public Overloads Function Run(Caption As String, Text As String, MaxLength As Integer, ByRef Value As String) As Boolean
        Return Run(Caption, Text, Value, "", MaxLength)
    End Function

End Class
