' MDI workspace form that hosts child forms as tabs. On load it applies localized strings, a saved
' position and a two-part title; on closing it saves the position. The main ribbon form cannot be
' floated, and the first tab has no close button. Each tab switch raises OnChildFormChanged with
' the name of the newly selected child form.
Imports LanreTo
Imports MidetorLocCore
Imports LanviVo

Public Class F_MdiArbeitsbereich

    Public Event OnChildFormChanged As DataAction

    Private Sub F_MdiArbeitsbereich_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        C_Loc.LoadFormStrings(Me, True)

        Dim strings As Collection = C_Loc.LoadColString(0, "2611,193", "")

        C_Position.LoadFormDX(Me)
        Text = strings("2611") & "   " & strings("193")
    End Sub

    Private Sub F_MdiArbeitsbereich_Closing(sender As System.Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub XtraTabbedMdiManager1_BeginFloating(sender As Object, e As DevExpress.XtraTabbedMdi.FloatingCancelEventArgs) Handles xtmm.BeginFloating
        ' Cancel is True only for the child named "F_Main_Ribb"; other children may float.
        e.Cancel = e.ChildForm.Name = "F_Main_Ribb"
    End Sub

    Private Sub XtraTabbedMdiManager1_PageRemoved(sender As Object, e As DevExpress.XtraTabbedMdi.MdiTabPageEventArgs) Handles xtmm.PageRemoved

    End Sub

    Private Sub XtraTabbedMdiManager1_PageAdded(sender As Object, e As DevExpress.XtraTabbedMdi.MdiTabPageEventArgs) Handles xtmm.PageAdded

        ' The count is exactly 1 only for the first page, so only that page loses its close
        ' button; pages added later keep theirs.
        If xtmm.Pages.Count = 1 Then
            xtmm.Pages(0).ShowCloseButton = DevExpress.Utils.DefaultBoolean.False
        End If

    End Sub

    Private Sub xtmm_FloatMDIChildActivated(sender As Object, e As EventArgs) Handles xtmm.FloatMDIChildActivated

    End Sub

    Private Sub xtmm_SelectedPageChanged(sender As Object, e As EventArgs) Handles xtmm.SelectedPageChanged
        ' The null-conditional operators pass Nothing as the name when no page is selected; the
        ' first argument is always 0.
        RaiseEvent OnChildFormChanged(0, xtmm.SelectedPage?.MdiChild?.Name)
    End Sub

End Class
