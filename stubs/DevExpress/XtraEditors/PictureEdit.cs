// Stand-in for the DevExpress library: DevExpress.XtraEditors.PictureEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public class PictureEdit : PictureBox
    {
        /// <summary>Raised when the image changes.</summary>
        public event EventHandler EditValueChanged;
        /// <summary>Raised before the context menu opens on a right click; Cancel keeps it closed.</summary>
        public event EventHandler<DevExpress.XtraEditors.Events.PopupMenuShowingEventArgs> PopupMenuShowing;
        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button != MouseButtons.Right) return;
            var a = new DevExpress.XtraEditors.Events.PopupMenuShowingEventArgs(ContextMenuStrip, e.Location);
            PopupMenuShowing?.Invoke(this, a);
        }
        public DevExpress.Utils.Menu.IDXMenuManager MenuManager { get; set; }
        public RepositoryItemPictureEdit Properties { get; } = new RepositoryItemPictureEdit();
        /// <summary>A vector image (kept; the stand-in draws no SVG).</summary>
        public DevExpress.Utils.Svg.SvgImage SvgImage { get; set; }
        /// <summary>An image, or the bytes of one (as a database column gives them).</summary>
        public object EditValue
        {
            get { return Image; }
            set { Image = value is byte[] b && b.Length > 0 ? Image.FromStream(new System.IO.MemoryStream(b)) : value as Image; EditValueChanged?.Invoke(this, EventArgs.Empty); }
        }
        System.Windows.Forms.ToolTip toolTip;
        string toolTipText = "";
        /// <summary>The text shown when the mouse rests on the picture.</summary>
        public string ToolTip
        {
            get { return toolTipText; }
            set { toolTipText = value ?? ""; if (toolTip == null) toolTip = new System.Windows.Forms.ToolTip(); toolTip.SetToolTip(this, toolTipText); }
        }
    }
}
