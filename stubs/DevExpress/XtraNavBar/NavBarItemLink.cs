// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarItemLink.
using System;

namespace DevExpress.XtraNavBar
{
    /// <summary>A link to a NavBarItem within a group; disposing it takes it out of its group.</summary>
    public class NavBarItemLink : IDisposable
    {
        public NavBarItemLink(NavBarItem item) { Item = item; }
        public NavBarItem Item { get; }
        public NavBarGroup Group { get; internal set; }
        public string Caption { get { return Item?.Caption ?? ""; } }
        public string ItemName { get { return Item?.Name ?? ""; } }
        public bool Visible { get { return Item == null || Item.Visible; } }
        public void Dispose() { Group?.ItemLinks.Remove(this); Group = null; }
    }
}
