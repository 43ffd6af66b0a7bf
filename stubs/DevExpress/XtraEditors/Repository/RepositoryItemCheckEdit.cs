// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemCheckEdit : RepositoryItem
    {
        public string Caption { get; set; }
        public int RadioGroupIndex { get; set; } = -1;
        public DevExpress.Utils.HorzAlignment ContentAlignment { get; set; }
        public DevExpress.Utils.HorzAlignment GlyphAlignment { get; set; }
        public DevExpress.Utils.VertAlignment GlyphVerticalAlignment { get; set; }
        public bool FullFocusRect { get; set; }
        public DevExpress.XtraEditors.Controls.CheckStyles CheckStyle { get; set; }
        public System.Drawing.Image PictureChecked { get; set; }
        public System.Drawing.Image PictureUnchecked { get; set; }
        public DevExpress.XtraEditors.CheckBoxOptions CheckBoxOptions { get; } = new DevExpress.XtraEditors.CheckBoxOptions();
    }
}
