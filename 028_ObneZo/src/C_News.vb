Imports DorlaVex
Imports LanviVo

''' <summary>
''' Written from its callers F_Login, F_Main_Ribb and F_NewsEdit (no part holds it): shows the
''' news form and sends a news item on to its readers.
''' </summary>
Public Class C_News

    ''' <summary>
    ''' pAtLogin: after a login the news form opens only when the user has unread news; from the
    ''' ribbon it always opens.
    ''' </summary>
    Public Shared Sub ShowNewsInfo(ByVal pAtLogin As Boolean)
        If pAtLogin Then
            Dim tbl As DataTable = C_Data.Table("wfp_NEWS_USER_SEL",
                                                {C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindNVarCh("pACTION", 50, "UNREAD")})
            If tbl.Rows.Count = 0 Then Exit Sub
        End If
        Dim frm As New F_News
        frm.Run()
        frm.Dispose()
    End Sub

End Class
