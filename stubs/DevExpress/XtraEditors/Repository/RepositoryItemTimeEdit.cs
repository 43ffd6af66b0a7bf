// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemTimeEdit : RepositoryItemButtonEdit
    {
        public DevExpress.Utils.KeyShortcut CloseUpKey { get; set; }
        public DevExpress.XtraEditors.Controls.PopupBorderStyles PopupBorderStyle { get; set; }
        public string EditMask { get { return Mask.EditMask; } set { Mask.EditMask = value; } }
        /// <summary>A time editor.</summary>
        public override BaseEdit CreateEditor() { return new TimeEdit(); }
    }
}
