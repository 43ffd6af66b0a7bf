// Stand-in for the DevExpress library: DevExpress.Utils.Design.ISvgPaletteProvider.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Design
{
    public interface ISvgPaletteProvider
    {
    }
}
