// Stand-in for the DevExpress library: DevExpress.XtraLayout.LayoutOptionsView.
namespace DevExpress.XtraLayout
{
    public class LayoutOptionsView
    {
        public bool UseParentAutoScaleFactor { get; set; }
    }
}
