' Two extension overloads pass a DataTable, with or without a display column name, straight to the
' matching JalviVia.C_GridDX.FormatLookUpEdit overload and return its editor unchanged.
Imports System.Runtime.CompilerServices

''' <summary>
''' dt.FormatLookUpEdit(...): the lookup editor that JalviVia.C_GridDX.FormatLookUpEdit makes of a table.
''' </summary>
Public Module DataTableLookUpExtensions
    <Extension()>
    Public Function FormatLookUpEdit(ByVal dt As DataTable, ByVal DisplayColumnName As String) As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Return JalviVia.C_GridDX.FormatLookUpEdit(dt, DisplayColumnName)
    End Function

    ''' <summary>
    ''' With no display column given, the single-argument C_GridDX overload chooses what the lookup
    ''' shows.
    ''' </summary>
    <Extension()>
    Public Function FormatLookUpEdit(ByVal dt As DataTable) As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Return JalviVia.C_GridDX.FormatLookUpEdit(dt)
    End Function
End Module
