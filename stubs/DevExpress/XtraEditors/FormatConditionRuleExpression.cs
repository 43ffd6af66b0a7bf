// Stand-in for the DevExpress library: DevExpress.XtraEditors.FormatConditionRuleExpression.
namespace DevExpress.XtraEditors
{
    /// <summary>A format rule that applies when its criteria expression is true; the format is a predefined appearance name.</summary>
    public class FormatConditionRuleExpression
    {
        public string Expression { get; set; }
        public string PredefinedName { get; set; }
        public override string ToString() { return Expression + (string.IsNullOrEmpty(PredefinedName) ? "" : " → " + PredefinedName); }
    }
}
