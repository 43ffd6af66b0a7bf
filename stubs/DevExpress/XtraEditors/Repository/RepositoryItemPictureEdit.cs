// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemPictureEdit : RepositoryItem
    {
        public bool AllowFocused { get; set; } = true;
        public bool ShowMenu { get; set; } = true;
        public DevExpress.XtraEditors.Controls.PictureSizeMode SizeMode { get; set; }
        public int ZoomPercent { get; set; } = 100;
    }
}
