' Written for the build from its caller (028's F_Steh_Anderung): the model dialog without a layout stream.
Partial Public Class F_ModelsDX

    ''' <summary>Short form for callers without layout streams: Nothing for both streams and 0 for both model IDs.</summary>
    Public Function Run(ByVal pRelation As String, ByVal pModels As String, ByRef pIdSelectedByRef As Integer) As Boolean
        Return Run(pRelation, pModels, pIdSelectedByRef, Nothing, Nothing, 0, 0)
    End Function

End Class
