// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageGroupCollection.
using System.Collections.Generic;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonPageGroupCollection : List<RibbonPageGroup>
    {
        /// <summary>The page that holds the groups; a group added here knows its page (and so its ribbon).</summary>
        internal RibbonPage Owner;
        public new void Add(RibbonPageGroup group) { base.Add(group); group.Page = Owner; Owner?.Ribbon?.RequestLayout(); }
        public new void AddRange(IEnumerable<RibbonPageGroup> groups) { foreach (var g in groups) Add(g); }
    }
}
