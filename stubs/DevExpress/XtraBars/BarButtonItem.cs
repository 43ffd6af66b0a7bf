// Stand-in for the DevExpress library: DevExpress.XtraBars.BarButtonItem.
using System;
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    public class BarButtonItem : BarButtonItemLink
    {
        public BarButtonStyle ButtonStyle { get { return buttonStyle; } set { buttonStyle = value; RenewStrip(); } }
        BarButtonStyle buttonStyle;
        public BarItemAppearances ItemAppearance { get; } = new BarItemAppearances();
        /// <summary>The popup menu of a drop-down style button: its arrow (the whole button when it acts as a drop-down) opens
        /// the menu, whose entries raise their items' ItemClick; the button's other part raises this item's.</summary>
        public PopupMenu DropDownControl { get { return dropDownControl; } set { dropDownControl = value; RenewStrip(); } }
        PopupMenu dropDownControl;
        public bool ActAsDropDown { get { return actAsDropDown; } set { actAsDropDown = value; RenewStrip(); } }
        bool actAsDropDown;
        /// <summary>Whether the button opens a menu (a drop-down style with a menu).</summary>
        internal bool HasMenu { get { return DropDownControl != null && (ButtonStyle == BarButtonStyle.DropDown || ButtonStyle == BarButtonStyle.CheckDropDown); } }
        internal override System.Windows.Forms.ToolStripItem CreateStrip()
        {
            if (!HasMenu) return base.CreateStrip();
            System.Windows.Forms.ToolStripDropDownItem strip = ActAsDropDown ? (System.Windows.Forms.ToolStripDropDownItem)new System.Windows.Forms.ToolStripDropDownButton() : new System.Windows.Forms.ToolStripSplitButton();
            PopupMenu.OpenWith(strip, () => DropDownControl?.Opened());
            return strip;
        }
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
