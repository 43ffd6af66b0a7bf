// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.VGridOptionsView.
namespace DevExpress.XtraVerticalGrid
{
    /// <summary>
    /// Setting these properties here updates no grid, unlike DevExpress, whose options notify their
    /// control.
    /// </summary>
    public class VGridOptionsView
    {
        public bool AutoScaleBands { get; set; }
        public bool ShowButtons { get; set; } = true;
        public bool ShowRootCategories { get; set; } = true;
        public bool ShowRootLevelIndent { get; set; } = true;
        public bool ShowVertLines { get; set; } = true;
        public int FixedLineWidth { get; set; } = 2;
    }
}
