// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsCustomization.
namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>
    /// Unlike DevExpress options, a change here notifies no view.
    /// </summary>
    public class GridOptionsCustomization
    {
        public bool AllowRowSizing { get; set; }
        public DevExpress.Utils.DefaultBoolean AllowMergedGrouping { get; set; }
        public bool AllowColumnResizing { get; set; } = true;
        public bool AllowSort { get; set; } = true;
        public bool CustomizationFormSearchBoxVisible { get; set; }
        public bool AllowFilter { get; set; } = true;
        public bool AllowGroup { get; set; } = true;
        public bool AllowColumnMoving { get; set; } = true;
        public bool AllowQuickHideColumns { get; set; } = true;
        public bool AllowBandMoving { get; set; } = true;
        public bool ShowBandsInCustomizationForm { get; set; } = true;
    }
}
