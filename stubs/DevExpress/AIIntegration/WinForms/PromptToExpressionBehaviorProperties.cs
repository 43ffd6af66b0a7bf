// Stand-in for the DevExpress library: DevExpress.AIIntegration.WinForms.PromptToExpressionBehaviorProperties.
namespace DevExpress.AIIntegration.WinForms
{
    public class PromptToExpressionBehaviorProperties
    {
        public int RetryAttemptCount { get; set; }
        public float Temperature { get; set; }
    }
}
