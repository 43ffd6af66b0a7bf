''' <summary>
''' Fehlerobjekt
''' </summary>
Public Class C_ValidError
    ''' <summary>
    ''' This is an empty string when created through the message-only AddError, and HasError and
    ''' GetError match it by exact equality.
    ''' </summary>
    Public Property Code As String
    Public Property Message As String
    Public Property Parameter As Object

    ''' <summary>
    ''' Parameter stays Nothing here, and the AddError overload that takes a code assigns it
    ''' afterwards.
    ''' </summary>
    Public Sub New(ByVal code As String, ByVal message As String)
        Me.Code = code
        Me.Message = message
    End Sub

    Public Sub New(ByVal code As String, ByVal message As String, ByVal parameter As Object)
        Me.Code = code
        Me.Message = message
        Me.Parameter = parameter
    End Sub

End Class
