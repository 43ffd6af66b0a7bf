// Stand-in for the DevExpress library: DevExpress.XtraLayout.TabbedControlGroup.
using System.Collections.Generic;

namespace DevExpress.XtraLayout
{
    /// <summary>A layout item that holds layout groups as tab pages.</summary>
    public class TabbedControlGroup : BaseLayoutItem
    {
        public List<LayoutControlGroup> TabPages { get; } = new List<LayoutControlGroup>();
        public int SelectedTabPageIndex { get; set; }
    }
}
