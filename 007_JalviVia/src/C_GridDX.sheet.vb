' Written for the build from its caller (028's F_Lager_Kopf, which writes .Columns(i).ColumnReadOnly()): the column
' form of C_GridDX.ColumnReadOnly.
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraGrid.Columns

Public Module C_GridDXColumnExtensions
    ''' <summary>Locks the column and gives it the read-only colors, as C_GridDX.ColumnReadOnly.</summary>
    <Extension()>
    Public Sub ColumnReadOnly(ByVal column As GridColumn)
        C_GridDX.ColumnReadOnly(column)
    End Sub
End Module

' Written for the build from its callers (028's ucGridDCAssitent, ucGridTaAssitent: the from/to columns of a plan).
Partial Public Class C_GridDX
    ''' <summary>A date-and-time column edited through the mask or the calendar drop-down (dd.MM.yyyy HH:mm).</summary>
    Public Shared Function FormatColDateTimePicker() As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Dim riDateEdit As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        riDateEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        riDateEdit.Mask.EditMask = "dd.MM.yyyy HH:mm"
        riDateEdit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        riDateEdit.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        riDateEdit.Mask.UseMaskAsDisplayFormat = False
        Return riDateEdit
    End Function
End Class
