// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemPictureEdit : RepositoryItem
    {
        public DevExpress.Utils.DefaultBoolean ShowEditMenuItem { get; set; }
        public bool AllowFocused { get; set; } = true;
        public bool ShowMenu { get; set; } = true;
        public string NullText { get; set; } = "";
        public DevExpress.XtraEditors.Controls.PictureStoreMode PictureStoreMode { get; set; }
        public bool ShowScrollBars { get; set; }
        public DevExpress.Utils.DefaultBoolean ShowZoomSubMenu { get; set; }
        /// <summary>
        /// Only stored here. In DevExpress, SizeMode and ZoomPercent decide how the picture is
        /// scaled in the editor.
        /// </summary>
        public DevExpress.XtraEditors.Controls.PictureSizeMode SizeMode { get; set; }
        public System.Drawing.ContentAlignment PictureAlignment { get; set; } = System.Drawing.ContentAlignment.MiddleCenter;
        public ContextMenuStrip ContextMenuStrip { get; set; }
        public int ZoomPercent { get; set; } = 100;
        public System.Drawing.Drawing2D.InterpolationMode PictureInterpolationMode { get; set; }
        public DevExpress.XtraEditors.Controls.CameraMenuItemVisibility ShowCameraMenuItem { get; set; }
    }
}
