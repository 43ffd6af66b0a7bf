''' <summary>
''' Compares two ListViewItems by the text of their subitem at SortColumn, for use as a ListView
''' sorter. It tries a date comparison first, then a numeric comparison, then a plain string
''' comparison. Each result is multiplied by 1 when the owning ListView's Sorting is Ascending and
''' by -1 otherwise.
''' </summary>
Public Class ListViewComparer
    Implements IComparer

    ''' <summary>Holds the column to be sorted by.</summary>
    Private m_sortColumn As Integer
    Public Property SortColumn As Integer
        Get
            Return m_sortColumn
        End Get
        Set(value As Integer)
            m_sortColumn = value
        End Set
    End Property

    Public Function Compare(pObjItem1 As Object, pObjItem2 As Object) As Integer Implements IComparer.Compare
        Dim lListViewItem1 As ListViewItem = pObjItem1
        Dim lListViewItem2 As ListViewItem = pObjItem2

        Dim lStrFormat As String = String.Empty
        If lListViewItem1.ListView.Columns.Count - 1 >= SortColumn Then
            If lListViewItem1.ListView.Columns(SortColumn).Tag IsNot Nothing AndAlso lListViewItem2.ListView.Columns(SortColumn).Tag IsNot Nothing Then
                If lListViewItem1.ListView.Columns(SortColumn).Tag.ToString = lListViewItem2.ListView.Columns(SortColumn).Tag.ToString Then
                    lStrFormat = lListViewItem1.ListView.Columns(SortColumn).Tag.ToString
                End If
            End If
        End If

        Dim lStrItem1 As String
        ' An item with too few subitems compares as an empty string, which fails both parses and
        ' so falls through to the string comparison.
        If lListViewItem1.SubItems.Count > SortColumn Then
            lStrItem1 = lListViewItem1.SubItems(SortColumn).Text
        Else
            lStrItem1 = String.Empty
        End If

        Dim lStrItem2 As String
        If lListViewItem2.SubItems.Count > SortColumn Then
            lStrItem2 = lListViewItem2.SubItems(SortColumn).Text
        Else
            lStrItem2 = String.Empty
        End If

        Dim lSortOrder As Integer
        ' SortOrder.None also takes -1, so it sorts the same way as Descending.
        Select Case lListViewItem1.ListView.Sorting
            Case SortOrder.Ascending
                lSortOrder = 1
            Case Else
                lSortOrder = -1
        End Select

        Dim lDouble1 As Double
        Dim lDouble2 As Double
        Dim lDateTime1 As Date
        Dim lDateTime2 As Date

        ' Both texts must parse as dates. If only the first does, the code goes on to try numbers.
        If Date.TryParse(lStrItem1, lDateTime1) Then
            If Date.TryParse(lStrItem2, lDateTime2) Then
                Return lDateTime1.CompareTo(lDateTime2) * lSortOrder
            End If
        End If
        ' When neither text parses as a date, "9" and "10" compare as 9 < 10 here, whereas the
        ' string comparison below would put "10" first.
        If Double.TryParse(lStrItem1, lDouble1) Then
            If Double.TryParse(lStrItem2, lDouble2) Then
                Return lDouble1.CompareTo(lDouble2) * lSortOrder
            End If
        End If

        ' String.Compare with two strings is culture-sensitive and case-sensitive.
        Return String.Compare(lStrItem1, lStrItem2) * lSortOrder
    End Function
End Class
