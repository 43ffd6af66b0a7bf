// Stand-in for the DevExpress library: DevExpress.AIIntegration.Blazor.Chat.WebView.AIChatControlInitializedEventArgs.
using System.Threading.Tasks;
using DevExpress.AIIntegration.WinForms.Chat;

namespace DevExpress.AIIntegration.Blazor.Chat.WebView
{
    public class AIChatControlInitializedEventArgs : System.EventArgs
    {
        public AIChatControlInitializedEventArgs(ChatView chat) { Chat = chat; }
        public ChatView Chat { get; }
        /// <summary>From now on the chat talks to this assistant of the registered assistants client (a new thread when threadId is null).</summary>
        public Task SetupAssistantAsync(string assistantId, string threadId) { return Chat.SetupAssistantAsync(assistantId, threadId); }
    }
}
