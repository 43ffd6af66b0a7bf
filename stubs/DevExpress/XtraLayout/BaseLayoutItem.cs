// Stand-in for the DevExpress library: DevExpress.XtraLayout.BaseLayoutItem.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraLayout
{
    public class BaseLayoutItem : Component
    {
    }
}
