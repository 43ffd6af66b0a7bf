// Stand-in for the DevExpress library: DevExpress.Data.Mask.DateTimeMaskManager.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Data.Mask
{
    public class DateTimeMaskManager
    {
    }
}
