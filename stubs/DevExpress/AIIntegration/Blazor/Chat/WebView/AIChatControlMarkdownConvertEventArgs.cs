// Stand-in for the DevExpress library: DevExpress.AIIntegration.Blazor.Chat.WebView.AIChatControlMarkdownConvertEventArgs.
namespace DevExpress.AIIntegration.Blazor.Chat.WebView
{
    /// <summary>A handler may set HtmlText; left unset, the answer is shown as its text.</summary>
    public class AIChatControlMarkdownConvertEventArgs : System.EventArgs
    {
        public AIChatControlMarkdownConvertEventArgs(string markdownText) { MarkdownText = markdownText; }
        public string MarkdownText { get; }
        public string HtmlText { get; set; }
    }
}
