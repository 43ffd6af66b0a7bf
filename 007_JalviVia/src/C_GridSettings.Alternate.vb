' Saves a grid view's per-column state (grouping, sorting, width and filter) and its conditional
' format rules, then writes them back onto the same view later. StoreColumnSettings and
' StoreFormatingRules take the snapshot, and RestoreColumnSettings and RestoreFormatingRules apply
' it. Columns are matched by a numeric ID, not by position. The ID comes from the column's
' AbsoluteIndex, or from the number after "_" in its Tag when isGenerator is True. Format rules go
' through the view's own layout serialization into a MemoryStream, with the layout options
' narrowed so that only the rules are written and read.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010.Views.WindowsUI
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra

'''<summary>
''' Klasse zur Speicherung und Wiederherstellung von Layouts in Grid
'''</summary>
Public Class C_GridSettings

    ''' <summary>
    ''' Filled by StoreColumnSettings and searched by ColumnID in RestoreColumnSettings. Nothing
    ''' here clears it, so a second store appends more entries, and restore then uses the first
    ''' stored entry for each ID.
    ''' </summary>
    Private listColumns As New List(Of C_GridColumn)
    Private gridView As GridView
    ''' <summary>
    ''' Stays Nothing until StoreFormatingRules runs, so RestoreFormatingRules does nothing before
    ''' that.
    ''' </summary>
    Private msLayoutConditionFormat As MemoryStream = Nothing

    Public Sub New(ByVal pGridView As GridView)
        gridView = pGridView
    End Sub

    Private Sub AddColumn(ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ColID As Integer)
        listColumns.Add(New C_GridColumn(column, ColID))
    End Sub

    ''' <summary>
    ''' Ermittelt die Formatierung der Grid-Columns
    ''' </summary>
    Public Sub StoreFormatingRules()
        ' Each call replaces the stream kept from the previous call.
        msLayoutConditionFormat = FormatRulesSave()
    End Sub

    ''' <summary>
    '''Speichert die Breite und Position ab
    ''' </summary>
    Public Sub StoreColumnSettings(ByVal isGenerator As Boolean)
        Dim intColumnIndex As Integer
        For c As Integer = 0 To gridView.Columns.Count - 1
            intColumnIndex = CInt(c) + 1
            If isGenerator = True Then
                ' Takes the text after the first "_" in the Tag, so Tag "Col_12" gives InStr 4,
                ' Mid from 5, "12" and ID 12. With no "_", InStr is 0 and the whole Tag is
                ' converted. Text that isn't a number makes Convert.ToInt32 throw.
                intColumnIndex = Convert.ToInt32(Mid(gridView.Columns(c).Tag, (InStr(gridView.Columns(c).Tag, "_") + 1)))
            Else
                intColumnIndex = gridView.Columns(c).AbsoluteIndex
            End If
            ' Each entry captures the column's state at this moment.
            AddColumn(gridView.Columns(c), intColumnIndex)
        Next
    End Sub

    ''' <summary>
    ''' Stellt die Formatierung der Grid-Columns wieder her
    ''' </summary>
    Public Sub RestoreFormatingRules()
        If Not (msLayoutConditionFormat Is Nothing) Then FormatRulesRestore(msLayoutConditionFormat)
    End Sub

    ''' <summary>
    '''Zeigt die Breite und Position wieder an
    ''' </summary>
    Public Sub RestoreColumnSettings(ByVal isGenerator As Boolean)
        ' If nothing was stored, the view is left untouched and BeginUpdate/EndUpdate is skipped.
        If listColumns.Count > 0 Then
            ' Batches all column changes into one update until EndUpdate.
            gridView.BeginUpdate()

            For intColumnIndexActual As Integer = 0 To gridView.Columns.Count - 1
                Dim intColumnID As Integer = gridView.Columns(intColumnIndexActual).AbsoluteIndex
                If isGenerator = True Then
                    ' IDs are worked out exactly as in StoreColumnSettings, so the same
                    ' isGenerator value must be passed to both, or the IDs will not match.
                    intColumnID = Convert.ToInt32(Mid(gridView.Columns(intColumnIndexActual).Tag, (InStr(gridView.Columns(intColumnIndexActual).Tag, "_") + 1)))
                End If

                Dim gridColumn As DevExpress.XtraGrid.Columns.GridColumn = gridView.Columns(intColumnIndexActual)
                Dim gcMatching As C_GridColumn = (From c As C_GridColumn In listColumns
                                                 Where c.ColumnID = intColumnID).FirstOrDefault

                ' Columns with no stored entry keep their current settings.
                If Not gcMatching Is Nothing Then
                    gridColumn.GroupIndex = gcMatching.GroupIndex
                    gridColumn.SortIndex = gcMatching.SortIndex
                    gridColumn.SortOrder = gcMatching.SortOrder
                    gridColumn.Width = gcMatching.Width
                    ' The stored filter is rewritten to refer to this column's current FieldName
                    ' before it is applied.
                    gridColumn.FilterInfo = CheckFilterCriteria(gcMatching.Filter, gridColumn.FieldName)
                End If
            Next

            gridView.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing, Empty or criteria-less filters as they are. Otherwise every bracketed name
    ''' in the filter string becomes the given field name: "[OldName] = 5" with fieldName "Amount"
    ''' gives "[Amount] = 5".
    ''' </summary>
    Private Shared Function CheckFilterCriteria(ByVal filter As DevExpress.XtraGrid.Columns.ColumnFilterInfo, ByVal fieldName As String) As DevExpress.XtraGrid.Columns.ColumnFilterInfo
        If filter Is Nothing Then Return filter
        If filter.Equals(DevExpress.XtraGrid.Columns.ColumnFilterInfo.Empty) Then Return filter
        If filter.FilterCriteria Is Nothing Then Return filter

        Dim strFilterString As String = filter.FilterString
        ' Lazy match, so "[A] > 1 And [B] < 2" yields two matches, "[A]" and "[B]", rather than
        ' one spanning both.
        Dim regexClone As New Text.RegularExpressions.Regex("\[(.*?)\]")
        Dim matches As Text.RegularExpressions.MatchCollection = regexClone.Matches(strFilterString)

        Try
            For m As Integer = 0 To matches.Count - 1
                ' Count -1 replaces every occurrence, and the comparison is case-sensitive.
                strFilterString = Replace(strFilterString, matches(m).Value, "[" & fieldName & "]", 1, -1, CompareMethod.Binary)
            Next
            Dim newFilter As New DevExpress.XtraGrid.Columns.ColumnFilterInfo(strFilterString)

            Return newFilter
        Catch exc As Exception
            ' If the rewritten string cannot be built into a filter, the original filter is kept.
            Return filter
        End Try

    End Function

    Private Sub FormatRulesRestore(ByVal msLayout As MemoryStream)
        gridView.BeginUpdate()

        ' The current layout flags are kept so they can be put back after the narrowed restore.
        Dim StoreAllOptions As Boolean = gridView.OptionsLayout.StoreAllOptions
        Dim StoreAppearance As Boolean = gridView.OptionsLayout.StoreAppearance
        Dim StoreDataSettings As Boolean = gridView.OptionsLayout.StoreDataSettings
        Dim StoreVisualOptions As Boolean = gridView.OptionsLayout.StoreVisualOptions
        Dim StoreFormatRules As Boolean = gridView.OptionsLayout.StoreFormatRules
        Dim StoreLayout As Boolean = gridView.OptionsLayout.Columns.StoreLayout

        Try
            Try
                gridView.OptionsLayout.StoreAllOptions = False
                gridView.OptionsLayout.StoreAppearance = False
                gridView.OptionsLayout.StoreDataSettings = False
                gridView.OptionsLayout.StoreVisualOptions = False
                gridView.OptionsLayout.Columns.StoreLayout = False
                ' With everything else switched off, restoring from the stream changes only the
                ' format rules.
                gridView.OptionsLayout.StoreFormatRules = True

                gridView.RestoreLayoutFromStream(msLayout)
                ' Rewinds the stream so a later restore can read it again from the start.
                msLayout.Seek(0, SeekOrigin.Begin)
            Finally
                ' Runs even if the restore throws, so the view's layout options are always put
                ' back.
                gridView.OptionsLayout.StoreAllOptions = StoreAllOptions
                gridView.OptionsLayout.StoreAppearance = StoreAppearance
                gridView.OptionsLayout.StoreDataSettings = StoreDataSettings
                gridView.OptionsLayout.StoreVisualOptions = StoreVisualOptions
                gridView.OptionsLayout.StoreFormatRules = StoreFormatRules
                gridView.OptionsLayout.Columns.StoreLayout = StoreLayout
            End Try

            Dim ColID As Integer
            For c As Integer = 0 To gridView.Columns.Count - 1
                ColID = gridView.Columns(c).AbsoluteIndex
                Integer.TryParse(Mid(gridView.Columns(c).Tag, (InStr(gridView.Columns(c).Tag, "_") + 1)), ColID)
                Dim col As DevExpress.XtraGrid.Columns.GridColumn = gridView.Columns(c)
            Next
        Finally
            ' Paired with BeginUpdate above, and also reached on an exception.
            gridView.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Same flag narrowing as FormatRulesRestore, so the stream holds only format rules. The flags
    ''' are restored once it is written.
    ''' </summary>
    Private Function FormatRulesSave() As MemoryStream
        Dim StoreAllOptions As Boolean = gridView.OptionsLayout.StoreAllOptions
        Dim StoreAppearance As Boolean = gridView.OptionsLayout.StoreAppearance
        Dim StoreDataSettings As Boolean = gridView.OptionsLayout.StoreDataSettings
        Dim StoreVisualOptions As Boolean = gridView.OptionsLayout.StoreVisualOptions
        Dim StoreFormatRules As Boolean = gridView.OptionsLayout.StoreFormatRules
        Dim StoreLayout As Boolean = gridView.OptionsLayout.Columns.StoreLayout

        gridView.OptionsLayout.StoreAllOptions = False
        gridView.OptionsLayout.StoreAppearance = False
        gridView.OptionsLayout.StoreDataSettings = False
        gridView.OptionsLayout.StoreVisualOptions = False
        gridView.OptionsLayout.Columns.StoreLayout = False
        gridView.OptionsLayout.StoreFormatRules = True

        Dim msLayout As MemoryStream = New MemoryStream()
        gridView.SaveLayoutToStream(msLayout)
        ' Rewinds to the start so RestoreLayoutFromStream reads the whole layout.
        msLayout.Seek(0, SeekOrigin.Begin)

        gridView.OptionsLayout.StoreAllOptions = StoreAllOptions
        gridView.OptionsLayout.StoreAppearance = StoreAppearance
        gridView.OptionsLayout.StoreDataSettings = StoreDataSettings
        gridView.OptionsLayout.StoreVisualOptions = StoreVisualOptions
        gridView.OptionsLayout.StoreFormatRules = StoreFormatRules
        gridView.OptionsLayout.Columns.StoreLayout = StoreLayout

        Return msLayout
    End Function

    ''' <summary>
    ''' Captures one column's ID, field name, grouping, sort, visible width and filter when it is
    ''' constructed.
    ''' </summary>
    Public Class C_GridColumn
        Public Sub New(ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ColID As Integer)
            ColumnID = ColID
            FieldName = column.FieldName
            GroupIndex = column.GroupIndex
            SortIndex = column.SortIndex
            SortOrder = column.SortOrder
            ' VisibleWidth is captured, and it is later written back to Width.
            Width = column.VisibleWidth
            Filter = column.FilterInfo
        End Sub
        Public Property ColumnID() As Integer
        Public Property FieldName() As String
        Public Property GroupIndex() As Integer
        Public Property SortIndex() As Integer
        Public Property SortOrder() As DevExpress.Data.ColumnSortOrder
        Public Property Filter() As DevExpress.XtraGrid.Columns.ColumnFilterInfo
        Public Property Width() As Double
    End Class
End Class
