' Request envelope pairing caller identity with an action name and an untyped Data payload.
Namespace Models.WebApi.Uni
Public Class ServiceRequestMetaData
    Public Property UserName As String
    Public Property AppName As String
    Public Property AppVersion As String
    Public Property DeviceID As String
    Public Property Action As String
    Public Property Data As Object
    ''' <summary>
    ''' True if UserName, DeviceID or AppName is Nothing or empty; AppVersion, Action and Data are
    ''' not checked.
    ''' </summary>
    Public Function IsEmpty() As Boolean
        If String.IsNullOrEmpty(Me.UserName) OrElse
            String.IsNullOrEmpty(Me.DeviceID) OrElse
            String.IsNullOrEmpty(Me.AppName) Then
            Return True
        End If
        Return False
    End Function
End Class
End Namespace
