''' <summary>
''' The message that tells the task lists to reload (Messenger): one task, new or changed, by its
''' ID, or all of them (ReloadRequired.All, e.g. after a delete).
''' </summary>
Public Class ReloadRequired
    Public Shared ReadOnly All As New ReloadRequired(0, False)

    Public ReadOnly Property Id As Integer
    Public ReadOnly Property IsNew As Boolean

    Private Sub New(pId As Integer, pIsNew As Boolean)
        Id = pId
        IsNew = pIsNew
    End Sub

    Public Shared Function FromNew(pId As Integer) As ReloadRequired
        Return New ReloadRequired(pId, True)
    End Function

    Public Shared Function FromID(pId As Integer) As ReloadRequired
        Return New ReloadRequired(pId, False)
    End Function
End Class
