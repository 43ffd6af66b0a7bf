// Stand-in for the DevExpress library: DevExpress.XtraLayout.LayoutControlItem.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraLayout
{
    public class LayoutControlItem : BaseLayoutItem
    {
    }
}
