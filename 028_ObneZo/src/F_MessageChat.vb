''' <summary>
''' Run shows this form as a modal dialog and returns once it closes.
''' </summary>
Public Class F_MessageChat

    Public Sub Run()
        MyBase.ShowDialog()
    End Sub

End Class
