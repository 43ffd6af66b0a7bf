// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemPopupBase.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemPopupBase : RepositoryItemButtonEdit
    {
        public DevExpress.Utils.KeyShortcut CloseUpKey { get; set; }
        public DevExpress.XtraEditors.Controls.ResizeMode PopupResizeMode { get; set; }
        public DevExpress.XtraEditors.Controls.PopupBorderStyles PopupBorderStyle { get; set; }
    }
}
