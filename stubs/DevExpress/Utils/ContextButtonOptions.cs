// Stand-in for the DevExpress library: DevExpress.Utils.ContextButtonOptions.

namespace DevExpress.Utils
{
    public class ContextButtonOptions
    {
        public int Indent { get; set; }
        public System.Windows.Forms.Padding TopPanelPadding { get; set; }
        public System.Windows.Forms.Padding BottomPanelPadding { get; set; }
    }
}
