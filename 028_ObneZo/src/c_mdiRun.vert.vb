' The window starters that only 017's copy of c_mdiRun holds (the two copies are one class): the main program's
' forms call them on this copy, and they go on to 017's.
Partial Public Class c_mdiRun

    ''' <summary>The address's own type decides the window (as an empty Typ does).</summary>
    Shared Function RunF_Adr(ByRef MainForm As Object, ByRef _ID_ADR As Integer) As CalneRio.F_Adresse
        Return CalneRio.c_mdiRun.RunF_Adr(MainForm, _ID_ADR, "")
    End Function

    Shared Function RunF_Adr(ByRef MainForm As Object, ByRef _ID_ADR As Integer, ByVal Typ As String, ByVal Action As String) As CalneRio.F_Adresse
        Return CalneRio.c_mdiRun.RunF_Adr(MainForm, _ID_ADR, Typ, Action)
    End Function

    Shared Sub RunF_Scheduler()
        CalneRio.c_mdiRun.RunF_Scheduler()
    End Sub

    Shared Sub RunF_Scheduler(ByVal strModul As String, ByVal strFields As String)
        CalneRio.c_mdiRun.RunF_Scheduler(strModul, strFields)
    End Sub

End Class
