' Shared entry points for loading and saving a DevExpress form's layout. Each call creates a fresh
' C_LayoutmanagerXML and hands it the work, so no state is kept between calls. Loads report
' success through the manager's bolValid flag. Overloads without grids pass an empty GridControl
' array.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports MidetorCommGl.Classes.LayoutSupport.StateXML
Public Class C_PositionXML
    Public Shared Function LoadFormDX(ByVal pDxForm As XtraForm) As Boolean
        Dim objC_LayoutmanagerXML As New C_LayoutmanagerXML
        With objC_LayoutmanagerXML
            ' An empty array is passed, not Nothing, so the manager still gets an array.
            .LoadFormDX(pDxForm, New GridControl() {})
        End With
        ' The result is read from the manager after the load has run.
        Return objC_LayoutmanagerXML.bolValid
    End Function

    Public Shared Function LoadFormDX(ByVal pDxForm As XtraForm, ByRef pGCbyRef() As GridControl) As Boolean
        Dim objC_LayoutmanagerXML As New C_LayoutmanagerXML
        With objC_LayoutmanagerXML
            .LoadFormDX(pDxForm, pGCbyRef)
        End With
        Return objC_LayoutmanagerXML.bolValid
    End Function

    Public Shared Sub SaveFormDX(ByVal pDxForm As XtraForm)
        Dim objC_LayoutmanagerXML As New C_LayoutmanagerXML
        With objC_LayoutmanagerXML
            .SaveFormDX(pDxForm, New GridControl() {})
        End With
    End Sub

    Public Shared Sub SaveFormDX(ByVal pDxForm As XtraForm, ByRef pGCbyRef() As GridControl)
        Dim objC_LayoutmanagerXML As New C_LayoutmanagerXML
        With objC_LayoutmanagerXML
            .SaveFormDX(pDxForm, pGCbyRef)
        End With
    End Sub

End Class
