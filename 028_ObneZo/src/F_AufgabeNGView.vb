' Shows a modal dialog that opens on a logo page with a greeting, then switches to the list page
' once list data has loaded and a minimum delay has passed.
Partial Public Class F_AufgabeNGView

    Private Const LOGO_DELAY_MS As Integer = 2500

    Public Sub Run()
        MidetorLocCore.C_Loc.LoadFormStrings(Me, False)
        ucLogo.SetGreeting(C_AufgabeNG.GetOpenCount())
        navigationFrame.SelectedPage = npLogo
        LanviVo.C_Position.LoadFormDX(Me)
        ShowDialog()
    End Sub

    Private Sub F_AufgabeNGView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

    Private Async Sub F_AufgabeNGView_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The delay starts before loading, so the logo stays up at least 2500 ms in total rather
        ' than 2500 ms after loading.
        Dim delayTask As Task = Task.Delay(LOGO_DELAY_MS)
        ucList.LoadData()
        Await delayTask
        ' The form may have been closed during the await, so stop before touching its controls.
        If IsDisposed Then Return
        navigationFrame.SelectedPage = npList
    End Sub

End Class
