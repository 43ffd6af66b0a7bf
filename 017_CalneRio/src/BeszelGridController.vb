Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Checks grid events before they start a command (F_A_T_LANDKREISE: a row click starts EditData).
''' Written for the build from its caller: no file held it.
''' </summary>
Public Class BeszelGridController
    ''' <summary>
    ''' True for a double click with the left button on a data row.
    ''' </summary>
    Public Shared Function IsValidRow(ByVal e As RowClickEventArgs) As Boolean
        Return e IsNot Nothing AndAlso e.RowHandle >= 0 AndAlso e.Button = Windows.Forms.MouseButtons.Left AndAlso e.Clicks >= 2
    End Function
End Class
