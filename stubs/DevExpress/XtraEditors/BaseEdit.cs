// Stand-in for the DevExpress library: DevExpress.XtraEditors.BaseEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class BaseEdit : TextBox
    {
        public virtual object EditValue { get; set; }
        /// <summary>The layout control or style controller whose look the editor takes (not drawn).</summary>
        public object StyleController { get; set; }
    }
}
