''' <summary>
''' The message a task form sends to its view model (Messenger): the action to run (e.g. "LOAD"),
''' the task it concerns and the user it runs for.
''' </summary>
Public Class ActionCmdParamters
    Public Property ActionName As String = ""
    Public Property Item As AufgabeItem
    Public Property UserID As Integer = LanviVo.C_SharedData.ID_User
End Class
