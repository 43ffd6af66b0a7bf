// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageCollection.
using System.Collections.Generic;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonPageCollection : List<RibbonPage>
    {
        /// <summary>The ribbon that holds the pages; a page added here knows its ribbon.</summary>
        internal RibbonControl Owner;
        public new void Add(RibbonPage page) { base.Add(page); page.Ribbon = Owner; Owner?.RequestLayout(); }
        public new void AddRange(IEnumerable<RibbonPage> pages) { foreach (var p in pages) Add(p); }
    }
}
