Imports System.IO
Imports DorlaVex

''' <summary>
''' Grid layouts stored with a model row: F_ModelsDX saves the view's layout stream with the MODELS row,
''' the forms restore it by the model's ID. No file held this class.
''' </summary>
Public Class C_DxModel

    Public Shared Sub DxModelSave(ByVal pStream As Stream, ByVal pStream2 As Stream, ByVal pIdModels As Integer)
        C_Data.ExecuteSQL("UPDATE MODELS SET MODEL_STREAM = @S1, MODEL_STREAM2 = @S2 WHERE ID = @ID",
                          New Microsoft.Data.SqlClient.SqlParameter() {
                            C_Data.ParBindVarBinary("S1", StreamBytes(pStream)),
                            C_Data.ParBindVarBinary("S2", StreamBytes(pStream2)),
                            C_Data.ParBindInt32("ID", pIdModels)})
    End Sub

    Public Function GridModelLoad(ByVal pGrid As DevExpress.XtraGrid.GridControl, ByVal pIdModel As Object) As Boolean
        Dim id As Integer
        If pGrid Is Nothing OrElse pIdModel Is Nothing OrElse Not Integer.TryParse(pIdModel.ToString, id) OrElse id = 0 Then Return False
        Dim dt As DataTable = C_Data.Table("SELECT MODEL_STREAM FROM MODELS WHERE ID = @ID",
                                           New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("ID", id)})
        Return RestoreLayout(pGrid, dt)
    End Function

    ''' <summary>Loads the model's first layout into pGrid and, when pWithSecond is set, its second one into pGrid2 (if given).</summary>
    Public Function GridModelLoad(ByVal pGrid As DevExpress.XtraGrid.GridControl, ByVal pGrid2 As DevExpress.XtraGrid.GridControl, ByVal pIdModel As Object, ByVal pWithSecond As Boolean) As Boolean
        If Not GridModelLoad(pGrid, pIdModel) Then Return False
        If Not pWithSecond OrElse pGrid2 Is Nothing Then Return True
        Dim dt As DataTable = C_Data.Table("SELECT MODEL_STREAM2 FROM MODELS WHERE ID = @ID",
                                           New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("ID", CInt(pIdModel))})
        RestoreLayout(pGrid2, dt)
        Return True
    End Function

    ''' <summary>
    ''' A cockpit tile's grid layout (028 C_Cockpit) under its module tag within a model: kept in MODELS_COCKPIT.
    ''' </summary>
    Public Shared Sub CockpitModelInsert(ByVal pModuleTag As String, ByVal pIdModel As String, ByVal pGrid As DevExpress.XtraGrid.GridControl)
        Dim id As Integer
        If pGrid Is Nothing OrElse pGrid.MainView Is Nothing OrElse Not Integer.TryParse(pIdModel, id) Then Exit Sub
        Using ms As New MemoryStream()
            pGrid.MainView.SaveLayoutToStream(ms)
            Dim pars = Function() New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("ID", id), C_Data.ParBindNVarCh("TAG", 100, pModuleTag), C_Data.ParBindVarBinary("S", ms.ToArray())}
            C_Data.ExecuteSQL("DELETE FROM MODELS_COCKPIT WHERE ID_MODELS = @ID AND MODULE_TAG = @TAG", pars())
            C_Data.ExecuteSQL("INSERT INTO MODELS_COCKPIT (ID_MODELS, MODULE_TAG, MODEL_STREAM) VALUES (@ID, @TAG, @S)", pars())
        End Using
    End Sub

    ''' <summary>
    ''' Restores the layout CockpitModelInsert kept for the tile in that model; False when there is none.
    ''' </summary>
    Public Shared Function CockpitModelLoad(ByVal pModuleTag As String, ByVal pIdModel As String, ByVal pGrid As DevExpress.XtraGrid.GridControl) As Boolean
        Dim id As Integer
        If pGrid Is Nothing OrElse pGrid.MainView Is Nothing OrElse Not Integer.TryParse(pIdModel, id) Then Return False
        Dim dt As DataTable = C_Data.Table("SELECT MODEL_STREAM FROM MODELS_COCKPIT WHERE ID_MODELS = @ID AND MODULE_TAG = @TAG",
                                           New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("ID", id), C_Data.ParBindNVarCh("TAG", 100, pModuleTag)})
        Return RestoreLayout(pGrid, dt)
    End Function

    ''' <summary>Restores pGrid's layout from the stream in the first cell of dt; False when there is none.</summary>
    Private Shared Function RestoreLayout(ByVal pGrid As DevExpress.XtraGrid.GridControl, ByVal dt As DataTable) As Boolean
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return False
        Using ms As New MemoryStream(CType(dt.Rows(0)(0), Byte()))
            pGrid.MainView.RestoreLayoutFromStream(ms)
        End Using
        Return True
    End Function

    Private Shared Function StreamBytes(ByVal pStream As Stream) As Object
        If pStream Is Nothing Then Return DBNull.Value
        If pStream.CanSeek Then pStream.Position = 0
        Using ms As New MemoryStream()
            pStream.CopyTo(ms)
            Return ms.ToArray()
        End Using
    End Function

End Class
