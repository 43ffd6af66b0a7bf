// Stand-in for the DevExpress library: DevExpress.AIIntegration.Blazor.Chat.ResponseContentFormat.
namespace DevExpress.AIIntegration.Blazor.Chat
{
    public enum ResponseContentFormat { PlainText, Markdown }
}
