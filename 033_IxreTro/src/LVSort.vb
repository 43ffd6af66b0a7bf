' Written for GridHelpGALBEVIK (ListViewSort calls LVSort.SetSortIcons), which no part held:
' marks the sorted column's header with the ListView's sort direction.
Public Module LVSort
    ''' <summary>
    ''' Both markers are a space plus one arrow, two characters each; StripArrow cuts either one off
    ''' by ArrowUp.Length, so the two lengths must stay equal.
    ''' </summary>
    Private Const ArrowUp As String = " " & ChrW(&H25B2)
    Private Const ArrowDown As String = " " & ChrW(&H25BC)

    ''' <summary>
    ''' The caller keeps pPreviousColumn between clicks. That header loses its marker, pNewColumn's
    ''' header gets one by Sorting (None adds none), and an out-of-range index such as -1 is
    ''' skipped.
    ''' </summary>
    Public Sub SetSortIcons(ByVal pListView As ListView, ByRef pPreviousColumn As Integer, ByVal pNewColumn As Integer)
        If pPreviousColumn >= 0 AndAlso pPreviousColumn < pListView.Columns.Count Then
            pListView.Columns(pPreviousColumn).Text = StripArrow(pListView.Columns(pPreviousColumn).Text)
        End If
        If pNewColumn >= 0 AndAlso pNewColumn < pListView.Columns.Count Then
            Dim text As String = StripArrow(pListView.Columns(pNewColumn).Text)
            Select Case pListView.Sorting
                Case SortOrder.Ascending : text &= ArrowUp
                Case SortOrder.Descending : text &= ArrowDown
            End Select
            pListView.Columns(pNewColumn).Text = text
        End If
        pPreviousColumn = pNewColumn
    End Sub

    Private Function StripArrow(ByVal pText As String) As String
        If pText.EndsWith(ArrowUp) OrElse pText.EndsWith(ArrowDown) Then Return pText.Substring(0, pText.Length - ArrowUp.Length)
        Return pText
    End Function
End Module
