// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarGroup.
using System.ComponentModel;

namespace DevExpress.XtraNavBar
{
    public class NavBarGroup : Component
    {
        public NavBarGroup() { ItemLinks = new NavBarItemLinkCollection(this); }
        public NavBarGroup(string caption) : this() { Caption = caption; }
        public NavBarItemLinkCollection ItemLinks { get; }
        public int SelectedLinkIndex { get { return selectedLinkIndex; } set { selectedLinkIndex = value; NavBar?.Invalidate(); } }
        int selectedLinkIndex = -1;
        public NavBarItemLink SelectedLink { get { return SelectedLinkIndex >= 0 && SelectedLinkIndex < ItemLinks.Count ? ItemLinks[SelectedLinkIndex] : null; } }
        public NavBarImageOptions ImageOptions { get; } = new NavBarImageOptions();
        public System.Drawing.Image SmallImage { get { return ImageOptions.SmallImage; } set { ImageOptions.SmallImage = value; } }
        public System.Drawing.Image LargeImage { get { return ImageOptions.LargeImage; } set { ImageOptions.LargeImage = value; } }
        public string Name { get; set; } = "";
        public string Caption { get { return caption; } set { caption = value; NavBar?.Relayout(); } }
        string caption = "";
        public NavBarGroupControlContainer ControlContainer { get { return container; } set { container = value; NavBar?.Relayout(); } }
        NavBarGroupControlContainer container;
        /// <summary>The bar the group was added to.</summary>
        internal NavBarControl NavBar { get; set; }
        /// <summary>
        /// In this stub this is a plain flag: setting it neither opens the group nor redraws the
        /// bar, unlike the library; NavBarControl.ActiveGroup sets it, true only for the open
        /// group.
        /// </summary>
        public bool Expanded { get; set; }
        public int GroupClientHeight { get; set; }
        NavBarGroupStyle groupStyle;
        /// <summary>A group of the ControlContainer style gets its container, as the library makes one for it.</summary>
        public NavBarGroupStyle GroupStyle
        {
            get { return groupStyle; }
            set { groupStyle = value; if (value == NavBarGroupStyle.ControlContainer && ControlContainer == null) ControlContainer = new NavBarGroupControlContainer(); }
        }
        public bool NavigationPaneVisible { get; set; } = true;
        public object Tag { get; set; }
        public int SmallImageIndex { get; set; } = -1;
        public int LargeImageIndex { get; set; } = -1;
        public bool Visible { get { return visible; } set { visible = value; NavBar?.Relayout(); } }
        bool visible = true;
    }
}
