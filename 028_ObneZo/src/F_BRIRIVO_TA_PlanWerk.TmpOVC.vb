' Collects the field names of the grid columns in cmi whose Tag text begins with "DAY_" followed
' by the given day number, and returns them sorted.
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Partial Friend NotInheritable Class tmpOVC
        Public cmi As GridView

        Friend Function VorbereitungsNr(dayNr As Integer) As List(Of String)
            Dim lst As New List(Of String)

            For i As Integer = 0 To Me.cmi.Columns.Count - 1
                If Me.cmi.Columns(i).Tag <> "" AndAlso CStr(Me.cmi.Columns(i).Tag).StartsWith("DAY_" & dayNr) Then
                    lst.Add(Me.cmi.Columns(i).FieldName)
                End If
            Next
            ' Sorting makes the result follow field-name order rather than the grid's column
            ' order.
            lst.Sort()
            Return lst
        End Function
    End Class

End Class
