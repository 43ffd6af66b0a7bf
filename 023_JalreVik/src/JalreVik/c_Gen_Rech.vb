' Once, before the class is first used, loads a shared string collection and reads an option; the
' module lookup runs only when that option equals 1.
Namespace WfpNGgen
Public Partial Class C_Gen_Rech
    Inherits C_GenOld

    Shared ReadOnly ColString As Collection
    Shared useNewGenerator As Boolean

    Shared Sub New()
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "1294, 1295", "")
        useNewGenerator = LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1
        If useNewGenerator Then
            JaldeRio.GenModuleRegistry.GetModule("RECH", Nothing)
        End If
    End Sub
End Class
End Namespace
