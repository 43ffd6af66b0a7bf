// Stand-in for the DevExpress library: DevExpress.XtraEditors.BaseControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class BaseControl : Control
    {
        /// <summary>
        /// Only stored here; DevExpress shows it on hover.
        /// </summary>
        public string ToolTip { get; set; }
        public DevExpress.Utils.SuperToolTip SuperTip { get; set; }
    }
}
