' Takes a snapshot of a DevExpress GridView and later writes it back onto the same view. The
' snapshot holds each column's grouping, sort, width, filter and left pinning, the view's group
' and column summaries, and its conditional format rules. Column state and summaries are kept as
' plain objects in lists. Format rules are kept as a layout stream, saved with every other layout
' category switched off. Restoring column settings or format rules before anything is stored
' changes nothing, but restoring summaries first clears them. Column entries are matched by an ID
' that both store and restore derive from the same isGenerator value.
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports System.Text.RegularExpressions

Public Class C_GridSettings

    ''' <summary>
    ''' Value snapshot of one column, keyed by ColumnID, which RestoreColumnSettings compares
    ''' against an ID it computes for each current column.
    ''' </summary>
    Public Class C_GridColumn
        Public Property ColumnID As Integer
        Public Property FieldName As String
        Public Property GroupIndex As Integer
        Public Property SortIndex As Integer
        Public Property SortOrder As ColumnSortOrder
        Public Property IsFixedLeft As Boolean
        Public Property Filter As ColumnFilterInfo
        Public Property Width As Double

        Public Sub New(ByVal column As GridColumn, ByVal ColID As Integer)
            ColumnID = ColID
            FieldName = column.FieldName
            GroupIndex = column.GroupIndex
            SortIndex = column.SortIndex
            SortOrder = column.SortOrder
            ' VisibleWidth is what gets stored, and RestoreColumnSettings writes it back to Width.
            Width = column.VisibleWidth
            ' The filter object is kept as is, and CheckFilterCriteria rewrites its field
            ' references when it is applied again.
            Filter = column.FilterInfo
            IsFixedLeft = (column.Fixed = FixedStyle.Left)
        End Sub
    End Class

    ''' <summary>
    ''' Snapshot of one summary item: ColFieldName names the column that owns it, and IsGroup
    ''' separates group summaries from column-footer ones.
    ''' </summary>
    Public Class C_GridColumnSummary
        Public Property ColFieldName As String
        Public Property FieldName As String
        Public Property SummaryType As SummaryItemType
        Public Property DisplayFormat As String
        Public Property Mode As SummaryMode
        Public Property IsGroup As Boolean

        Public Sub New(ByVal item As GridSummaryItem, ByVal pColFieldName As String, ByVal pIsGroup As Boolean)
            ColFieldName = pColFieldName
            FieldName = item.FieldName
            SummaryType = item.SummaryType
            DisplayFormat = item.DisplayFormat
            Mode = item.Mode
            IsGroup = pIsGroup
        End Sub
    End Class

    ''' <summary>
    ''' Filled by StoreColumnSettings and read only by RestoreColumnSettings.
    ''' </summary>
    Private listColumns As New List(Of C_GridColumn)
    Private listGroupSummaries As New List(Of C_GridColumnSummary)
    Private listColumnSummaries As New List(Of C_GridColumnSummary)
    ''' <summary>
    ''' The one view that every method reads from and writes to.
    ''' </summary>
    Private gridView As GridView

    ''' <summary>
    ''' Holds only format rules, and stays Nothing until StoreFormatingRules runs, so
    ''' RestoreFormatingRules does nothing before that.
    ''' </summary>
    Private msLayoutConditionFormat As MemoryStream = Nothing

    Public Sub New(ByVal pGridView As GridView)
        gridView = pGridView
    End Sub

    Private Sub AddColumn(ByVal column As GridColumn, ByVal ColID As Integer)
        listColumns.Add(New C_GridColumn(column, ColID))
    End Sub

    Public Sub StoreFormatingRules()
        msLayoutConditionFormat = FormatRulesSave()
    End Sub

    Public Sub StoreColumnSettings(ByVal isGenerator As Boolean)
        listColumns.Clear()
        For lngCol As Integer = 0 To gridView.Columns.Count - 1
            Dim colID As Integer = lngCol + 1
            If isGenerator Then
                ' In generator mode the ID is the text after the first underscore of the column's
                ' Tag. For example, Tag "col_17" gives InStr 4, Mid from position 5, and ID 17. A
                ' Tag without an underscore makes InStr return 0, so the whole Tag is converted.
                colID = Convert.ToInt32(Mid(CStr(gridView.Columns(lngCol).Tag), InStr(CStr(gridView.Columns(lngCol).Tag), "_") + 1))
            Else
                ' Otherwise the ID is the column's absolute index, which RestoreColumnSettings
                ' computes the same way.
                colID = gridView.Columns(lngCol).AbsoluteIndex
            End If
            ' Entries from earlier calls are cleared first, so restore uses the latest snapshot.
            AddColumn(gridView.Columns(lngCol), colID)
        Next
    End Sub

    Public Sub StoreSummarySettings()
        listGroupSummaries.Clear()
        listColumnSummaries.Clear()
        For Each item As GridSummaryItem In gridView.GroupSummary
            ' Group summaries pass their own field name as ColFieldName because they belong to the
            ' view rather than to a column.
            listGroupSummaries.Add(New C_GridColumnSummary(item, item.FieldName, True))
        Next

        For Each column As GridColumn In gridView.Columns
            For Each item As GridSummaryItem In column.Summary
                ' Items of type None are not kept, so they are not recreated on restore.
                If item.SummaryType <> SummaryItemType.None Then
                    listColumnSummaries.Add(New C_GridColumnSummary(item, column.FieldName, False))
                End If
            Next
        Next
    End Sub

    Public Sub RestoreSummarySettings()
        ' BeginUpdate and EndUpdate bracket all the changes. The Finally makes EndUpdate run even
        ' if adding an item throws, so the view is not left in update mode.
        gridView.BeginUpdate()
        Try
            ' Existing summaries are cleared rather than merged, so an empty snapshot leaves the
            ' view with no group or column summaries.
            gridView.GroupSummary.Clear()
            For Each summaryInfo As C_GridColumnSummary In listGroupSummaries
                ' The column argument is Nothing, so the group summary is not tied to a particular
                ' column.
                Dim newSummaryItem As GridGroupSummaryItem = New GridGroupSummaryItem(summaryInfo.SummaryType, summaryInfo.FieldName, Nothing, summaryInfo.DisplayFormat)
                newSummaryItem.Mode = summaryInfo.Mode
                gridView.GroupSummary.Add(newSummaryItem)
            Next

            For Each column As GridColumn In gridView.Columns
                column.Summary.Clear()
            Next

            For Each summaryInfo As C_GridColumnSummary In listColumnSummaries
                ' Column summaries are matched by the owning column's field name. Those whose
                ' owning column no longer exists are skipped.
                Dim column As GridColumn = gridView.Columns.ColumnByFieldName(summaryInfo.ColFieldName)
                If column IsNot Nothing Then
                    Dim newSummaryItem As GridColumnSummaryItem = New GridColumnSummaryItem(summaryInfo.SummaryType, summaryInfo.FieldName, summaryInfo.DisplayFormat)
                    newSummaryItem.Mode = summaryInfo.Mode
                    column.Summary.Add(newSummaryItem)
                End If
            Next
        Finally
            gridView.EndUpdate()
        End Try
    End Sub

    Public Sub RestoreFormatingRules()
        If msLayoutConditionFormat IsNot Nothing Then
            FormatRulesRestore(msLayoutConditionFormat)
        End If
    End Sub
    Public Sub RestoreColumnSettings(ByVal isGenerator As Boolean)
        ' An empty list means no column snapshot exists, and then the view is left untouched.
        If listColumns.Count > 0 Then
            gridView.BeginUpdate()
            For lngCol As Integer = 0 To gridView.Columns.Count - 1
                Dim colID As Integer = gridView.Columns(lngCol).AbsoluteIndex
                If isGenerator Then
                    ' This uses the same Tag parsing as StoreColumnSettings, so isGenerator must
                    ' match the value used there or the IDs will not line up.
                    colID = Convert.ToInt32(Mid(CStr(gridView.Columns(lngCol).Tag), InStr(CStr(gridView.Columns(lngCol).Tag), "_") + 1))
                End If

                Dim gridCol As GridColumn = gridView.Columns(lngCol)
                ' The first stored entry with a matching ID is used. Current columns with no match
                ' keep their present settings.
                Dim restoreColumn = (From c In listColumns Select c
                                     Where c.ColumnID = colID).FirstOrDefault
                If restoreColumn IsNot Nothing Then
                    gridCol.GroupIndex = restoreColumn.GroupIndex
                    gridCol.SortIndex = restoreColumn.SortIndex
                    gridCol.SortOrder = restoreColumn.SortOrder
                    gridCol.Width = restoreColumn.Width
                    ' The stored filter goes through CheckFilterCriteria so its expression refers
                    ' to this column's current field name.
                    gridCol.FilterInfo = CheckFilterCriteria(restoreColumn.Filter, gridCol.FieldName)
                    gridCol.Fixed = If(restoreColumn.IsFixedLeft, FixedStyle.Left, FixedStyle.None)
                End If
            Next
            gridView.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Returns the filter unchanged when it is Nothing, empty, or has no criteria. Otherwise every
    ''' bracketed name in its filter string is replaced by fieldName. For example, "[Price] &gt; 5"
    ''' for a column with field "Amount" becomes "[Amount] &gt; 5".
    ''' </summary>
    Private Shared Function CheckFilterCriteria(ByVal filter As ColumnFilterInfo, ByVal fieldName As String) As ColumnFilterInfo
        If filter Is Nothing Then
            Return filter
        End If
        If filter.Equals(ColumnFilterInfo.Empty) Then
            Return filter
        End If
        If filter.FilterCriteria Is Nothing Then
            Return filter
        End If
        Dim currentFilterString = filter.FilterString
        ' The non-greedy pattern matches each bracket pair on its own instead of spanning from the
        ' first "[" to the last "]".
        Dim bracketRegex = New Regex("\[(.*?)\]")
        Dim matches = bracketRegex.Matches(currentFilterString)
        Try
            For i As Integer = 0 To matches.Count - 1
                currentFilterString = Replace(currentFilterString, matches(i).Value, "[" & fieldName & "]")
            Next
            Return New ColumnFilterInfo(currentFilterString)
        Catch ex As Exception
            Return filter
        End Try
    End Function

    ''' <summary>
    ''' Applies only the format rules held in the stream, leaving the view's other layout parts as
    ''' they are.
    ''' </summary>
    Private Sub FormatRulesRestore(ByVal msLayout As MemoryStream)
        gridView.BeginUpdate()

        ' The current layout options are recorded so they can be put back once the restore is
        ' done.
        Dim bAllOpt As Boolean = gridView.OptionsLayout.StoreAllOptions
        Dim bApp As Boolean = gridView.OptionsLayout.StoreAppearance
        Dim bData As Boolean = gridView.OptionsLayout.StoreDataSettings
        Dim bVisOpt As Boolean = gridView.OptionsLayout.StoreVisualOptions
        Dim bFormatRules As Boolean = gridView.OptionsLayout.StoreFormatRules
        Dim bColumns As Boolean = gridView.OptionsLayout.Columns.StoreLayout

        ' With every other category off and StoreFormatRules on, the restore reads only format
        ' rules from the stream, so columns, appearance and data settings are not overwritten.
        gridView.OptionsLayout.StoreAllOptions = False
        gridView.OptionsLayout.StoreAppearance = False
        gridView.OptionsLayout.StoreDataSettings = False
        gridView.OptionsLayout.StoreVisualOptions = False
        gridView.OptionsLayout.Columns.StoreLayout = False
        gridView.OptionsLayout.StoreFormatRules = True

        gridView.RestoreLayoutFromStream(msLayout)
        ' Rewinding lets the same stream be restored again on a later call.
        msLayout.Seek(0, SeekOrigin.Begin)

        ' The original option values are put back so later layout saves and restores cover the
        ' same categories as before.
        gridView.OptionsLayout.StoreAllOptions = bAllOpt
        gridView.OptionsLayout.StoreAppearance = bApp
        gridView.OptionsLayout.StoreDataSettings = bData
        gridView.OptionsLayout.StoreVisualOptions = bVisOpt
        gridView.OptionsLayout.StoreFormatRules = bFormatRules
        gridView.OptionsLayout.Columns.StoreLayout = bColumns

        For lngCol As Integer = 0 To gridView.Columns.Count - 1
            Dim lngAbsoluteIndex As Integer = gridView.Columns(lngCol).AbsoluteIndex
            Dim lngID_Column As Integer
            Integer.TryParse(Mid(CStr(gridView.Columns(lngCol).Tag), InStr(CStr(gridView.Columns(lngCol).Tag), "_") + 1), lngID_Column)
            Dim gridCol As GridColumn = gridView.Columns(lngCol)
        Next
        gridView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Counterpart of FormatRulesRestore: it switches the same options so the saved layout contains
    ''' format rules only, then returns the stream.
    ''' </summary>
    Private Function FormatRulesSave() As MemoryStream
        Dim bAllOpt As Boolean = gridView.OptionsLayout.StoreAllOptions
        Dim bApp As Boolean = gridView.OptionsLayout.StoreAppearance
        Dim bData As Boolean = gridView.OptionsLayout.StoreDataSettings
        Dim bVisOpt As Boolean = gridView.OptionsLayout.StoreVisualOptions
        Dim bFormatRules As Boolean = gridView.OptionsLayout.StoreFormatRules
        Dim bColumns As Boolean = gridView.OptionsLayout.Columns.StoreLayout

        gridView.OptionsLayout.StoreAllOptions = False
        gridView.OptionsLayout.StoreAppearance = False
        gridView.OptionsLayout.StoreDataSettings = False
        gridView.OptionsLayout.StoreVisualOptions = False
        gridView.OptionsLayout.Columns.StoreLayout = False
        gridView.OptionsLayout.StoreFormatRules = True

        Dim msLayout As MemoryStream = New MemoryStream()
        gridView.SaveLayoutToStream(msLayout)
        ' The stream is rewound so FormatRulesRestore reads it from the start.
        msLayout.Seek(0, SeekOrigin.Begin)

        gridView.OptionsLayout.StoreAllOptions = bAllOpt
        gridView.OptionsLayout.StoreAppearance = bApp
        gridView.OptionsLayout.StoreDataSettings = bData
        gridView.OptionsLayout.StoreVisualOptions = bVisOpt
        gridView.OptionsLayout.StoreFormatRules = bFormatRules
        ' As in the restore, the caller's layout options are left as they were found.
        gridView.OptionsLayout.Columns.StoreLayout = bColumns

        Return msLayout
    End Function
End Class
