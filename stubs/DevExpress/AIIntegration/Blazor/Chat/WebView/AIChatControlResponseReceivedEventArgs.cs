// Stand-in for the DevExpress library: DevExpress.AIIntegration.Blazor.Chat.WebView.AIChatControlResponseReceivedEventArgs.
using DevExpress.AIIntegration.WinForms.Chat;

namespace DevExpress.AIIntegration.Blazor.Chat.WebView
{
    public class AIChatControlResponseReceivedEventArgs : System.EventArgs
    {
        public AIChatControlResponseReceivedEventArgs(ChatView chat, BlazorChatMessage message) { Chat = chat; Message = message; }
        public ChatView Chat { get; }
        public BlazorChatMessage Message { get; }
    }
}
