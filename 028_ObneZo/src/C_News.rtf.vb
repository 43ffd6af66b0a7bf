Imports DorlaVex
Imports LanviVo

Partial Public Class C_News

    ''' <summary>
    ''' Written from its caller F_NewsEdit (no part holds it): sends the news item IdNews as a push
    ''' notification to each of its targets (NEWS_TARGETS), through the target's Firebase project
    ''' (SoltaRo C_FirebaseNotification); the target's TYP names the topic its readers' devices
    ''' subscribe to. True when every target took the message; the reasons of a failure are shown.
    ''' </summary>
    Public Shared Function SendNotification(ByVal IdNews As Integer) As Boolean
        Dim news As DataTable = C_Data.Table("SELECT TITEL, TEXT FROM NEWS WHERE ID = @ID", {C_Data.ParBindInt32("ID", IdNews)})
        If news.Rows.Count = 0 Then Return False
        Dim targets As DataTable = C_Data.Table("SELECT T_NEWS_TARGETS.ID, T_NEWS_TARGETS.TYP FROM NEWS_TARGETS" &
                                                " INNER JOIN T_NEWS_TARGETS ON T_NEWS_TARGETS.ID = NEWS_TARGETS.ID_T_NEWS_TARGETS" &
                                                " WHERE NEWS_TARGETS.ID_NEWS = @ID", {C_Data.ParBindInt32("ID", IdNews)})
        If targets.Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Keine Empfänger ausgewählt$", ucMssgBoxTyp.ucError, "", "")
            Return False
        End If

        Dim allSent As Boolean = True
        For Each target As DataRow In targets.Rows
            Dim fb As New SoltaRo.C_FirebaseNotification(CInt(target("ID")))
            Dim sent As Boolean = fb.ValidData() AndAlso fb.InitData() AndAlso
                fb.SendNotificationTopic(target("TYP").ToString, news.Rows(0)("TITEL").ToString, news.Rows(0)("TEXT").ToString, "") <> ""
            If Not sent Then
                allSent = False
                C_MssgBox.ucMssgBox(fb.ErrorMessage & "$", ucMssgBoxTyp.ucError, "", "")
            End If
        Next
        Return allSent
    End Function

End Class
