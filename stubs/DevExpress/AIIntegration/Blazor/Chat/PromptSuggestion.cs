// Stand-in for the DevExpress library: DevExpress.AIIntegration.Blazor.Chat.PromptSuggestion.
namespace DevExpress.AIIntegration.Blazor.Chat
{
    /// <summary>A suggestion shown while the chat is empty: a click puts PromptMessage into the input box, or sends it at once when SendImmediately.</summary>
    public class PromptSuggestion
    {
        public PromptSuggestion(string title, string text, string promptMessage, bool sendImmediately)
        {
            Title = title; Text = text; PromptMessage = promptMessage; SendImmediately = sendImmediately;
        }
        public string Title { get; set; }
        public string Text { get; set; }
        public string PromptMessage { get; set; }
        public bool SendImmediately { get; set; }
    }
}
