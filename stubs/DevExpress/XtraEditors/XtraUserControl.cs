// Stand-in for the DevExpress library: DevExpress.XtraEditors.XtraUserControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class XtraUserControl : UserControl
    {
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        /// <summary>Scales sizes by the control's DPI (96 is 1:1).</summary>
        protected DevExpress.Utils.ScaleHelper ScaleDPI => new DevExpress.Utils.ScaleHelper(DeviceDpi);
    }
}
