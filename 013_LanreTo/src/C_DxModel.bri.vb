''' <summary>
''' A form's grid layout under a key of its own (the user's saved grid positions, C_Position).
''' </summary>
Partial Public Class C_DxModel
    ''' <summary>Restores the layout saved under pKey into the grid's main view; False when there is none.</summary>
    Public Function FormGridModelLoad(ByVal pGrid As DevExpress.XtraGrid.GridControl, ByVal pKey As String) As Boolean
        Dim gv = TryCast(pGrid?.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        If gv Is Nothing Then Return False
        Return LanviVo.C_Position.LoadGridViewDX(pKey, gv)
    End Function

    ''' <summary>Saves the layout of the grid's main view under pKey.</summary>
    Public Sub FormGridModelSave(ByVal pGrid As DevExpress.XtraGrid.GridControl, ByVal pKey As String)
        Dim gv = TryCast(pGrid?.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        If gv IsNot Nothing Then LanviVo.C_Position.SaveGridViewDX(pKey, gv)
    End Sub
End Class
