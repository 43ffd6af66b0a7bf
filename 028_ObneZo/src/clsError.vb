''' <summary>
''' The error report of an On Error handler: shows the pending error (Err) to the user.
''' </summary>
Public Class clsError

    Public Shared Sub ShowError()
        LanviVo.C_MssgBox.ucMssgBox(Err.Description, LanviVo.ucMssgBoxTyp.Kritisch, "", "")
    End Sub

End Class
