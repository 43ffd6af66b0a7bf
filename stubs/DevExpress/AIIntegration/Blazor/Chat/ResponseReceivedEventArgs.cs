// Stand-in for the DevExpress library: DevExpress.AIIntegration.Blazor.Chat.ResponseReceivedEventArgs.
using DevExpress.AIIntegration.WinForms.Chat;

namespace DevExpress.AIIntegration.Blazor.Chat
{
    public class ResponseReceivedEventArgs : System.EventArgs
    {
        public ResponseReceivedEventArgs(ChatView chat, BlazorChatMessage message) { Chat = chat; Message = message; }
        public ChatView Chat { get; }
        public BlazorChatMessage Message { get; }
    }
}
