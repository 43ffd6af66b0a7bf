' Plain data holders for the chat view: one displayed message with its owner and display flags,
' and the event payload carrying a title and messages for a PDF request.
Namespace MidetorAI_Entity
    Public Class ChatUIMessage
        Property Owner As MessageOwner
        Property Text As String
        Property StatusText As String
        Public Property IsIncoming As Boolean
        Property IsSystem As Boolean
        Property ChartHtml As String
        Property ChartSpecs As Object
        Property IsError As Boolean
        Property IsProgress As Boolean
        Property PdfTitle As String

    End Class

    Public Class PdfRequestEventArgs
        Inherits EventArgs

        Public ReadOnly Property Title As String
        Public ReadOnly Property Messages As List(Of ChatUIMessage)
        Public ReadOnly Property SaveDirectly As Boolean

        Public Sub New(pTitle As String, pMessages As List(Of ChatUIMessage), pSaveDirectly As Boolean)
            ' A Nothing title is stored as "", so handlers can use Title without a null check.
            Me.Title = If(pTitle, "")
            ' Stores the caller's list reference, so later changes to that list show through
            ' Messages.
            Me.Messages = pMessages
            Me.SaveDirectly = pSaveDirectly
        End Sub
    End Class



    Public Class MessageOwner
        Public Property UserName As String
        Public Property Avatar As Image

    End Class
End Namespace
