// Stand-in for the DevExpress library: DevExpress.XtraEditors.DropDownButton.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Menu;
using DevExpress.XtraBars;

namespace DevExpress.XtraEditors
{
    /// <summary>A button that opens its DropDownControl (DXPopupMenu or PopupMenu) below itself.</summary>
    public class DropDownButton : Button
    {
        public DropDownArrowStyle DropDownArrowStyle { get; set; }
        public object DropDownControl { get; set; }
        public object MenuManager { get; set; }
        public bool AllowFocus { get { return GetStyle(ControlStyles.Selectable); } set { SetStyle(ControlStyles.Selectable, value); } }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.XtraEditors.Controls.BorderStyles ButtonStyle { get; set; }
        public SimpleButtonImageOptions ImageOptions { get; } = new SimpleButtonImageOptions();
        /// <summary>
        /// Any click opens the drop-down, whatever DropDownArrowStyle says; in the library a split
        /// button opens it only from its arrow.
        /// </summary>
        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            var dx = DropDownControl as DXPopupMenu;
            if (dx != null) dx.ShowPopup(this, new Point(0, Height));
            var pm = DropDownControl as PopupMenu;
            if (pm != null) pm.ShowPopup(PointToScreen(new Point(0, Height)));
        }
    }
}
