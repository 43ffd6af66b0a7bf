' Answers uchNationen's ValueDataSource event with a T_NATIONEN query via uchSQL.
Imports ObraBex


Public Class ucKleinKunde


    Private Sub uchNationen_ValueDataSource() Handles uchNationen.ValueDataSource
        ' Skips rows with nonzero UNZULASSIG and orders the rest by LDNR.
        LanviVo.C_Comm.uchSQL(Me.uchNationen, "SELECT ID,KURZ_NATIO,LANG FROM T_NATIONEN WHERE UNZULASSIG=0 ORDER BY LDNR")
    End Sub
End Class
