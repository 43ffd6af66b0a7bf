' Written for the build from its caller (028's F_CIM_AbgleichLfs): the form-name load for one grid.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Partial Public Class C_Position

    ''' <summary>Loads the position of the form stored under FormName and the layout of its one grid.</summary>
    Public Shared Function LoadFormDX(ByVal MeForm As XtraForm, ByVal FormName As String, ByVal gc As GridControl) As Boolean
        Return LoadFormDX(MeForm, FormName, New GridControl() {gc})
    End Function

End Class
