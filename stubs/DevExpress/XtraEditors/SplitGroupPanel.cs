// Stand-in for the DevExpress library: DevExpress.XtraEditors.SplitGroupPanel.
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    /// <summary>A panel of a SplitContainerControl: fills the split container's own panel and keeps its MinSize.</summary>
    public class SplitGroupPanel : Panel, System.ComponentModel.ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public SplitGroupPanel() { Dock = DockStyle.Fill; }
        public int MinSize { get; set; }
        /// <summary>Whether the panel shows its Text as a caption (kept; the stand-in draws no caption).</summary>
        public bool ShowCaption { get; set; }
    }
}
