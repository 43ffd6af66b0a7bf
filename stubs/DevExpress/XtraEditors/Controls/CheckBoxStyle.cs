// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.CheckBoxStyle.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls
{
    public enum CheckBoxStyle
    {
        Default, Custom, SvgCheckBox1, SvgCheckBox2, SvgFlag1, SvgFlag2, SvgHeart, SvgLock, SvgRadio1, SvgRadio2, SvgStar1, SvgStar2, SvgThumb, SvgToggle1, SvgToggle2, SvgToggle3, SvgRadio3
    }
}
