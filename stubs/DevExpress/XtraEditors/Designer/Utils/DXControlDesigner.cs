// Stand-in for the DevExpress library: DevExpress.XtraEditors.Designer.Utils.DXControlDesigner.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Designer.Utils
{
    /// <summary>
    /// Empty here, unlike the library's designer.
    /// </summary>
    public class DXControlDesigner : System.Windows.Forms.Design.ControlDesigner
    {
    }
}
