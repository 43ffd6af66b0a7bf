// Stand-in for the DevExpress library: DevExpress.XtraBars.BarButtonItem.
using System;
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    public class BarButtonItem : BarItem
    {
        public BarButtonStyle ButtonStyle { get; set; }
        /// <summary>The popup menu shown under the button; kept, a click raises ItemClick.</summary>
        public PopupMenu DropDownControl { get; set; }
        public bool ActAsDropDown { get; set; }
        /// <summary>The pressed state of a check-style button.</summary>
        public bool Down { get { return down; } set { if (down == value) return; down = value; DownChanged?.Invoke(this, new ItemClickEventArgs(this, null)); } }
        bool down;
        public event ItemClickEventHandler DownChanged;
    }
}
