' Written for the build from its caller (028's ucCockpit): the cockpit's widget layout kept with a model row.
Imports System.IO
Imports DorlaVex

Partial Public Class C_DxModel

    ''' <summary>Restores the widget view's layout from the MODEL_STREAM of the model; nothing happens when there is none.</summary>
    Public Shared Sub WidgetViewModelLoad(ByVal pView As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView, ByVal pIdModel As String)
        Dim id As Integer
        If pView Is Nothing OrElse Not Integer.TryParse(pIdModel, id) OrElse id = 0 Then Exit Sub
        Dim dt As DataTable = C_Data.Table("SELECT MODEL_STREAM FROM MODELS WHERE ID = @ID",
                                           New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("ID", id)})
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Exit Sub
        Using ms As New MemoryStream(CType(dt.Rows(0)(0), Byte()))
            pView.RestoreLayoutFromStream(ms)
        End Using
    End Sub

End Class
