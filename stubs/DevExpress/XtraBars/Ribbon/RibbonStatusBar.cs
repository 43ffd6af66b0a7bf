// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonStatusBar.
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>The status bar under a ribbon form: a status strip that shows its item links.</summary>
    public class RibbonStatusBar : StatusStrip
    {
        public RibbonStatusBar() { Dock = DockStyle.Bottom; }
        public RibbonControl Ribbon { get; set; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        protected override void OnHandleCreated(System.EventArgs e)
        {
            base.OnHandleCreated(e);
            foreach (var item in ItemLinks.Distinct()) Items.Add(item.Strip);
        }
    }
}
