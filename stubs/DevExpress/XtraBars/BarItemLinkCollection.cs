// Stand-in for the DevExpress library: DevExpress.XtraBars.BarItemLinkCollection (the items a group shows).
using System.Collections.Generic;

namespace DevExpress.XtraBars
{
    public class BarItemLinkCollection : List<BarItem>
    {
        public new BarItem Add(BarItem item) { base.Add(item); Changed?.Invoke(); return item; }
        /// <summary>Called when a link is added (a ribbon group shows it).</summary>
        internal System.Action Changed;
        public BarItem Add(BarItem item, string keyTip) { return Add(item); }
        /// <summary>Items added with beginGroup start a new group (a separator above them).</summary>
        public HashSet<BarItem> GroupStarts { get; } = new HashSet<BarItem>();
        public BarItem Add(BarItem item, bool beginGroup) { if (beginGroup) GroupStarts.Add(item); return Add(item); }
        public BarItem Add(BarItem item, bool beginGroup, string keyTip, string dropDownKeyTip, bool visible) { return Add(item); }
    }
}
