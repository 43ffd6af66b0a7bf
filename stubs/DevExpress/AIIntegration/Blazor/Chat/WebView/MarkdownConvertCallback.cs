// Stand-in for the DevExpress library: DevExpress.AIIntegration.Blazor.Chat.WebView.MarkdownConvertCallback (HTML as a string).
namespace DevExpress.AIIntegration.Blazor.Chat.WebView
{
    public delegate string MarkdownConvertCallback(string markdownText);
}
