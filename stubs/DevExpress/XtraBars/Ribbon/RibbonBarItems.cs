// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonBarItems (a ribbon's items, shown on its strip).
using System.Collections.Generic;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonBarItems : BarItems
    {
        private readonly RibbonControl _ribbon;
        public RibbonBarItems() { }
        internal RibbonBarItems(RibbonControl ribbon) { _ribbon = ribbon; }
        protected override void InsertItem(int index, BarItem item)
        {
            base.InsertItem(index, item);
            if (_ribbon != null && item != _ribbon.ExpandCollapseItem) _ribbon.ShowItem(item);
        }
        public void AddRange(IEnumerable<BarItem> items) { foreach (var i in items) Add(i); }
    }
}
