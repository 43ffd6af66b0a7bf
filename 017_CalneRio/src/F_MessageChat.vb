Imports DevExpress.XtraEditors
Public Class F_MessageChat
    Inherits DirectXForm

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub Run()

        ' Blocks the caller until the chat window is closed.
        Me.ShowDialog()

    End Sub
End Class
