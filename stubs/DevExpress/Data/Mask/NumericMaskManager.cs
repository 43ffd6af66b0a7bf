// Stand-in for the DevExpress library: DevExpress.Data.Mask.NumericMaskManager.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Data.Mask
{
    public class NumericMaskManager
    {
    }
}
