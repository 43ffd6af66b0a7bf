Imports DevExpress.AIIntegration.WinForms.Chat

Namespace MidetorAI

    ''' <summary>
    ''' The chat panel of the AI chat forms (no part held it; written from its callers F_AI_ChatDx and F_AI_ChatGrid):
    ''' hosts the AI chat control, which Run initializes, so the form's Initialized handler must be attached before Run.
    ''' </summary>
    Public Class ucAIChatControl
        Inherits DevExpress.XtraEditors.XtraUserControl

        Public ReadOnly Property ChatControl As AIChatControl

        Public Sub New()
            ChatControl = New AIChatControl With {.Dock = DockStyle.Fill, .Name = "ChatControl"}
            Controls.Add(ChatControl)
        End Sub

        ''' <summary>Answers are shown from Markdown; the control connects to the registered chat client and raises Initialized.</summary>
        Public Sub Run()
            ChatControl.ContentFormat = DevExpress.AIIntegration.Blazor.Chat.ResponseContentFormat.Markdown
            ChatControl.EndInit()
        End Sub

    End Class

End Namespace
