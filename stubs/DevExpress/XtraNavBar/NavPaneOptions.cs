// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavPaneOptions.
namespace DevExpress.XtraNavBar
{
    public class NavPaneOptions
    {
        public int ExpandedWidth { get; set; }
        public bool ShowOverflowPanel { get; set; } = true;
        public bool ShowOverflowButton { get; set; } = true;
        public bool ShowExpandButton { get; set; } = true;
        public bool ShowSplitter { get; set; } = true;
        public bool ShowGroupImageInHeader { get; set; }
        public NavPaneState NavPaneState { get; set; }
    }
}
