' Holds a check outcome: detail strings, three flags and an ApiResponse in Reposne, which both
' constructors create empty. IsWarning and IsValid read the flags, and getFormatMsg joins the
' non-blank details.
Namespace eVATRModels
    Public Class ValidationResult

        Public Sub New()
            Reposne = New ApiResponse()
        End Sub
        Public Sub New(ErrorMsg As String)
            ' Chains to New() so Reposne is still created before the system error fields are set.
            Me.New()
            IsSystemError = True
            Message = ErrorMsg
            Category = "System Fehler"
            StatusCode = "evatr-9999"

        End Sub

        Public Property StatusCode As String
        Public Property Message As String
        Public Property Category As String
        Public Property HttpCode As Integer
        Public Property Source As String
        Public Property Field As String

        Public Property IsSuccess As Boolean
        Public Property IsError As Boolean
        Public Property IsSystemError As Boolean

        Public Property Reposne As ApiResponse


        Public ReadOnly Property IsWarning As Boolean
            Get
                ' True only when no flag is set, as in a freshly created result.
                Return Not IsSuccess AndAlso Not IsError AndAlso Not IsSystemError
            End Get
        End Property

        Public ReadOnly Property IsValid As Boolean
            Get
                ' IsSuccess is not checked, so a warning also counts as valid.
                If IsSystemError Then Return False
                If IsError Then Return False
                Return True
            End Get
        End Property

        ReadOnly Property getFormatMsg As String
            Get
                ' Starts with a line break, so with all fields blank the result is just vbCrLf.
                Dim msg As String = vbCrLf

                If Not String.IsNullOrWhiteSpace(StatusCode) Then msg = msg & vbCrLf & "Status : " & StatusCode
                If Not String.IsNullOrWhiteSpace(Category) Then msg = msg & vbCrLf & "Kategorie : " & Category
                If Not String.IsNullOrWhiteSpace(Field) Then msg = msg & vbCrLf & "Feld : " & Field
                ' The message follows a blank line after the header lines.
                If Not String.IsNullOrWhiteSpace(Message) Then msg = msg & vbCrLf & vbCrLf & Message

                Return msg
            End Get
        End Property

    End Class
End Namespace
