' Moves keyboard focus to a control or a ribbon bar item by posting the work to the message queue
' of the owning form or user control. Both SetFocus overloads find which RibbonControl hosts a bar
' button or check item. They then pass the item and that ribbon to bbi_focus through BeginInvoke.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors

Public Class C_Focus
    Public Overloads Shared Sub SetFocus(ByRef frm As RibbonForm, ByRef _obj As Object)
        If Not frm.IsDisposed Then
            If frm.IsHandleCreated Then
                Dim focusObj As Object = _obj
                Dim rcM As RibbonControl = Nothing
                Dim _typ As String = focusObj.GetType.FullName
                ' Only bar button and check items need their ribbon; for any other object rcM
                ' stays Nothing and the object itself is focused.
                If _typ = "DevExpress.XtraBars.BarButtonItem" OrElse _typ = "DevExpress.XtraBars.BarCheckItem" Then rcM = frm.Ribbon
                ' BeginInvoke runs bbi_focus later on the form's UI thread, once the current
                ' message has been handled; it needs the live handle checked above.
                frm.BeginInvoke(Sub() bbi_focus(focusObj, rcM))
            End If
        End If
    End Sub
    Public Overloads Shared Sub SetFocus(ByRef frm As XtraUserControl, ByRef _obj As Object)
        Dim focusObj As Object = _obj
        Dim rcM As RibbonControl = Nothing
        Dim _typ As String = focusObj.GetType.FullName
        If _typ = "DevExpress.XtraBars.BarButtonItem" OrElse _typ = "DevExpress.XtraBars.BarCheckItem" Then
            Dim i As Integer
            For i = 0 To frm.Controls.Count - 1
                ' Only direct children are searched, and if several RibbonControls exist the last
                ' one found wins.
                If frm.Controls.Item(i).GetType.FullName = "DevExpress.XtraBars.Ribbon.RibbonControl" Then rcM = frm.Controls.Item(i)
            Next i
        End If
        If Not frm.IsDisposed AndAlso frm.IsHandleCreated Then frm.BeginInvoke(Sub() bbi_focus(focusObj, rcM))
    End Sub
    Private Shared Sub bbi_focus(ByVal obj As Object, rc As RibbonControl)
        Dim _typ As String = obj.GetType.FullName
        If _typ = "DevExpress.XtraBars.BarButtonItem" OrElse _typ = "DevExpress.XtraBars.BarCheckItem" Then
            If Not rc Is Nothing Then rc.Focus()
            ' The ribbon receives focus before the item's first link; Links and Focus are resolved
            ' late-bound at runtime.
            obj.Links(0).Focus()
        Else
            obj.Focus()
        End If
    End Sub
End Class
