// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.BorderStyles.
using System;

namespace DevExpress.XtraEditors.Controls
{
    public enum BorderStyles { Default, NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003 }
}
