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
        /// <summary>A right click opens the editor's own menu (items tagged with their StringId), unless ShowMenu is off, a menu of
        /// the form's own (Properties.ContextMenuStrip) takes its place, or the handler cancels.</summary>
        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button != MouseButtons.Right || !Properties.ShowMenu || Properties.ContextMenuStrip != null) return;
            var menu = new DevExpress.Utils.Menu.DXPopupMenu();
            bool edit = !Properties.ReadOnly;
            MenuItem(menu, StringId.PictureEditMenuCopy, "Copy", Image != null, () => Clipboard.SetImage(Image));
            MenuItem(menu, StringId.PictureEditMenuPaste, "Paste", edit, () => { if (Clipboard.ContainsImage()) EditValue = Clipboard.GetImage(); });
            MenuItem(menu, StringId.PictureEditMenuClear, "Delete", edit && Image != null, () => EditValue = null);
            MenuItem(menu, StringId.PictureEditMenuLoad, "Load...", edit, () => { using (var d = new OpenFileDialog()) if (d.ShowDialog() == DialogResult.OK) EditValue = System.IO.File.ReadAllBytes(d.FileName); });
            MenuItem(menu, StringId.PictureEditMenuSave, "Save As...", Image != null, () => { using (var d = new SaveFileDialog()) if (d.ShowDialog() == DialogResult.OK) Image.Save(d.FileName); });
            var a = new DevExpress.XtraEditors.Events.PopupMenuShowingEventArgs(menu, e.Location);
            PopupMenuShowing?.Invoke(this, a);
            if (!a.Cancel) menu.ShowPopup(this, e.Location);
        }
        static void MenuItem(DevExpress.Utils.Menu.DXPopupMenu menu, StringId id, string caption, bool enabled, Action click)
        {
            menu.Items.Add(new DevExpress.Utils.Menu.DXMenuItem(caption, (s, e) => click()) { Tag = id, Enabled = enabled });
        }
        public DevExpress.Utils.Menu.IDXMenuManager MenuManager { get; set; }
        public RepositoryItemPictureEdit Properties { get; } = new RepositoryItemPictureEdit();
        /// <summary>A vector image (kept; the stand-in draws no SVG).</summary>
        public DevExpress.Utils.Svg.SvgImage SvgImage { get; set; }
        /// <summary>An image, or the bytes of one (as a database column gives them); bytes that are no image show none.</summary>
        public object EditValue
        {
            get { return Image; }
            set { Image = value is byte[] b && b.Length > 0 ? FromBytes(b) : value as Image; EditValueChanged?.Invoke(this, EventArgs.Empty); }
        }
        static Image FromBytes(byte[] b) { try { return Image.FromStream(new System.IO.MemoryStream(b)); } catch (ArgumentException) { return null; } }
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
