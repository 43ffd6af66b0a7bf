Partial Public Class c_mdiRun
    Public Shared Function RunF_WPF_isOpen(ByRef _ID_WPF As Integer) As Boolean
        Dim obj As Object = CalbeTra.c_mdi.MDIFormGet("F_Waldpflegevertrag" & _ID_WPF, _ID_WPF)
        If Not IsNothing(obj) Then
            LanviVo.C_MssgBox.Meldung("FE-GL-91{" & DorlaVex.C_Data.Table("SELECT NUMMER FROM WPV_KOPF WHERE ID = " & _ID_WPF).Rows(0).Item(0).ToString & "}", LanviVo.ucMssgBoxTyp.Error, "", "")
            obj.bringtofront()
        End If
        Return Not IsNothing(obj)
    End Function
End Class
