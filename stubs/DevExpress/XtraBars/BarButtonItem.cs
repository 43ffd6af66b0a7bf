// Stand-in for the DevExpress library: DevExpress.XtraBars.BarButtonItem.
using System;
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    public class BarButtonItem : BarButtonItemLink
    {
        public BarButtonStyle ButtonStyle { get; set; }
        public BarItemAppearances ItemAppearance { get; } = new BarItemAppearances();
        /// <summary>The popup menu shown under the button; kept, a click raises ItemClick.</summary>
        public PopupMenu DropDownControl { get; set; }
        public bool ActAsDropDown { get; set; }
        public bool AllowDrawArrow { get; set; } = true;
        /// <summary>No radial menu is shown by the stand-in; the setting is kept.</summary>
        public bool CloseRadialMenuOnItemClick { get; set; } = true;
        /// <summary>The pressed state of a check-style button.</summary>
        public bool Down { get { return down; } set { if (down == value) return; down = value; DownChanged?.Invoke(this, new ItemClickEventArgs(this, null)); } }
        bool down;
        public event ItemClickEventHandler DownChanged;
        /// <summary>Links in the caption are not drawn; handlers are kept.</summary>
        public event EventHandler<DevExpress.Utils.HyperlinkClickEventArgs> HyperlinkClick;
        public BarButtonItem() { }
        /// <summary>An item with a caption, added to the manager's items.</summary>
        public BarButtonItem(BarManager manager, string caption) { Caption = caption; if (manager != null) manager.Items.Add(this); }
        public BarButtonItem(DevExpress.XtraBars.Ribbon.RibbonBarManager manager, string caption) { Caption = caption; if (manager != null && manager.Ribbon != null) manager.Ribbon.Items.Add(this); }
        public BarButtonItem(DevExpress.XtraBars.Ribbon.RibbonBarManager manager, string caption, int imageIndex) : this(manager, caption) { ImageIndex = imageIndex; }
    }
}
