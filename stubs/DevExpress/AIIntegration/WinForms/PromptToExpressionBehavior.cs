// Stand-in for the DevExpress library: DevExpress.AIIntegration.WinForms.PromptToExpressionBehavior.
namespace DevExpress.AIIntegration.WinForms
{
    /// <summary>Turns a prompt into a grid's filter expression through the AI service; the stand-in has no AI
    /// service, so it keeps its settings and the grid's own filter stays as it is.</summary>
    public class PromptToExpressionBehavior
    {
        public PromptToExpressionBehaviorProperties Properties { get; } = new PromptToExpressionBehaviorProperties();
    }
}
