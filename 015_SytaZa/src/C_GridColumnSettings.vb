' Captures one grid column's grouping, sort position and direction, width and filter into a plain
' object keyed by a numeric column ID, and later reapplies a list of these snapshots to a
' GridView. During a restore, each view column is matched to a snapshot by the integer after the
' first underscore in its Tag. Every bracketed field reference in a saved filter is rewritten to
' the target column's current field name. All column changes run between BeginUpdate and
' EndUpdate, so the view is refreshed once.
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Public Class C_GridColumnSettings

    Public Property ColumnID As Integer
    Public Property FieldName As String
    Public Property GroupIndex As Integer
    Public Property SortIndex As Integer
    Public Property SortOrder As ColumnSortOrder
    Public Property Filter As ColumnFilterInfo
    Public Property Width As Double

    Public Sub New()
    End Sub
    ''' <summary>
    ''' The caller supplies the ID, which must equal the number that RestoreColumnSettings parses
    ''' from the column's Tag for the snapshot to be found again. Width is taken from the rendered
    ''' VisibleWidth.
    ''' </summary>
    Public Sub New(ByVal pColumn As DevExpress.XtraGrid.Columns.GridColumn, ByVal pColId As Int32)

        ColumnID = pColId
        FieldName = pColumn.FieldName
        GroupIndex = pColumn.GroupIndex
        SortIndex = pColumn.SortIndex
        SortOrder = pColumn.SortOrder
        Width = pColumn.VisibleWidth
        Filter = pColumn.FilterInfo
    End Sub

    Private Shared Function CheckFilterCriteria(ByVal pFilter As ColumnFilterInfo, ByVal pFieldName As String) As ColumnFilterInfo
        ' Null filters, empty filters and filters without criteria are returned as they are.
        If pFilter Is Nothing OrElse pFilter.Equals(ColumnFilterInfo.Empty) Then Return pFilter
        If (pFilter.FilterCriteria Is Nothing) Then Return pFilter
        Dim strFilter As String = pFilter.FilterString
        Dim colField As New System.Text.RegularExpressions.Regex("\[(.*?)\]")
        Dim colFields As System.Text.RegularExpressions.MatchCollection = colField.Matches(strFilter)
        Try
            ' Every bracketed token is replaced, so "[Old] > 5" restored onto field "Amount"
            ' becomes "[Amount] > 5". A filter naming two fields ends up naming this column twice.
            For i As Integer = 0 To colFields.Count - 1
                strFilter = Replace(strFilter, colFields(i).Value, "[" & pFieldName & "]")
            Next
            Return New ColumnFilterInfo(strFilter)
        Catch ex As Exception
            Return pFilter
        End Try

    End Function


    Public Shared Sub RestoreColumnSettings(ByVal pGv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pListSettings As List(Of C_GridColumnSettings))
        Dim i As Integer
        ' An empty list leaves the view untouched and skips the update batch.
        If pListSettings.Count = 0 Then Exit Sub
        pGv.BeginUpdate()
        For i = 0 To pGv.Columns.Count - 1
            ' For a Tag of "col_12", InStr returns 4 and Mid from position 5 yields "12". With no
            ' underscore, InStr returns 0 and the whole Tag is converted.
            Dim colId As Integer = Convert.ToInt32(Mid(pGv.Columns(i).Tag, InStr(pGv.Columns(i).Tag, "_") + 1))
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = pGv.Columns(i)
            Dim setting As C_GridColumnSettings = pListSettings _
                .Select(Function(c) c) _
                .Where(Function(c As C_GridColumnSettings) c.ColumnID = colId) _
                .FirstOrDefault
            If setting IsNot Nothing Then
                col.GroupIndex = setting.GroupIndex
                col.SortIndex = setting.SortIndex
                col.SortOrder = setting.SortOrder
                col.Width = setting.Width
                col.FilterInfo = CheckFilterCriteria(setting.Filter, col.FieldName)
            End If
        Next
        pGv.EndUpdate()
    End Sub

End Class
