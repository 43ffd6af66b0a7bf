// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemProgressBar.
namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Progress bar cell editor; the grid shows its value as text (with "%" when PercentView).</summary>
    public class RepositoryItemProgressBar : RepositoryItem
    {
        public bool ShowTitle { get; set; }
        public bool PercentView { get; set; }
        public int Minimum { get; set; }
        public int Maximum { get; set; } = 100;
        public int Step { get; set; } = 10;
        public DevExpress.XtraEditors.Controls.ProgressViewStyle ProgressViewStyle { get; set; }
        public override string GetDisplayText(object editValue)
        {
            string text = base.GetDisplayText(editValue);
            return PercentView && text != "" ? text + "%" : text;
        }
    }
}
