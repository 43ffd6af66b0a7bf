''' <summary>
''' A column-menu item of a grid that stands for a ribbon button: clicking the item clicks the button
''' (F_Vertrag_Auswahl puts it in place of the built-in column chooser). Written from its caller.
''' </summary>
Public Class customview_GridViewColumnConfig
    Public Property ctrl As DevExpress.XtraBars.BarItem

    Public Sub onclick(sender As Object, e As EventArgs)
        If ctrl IsNot Nothing Then ctrl.PerformClick()
    End Sub
End Class
