Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

''' <summary>
''' These are static entry points. Each call builds its own C_LayoutmanagerXML, so no state carries
''' over between calls.
''' </summary>
Public Class C_PositionXML

    ''Für die Form die XML laden
    'Form: Form die die XML laden soll.
    Public Shared Function LoadFormDX(MeForm As DevExpress.XtraEditors.XtraForm) As Boolean
        Dim lLM As New C_LayoutmanagerXML
        ' The empty array, not Nothing, means no grid gets its SCP loaded.
        lLM.LoadFormDX(MeForm, New DevExpress.XtraGrid.GridControl() {})
        ' The result is bolValid as the load call left it.
        Return lLM.bolValid
    End Function
    ''Für die Form die XML laden
    'Form: Form die die XML laden soll.
    'Gc: Grid, dessen Scp geladen werden soll. Wird ein ganzes Array übergeben, sind keine Scps drin.
    Public Shared Function LoadFormDX(MeForm As DevExpress.XtraEditors.XtraForm, ByRef gc() As DevExpress.XtraGrid.GridControl) As Boolean
        Dim lLM As New C_LayoutmanagerXML
        lLM.LoadFormDX(MeForm, gc)
        Return lLM.bolValid
    End Function

    ''Für die UserControl die XML laden
    'MeUCT: UserControl die die XML laden soll.
    Public Shared Function LoadUctDX(ByRef MeUct As DevExpress.XtraEditors.XtraUserControl) As Boolean
        Dim lLM As New C_LayoutmanagerXML
        ' The control's Name is used as the key. Instances sharing one Name should use the
        ' overload that takes a name.
        Return lLM.LoadUctDX(MeUct, MeUct.Name)
    End Function

    ''Für die UserControl die XML laden
    'MeUCT: UserControl die die XML laden soll.
    'name: Nimmt ein abweichenden Namen der Usercontrol z.B für mehrere initialisierte UCs.
    Public Shared Function LoadUctDX(ByRef MeUct As DevExpress.XtraEditors.XtraUserControl, Name As String) As Boolean
        Dim lLM As New C_LayoutmanagerXML
        Return lLM.LoadUctDX(MeUct, Name)

    End Function

    ''Für die UserControl die XML laden
    'MeUCT: UserControl die die XML laden soll.
    'gc: Die Usercontrol soll alle Grids laden. Übergebne Grids bekommen SCP aufgespielt.
    Public Shared Function LoadUctDX(ByRef MeUct As DevExpress.XtraEditors.XtraUserControl, ByRef gc() As DevExpress.XtraGrid.GridControl) As Boolean
        ' This is the same as calling the named overload with MeUct.Name.
        Return New C_LayoutmanagerXML().LoadUctDX(MeUct, MeUct.Name, gc)
    End Function

    ''Für die UserControl die XML laden
    'MeUCT: UserControl die die XML laden soll.
    'name: Nimmt ein abweichenden Namen der Usercontrol z.B für mehrere initialisierte UCs.
    'gc: Die Usercontrol soll alle Grids laden. Übergebne Grids bekommen SCP aufgespielt.
    Public Shared Function LoadUctDX(ByRef MeUct As DevExpress.XtraEditors.XtraUserControl, Name As String, ByRef gc() As DevExpress.XtraGrid.GridControl) As Boolean
        Dim lLM As New C_LayoutmanagerXML
        Return lLM.LoadUctDX(MeUct, Name, gc)
    End Function

    ''Für die Usercontrol die XML schreiben
    'MeUCt: UserControl die die XML schreiben soll.
    Public Shared Sub SaveUctDX(ByRef MeUct As DevExpress.XtraEditors.XtraUserControl)
        Dim lLM As New C_LayoutmanagerXML
        ' Saves under MeUct.Name, the same name the one-argument LoadUctDX reads.
        lLM.SaveUctDX(MeUct, MeUct.Name)
    End Sub
    ''Für die Usercontrol die XML schreiben
    'MeUCt: UserControl die die XML schreiben soll.
    'name: Nimmt ein abweichenden Namen der Usercontrol z.B für mehrere initialisierte UCs.
    Public Shared Sub SaveUctDX(ByRef MeUct As DevExpress.XtraEditors.XtraUserControl, name As String)
        Dim lLM As New C_LayoutmanagerXML
        ' Load with LoadUctDX(MeUct, name) and the same name to read this layout back.
        lLM.SaveUctDX(MeUct, name)
    End Sub
    ''Für die Usercontrol die XML schreiben
    'MeUCT: UserControl die die XML schreiben soll.
    'gc: Die Usercontrol soll alle Grids laden. Übergebne Grids bekommen SCP (Shared Column Properties) aufgespielt.
    Public Shared Sub SaveUctDX(ByRef MeUct As DevExpress.XtraEditors.XtraUserControl, ByRef gc() As DevExpress.XtraGrid.GridControl)
        ' This is the same as calling the named overload with MeUct.Name.
        Call New C_LayoutmanagerXML().SaveUctDX(MeUct, MeUct.Name, gc)
    End Sub

    ''Für die Usercontrol die XML schreiben
    'MeUCt: UserControl die die XML schreiben soll.
    'name: Nimmt ein abweichenden Namen der Usercontrol z.B für mehrere initialisierte UCs.
    'gc: Die Usercontrol soll alle Grids laden. Übergebne Grids bekommen SCP (Shared Column Properties) aufgespielt.
    Public Shared Sub SaveUctDX(ByRef MeUct As DevExpress.XtraEditors.XtraUserControl, name As String, ByRef gc() As DevExpress.XtraGrid.GridControl)
        Dim lLM As New C_LayoutmanagerXML
        lLM.SaveUctDX(MeUct, name, gc)
    End Sub

    ''Für die Form die XML schreiben
    'MeFrom: Form die die XML schreiben soll.
    Public Shared Sub SaveFormDX(MeForm As DevExpress.XtraEditors.XtraForm)
        Dim lLM As New C_LayoutmanagerXML
        ' The empty grid array saves no SCP. Pass the grids to the other overload to include them.
        lLM.SaveFormDX(MeForm, New DevExpress.XtraGrid.GridControl() {})
    End Sub

    ''Für die Form die XML schreiben
    'MeFrom: Form die die XML schreiben soll.
    'gc: Grid dessen Scp geschrieben werden soll. Wird ein ganzes Array übergeben, werden alle Scps gespeichert.
    Public Shared Sub SaveFormDX(MeForm As DevExpress.XtraEditors.XtraForm, ByRef gc() As DevExpress.XtraGrid.GridControl)
        Dim lLM As New C_LayoutmanagerXML
        lLM.SaveFormDX(MeForm, gc)
    End Sub
End Class
