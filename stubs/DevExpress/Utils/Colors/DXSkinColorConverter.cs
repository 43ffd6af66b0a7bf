// Stand-in for the DevExpress library: DevExpress.Utils.Colors.DXSkinColorConverter.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Colors
{
    public class DXSkinColorConverter : ColorConverter
    {
    }
}
