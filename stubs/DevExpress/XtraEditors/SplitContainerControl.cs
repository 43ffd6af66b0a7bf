// Stand-in for the DevExpress library: DevExpress.XtraEditors.SplitContainerControl.
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class SplitContainerControl : SplitContainer
    {
        /// <summary>The panel that keeps its size when the control is resized (the values are those of FixedPanel).</summary>
        public new SplitFixedPanel FixedPanel { get { return (SplitFixedPanel)base.FixedPanel; } set { base.FixedPanel = (FixedPanel)value; } }
        public bool ShowCaption { get; set; }
        public DevExpress.Utils.AppearanceObject AppearanceCaption { get; } = new DevExpress.Utils.AppearanceObject();
        /// <summary>True: the panels stand side by side (a vertical splitter bar).</summary>
        public bool Horizontal
        {
            get { return Orientation == Orientation.Vertical; }
            set { Orientation = value ? Orientation.Vertical : Orientation.Horizontal; }
        }
        SplitGroupPanel panel1, panel2;
        /// <summary>The first panel's content; it fills the split container's first panel.</summary>
        public new SplitGroupPanel Panel1 { get { if (panel1 == null) { panel1 = new SplitGroupPanel(); base.Panel1.Controls.Add(panel1); } return panel1; } }
        /// <summary>The second panel's content; it fills the split container's second panel.</summary>
        public new SplitGroupPanel Panel2 { get { if (panel2 == null) { panel2 = new SplitGroupPanel(); base.Panel2.Controls.Add(panel2); } return panel2; } }
        public int SplitterPosition { get { return SplitterDistance; } set { if (value > 0) SplitterDistance = value; } }
        /// <summary>The panel that the splitter's collapse button hides; the stand-in draws no such button.</summary>
        public SplitCollapsePanel CollapsePanel { get; set; }
        /// <summary>Which panels show; the other one is collapsed.</summary>
        public SplitPanelVisibility PanelVisibility
        {
            get { return Panel1Collapsed ? SplitPanelVisibility.Panel2 : Panel2Collapsed ? SplitPanelVisibility.Panel1 : SplitPanelVisibility.Both; }
            set { Panel1Collapsed = value == SplitPanelVisibility.Panel2; Panel2Collapsed = value == SplitPanelVisibility.Panel1; }
        }
        /// <summary>Whether the panels' caption bar shows a close button (kept; the stand-in draws no caption bar).</summary>
        public DevExpress.Utils.DefaultBoolean ShowCloseButton { get; set; }
    }
}
