// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarItem.
using System;
using System.ComponentModel;

namespace DevExpress.XtraNavBar
{
    /// <summary>An item of a NavBarControl, shown in groups through its links.</summary>
    public class NavBarItem : Component
    {
        public NavBarItem() { }
        public NavBarItem(string caption) { Caption = caption; }
        public string Name { get; set; } = "";
        public string Caption { get; set; } = "";
        public object Tag { get; set; }
        public string Hint { get; set; } = "";
        public bool Enabled { get; set; } = true;
        public bool Visible { get; set; } = true;
        /// <summary>
        /// Typed in this stub as the base ImageOptions; the DevExpress NavBarItem exposes
        /// NavBarImageOptions here, with small and large images.
        /// </summary>
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        public event EventHandler<NavBarLinkEventArgs> LinkClicked;
        internal void RaiseLinkClicked(NavBarItemLink link) { LinkClicked?.Invoke(this, new NavBarLinkEventArgs(link)); }
    }
}
