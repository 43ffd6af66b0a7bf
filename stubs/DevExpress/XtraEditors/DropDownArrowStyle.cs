// Stand-in for the DevExpress library: DevExpress.XtraEditors.DropDownArrowStyle.
using System;

namespace DevExpress.XtraEditors
{
    public enum DropDownArrowStyle { Default, SplitButton, Show, Hide }
}
