// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonBarItems (a ribbon's items, shown on its strip).
using System.Collections.Generic;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonBarItems : List<BarItem>
    {
        private readonly RibbonControl _ribbon;
        internal RibbonBarItems(RibbonControl ribbon) { _ribbon = ribbon; }
        public new void Add(BarItem item)
        {
            base.Add(item);
            if (item != _ribbon.ExpandCollapseItem) _ribbon.ShowItem(item);
        }
        public new void AddRange(IEnumerable<BarItem> items) { foreach (var i in items) Add(i); }
    }
}
