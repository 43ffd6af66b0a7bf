Partial Class ucGridFilteringContext

    ''' <summary>
    ''' Unbinds the filter panel from its grid view when the dialog that shows it closes. The main
    ''' program's grid forms attach it to the dialog's FormClosing; no file of the repository held it.
    ''' </summary>
    Public Class ucGridFilteringContextClosingHandler
        Private ReadOnly _context As ucGridFilteringContext

        Public Sub New(context As ucGridFilteringContext)
            _context = context
        End Sub

        Public Sub FormCloseHandler(sender As Object, e As FormClosingEventArgs)
            _context.OnClose()
        End Sub
    End Class

End Class
