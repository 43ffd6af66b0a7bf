' When the form loads, the grid is filled with the latest result held by C_AI_ToolSession, and the
' module key is added to the caption. Nothing is bound when the session has no result. The grid
' builds its columns from the DataTable. Each id in LastColumnIds that is not -1 is then paired,
' in order, with the table's columns by position, and that column's caption comes from
' LastCaptions. Column widths are best-fitted in every path that binds.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MidetorLocCore

''' ---------------------------------------------------------------------------------------
''' <summary>
''' Zeigt das Ergebnis der letzten internen Datenabfrage im Grid.
''' </summary>
''' <remarks>
''' <para>Datenquelle: <see cref="C_AI_ToolSession.LastResult"/>.</para>
''' <para>Spalten-Captions werden aus <see cref="C_AI_ToolSession.LastCaptions"/> übernommen,
''' zugeordnet über <see cref="C_AI_ToolSession.LastColumnIds"/> (Einträge -1 werden übersprungen).</para>
''' </remarks>
''' ---------------------------------------------------------------------------------------
Public Class F_AI_QueryResult

    Private Sub F_AI_QueryResult_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        C_Loc.LoadFormStrings(Me, True)

        If Not C_AI_ToolSession.HasResult Then Exit Sub

        If Not String.IsNullOrEmpty(C_AI_ToolSession.LastModuleKey) Then Me.Text &= "   -   " & C_AI_ToolSession.LastModuleKey

        Dim vDt As DataTable = C_AI_ToolSession.LastResult
        ' Existing columns are cleared before binding so the grid rebuilds them from this table's
        ' schema.
        gvResult.Columns.Clear()
        gcResult.DataSource = vDt

        Dim vColumnIds As IReadOnlyList(Of Integer) = C_AI_ToolSession.LastColumnIds
        Dim vCaptions As Dictionary(Of Integer, String) = C_AI_ToolSession.LastCaptions
        If vColumnIds Is Nothing OrElse vCaptions Is Nothing Then
            gvResult.BestFitColumns()
            Exit Sub
        End If

        ' vIdx advances only for ids other than -1. For example, ids {5, -1, 7} give column 0
        ' caption 5 and column 1 caption 7.
        Dim vIdx As Integer = 0
        For Each vId As Integer In vColumnIds
            If vId = -1 Then Continue For
            ' Ids left over once every column is matched are ignored, and columns with no id keep
            ' their field-name caption.
            If vIdx >= vDt.Columns.Count Then Exit For

            Dim vCol As GridColumn = gvResult.Columns.ColumnByFieldName(vDt.Columns(vIdx).ColumnName)
            ' A missing caption key keeps the default caption but still uses up that column
            ' position.
            If Not vCol Is Nothing AndAlso vCaptions.ContainsKey(vId) Then vCol.Caption = vCaptions(vId)
            vIdx += 1
        Next

        gvResult.BestFitColumns()
    End Sub
End Class
