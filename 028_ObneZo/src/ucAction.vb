''' <summary>
''' Handles clicks on lcDruck and lcProbedruck; both handlers have empty bodies.
''' </summary>
Public Class ucAction
    Private Sub lcDruck_Click(sender As Object, e As EventArgs) Handles lcDruck.Click


    End Sub

    Private Sub lcProbedruck_Click(sender As Object, e As EventArgs) Handles lcProbedruck.Click

    End Sub


End Class
