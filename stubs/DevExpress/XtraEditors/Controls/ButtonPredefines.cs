// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.ButtonPredefines.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls
{
    public enum ButtonPredefines
    {
        Glyph, Close, Right, Left, Up, Down, Ok, Plus, Minus, Undo, Redo, Search, Delete, Combo, Ellipsis, DropDown, SpinUp, SpinDown, SpinLeft, SpinRight, Clear
    }
}
