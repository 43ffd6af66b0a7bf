// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRCheckBox.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRCheckBox : XRControl
    {
        public bool Checked { get { return CheckState == System.Windows.Forms.CheckState.Checked; } set { CheckState = value ? System.Windows.Forms.CheckState.Checked : System.Windows.Forms.CheckState.Unchecked; } }
        public System.Windows.Forms.CheckState CheckState { get; set; }
    }
}
