Partial Class ucGridFilteringContext

    ''' <summary>
    ''' The closing step of the filter panel, which the main window attaches to its dialog's FormClosing
    ''' (no file held it): it unbinds the panel, as the closing handler does.
    ''' </summary>
    Public ReadOnly Property tsbBbiGridFilteringUI As ucGridFilteringContextClosingHandler
        Get
            Return New ucGridFilteringContextClosingHandler(Me)
        End Get
    End Property

    Partial Public Class ucGridFilteringContextClosingHandler
        Public Sub ValidateAndClosePopup(sender As Object, e As FormClosingEventArgs)
            FormCloseHandler(sender, e)
        End Sub
    End Class

End Class
