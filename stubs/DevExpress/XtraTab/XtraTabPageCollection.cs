// Stand-in for the DevExpress library: DevExpress.XtraTab.XtraTabPageCollection.
using System.Collections;

namespace DevExpress.XtraTab
{
    /// <summary>All pages of an XtraTabControl, hidden ones too, in their order; the control shows the tabs of the visible ones.</summary>
    public class XtraTabPageCollection : IEnumerable
    {
        readonly XtraTabControl owner;
        public XtraTabPageCollection(XtraTabControl owner) { this.owner = owner; }
        public XtraTabPage this[int index] { get { return owner.Pages[index]; } }
        public int Count { get { return owner.Pages.Count; } }
        public bool Contains(XtraTabPage page) { return owner.Pages.Contains(page); }
        public int IndexOf(XtraTabPage page) { return owner.Pages.IndexOf(page); }
        public void Add(XtraTabPage page) { Insert(Count, page); }
        public void AddRange(XtraTabPage[] pages) { foreach (var p in pages) Add(p); }
        public void Insert(int index, XtraTabPage page)
        {
            if (owner.Pages.Contains(page)) return;
            owner.Pages.Insert(index, page);
            page.Owner = owner;
            owner.ShowTabs();
        }
        public void Remove(XtraTabPage page)
        {
            if (!owner.Pages.Remove(page)) return;
            page.Owner = null;
            ((System.Windows.Forms.TabControl)owner).TabPages.Remove(page);
        }
        public IEnumerator GetEnumerator() { return owner.Pages.ToArray().GetEnumerator(); }
    }
}
