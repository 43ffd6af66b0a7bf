''' <summary>
''' Named numbers that callers compare with; written for the build, no part holds it. Kein is the seat count of a
''' module without a licence (C_SharedData.Lizenz gives 0 then).
''' </summary>
Public Module Static_Integer
    Public Const Kein As Integer = 0
End Module
