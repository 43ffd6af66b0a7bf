Partial Class MidetorControlBase

    Private Sub InitializeComponent()
        SuspendLayout()
        ' MidetorControlBase
        Name = "MidetorControlBase"
        ResumeLayout(False)
    End Sub

End Class
