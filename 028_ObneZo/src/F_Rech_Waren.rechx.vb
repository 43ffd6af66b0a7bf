' Reloads the form's data by calling RefreshData, whatever AddonID is passed.
Partial Public Class F_Rech_Waren

    Private Sub afb(ByVal AddonID As Integer)
        RefreshData()
    End Sub

End Class
