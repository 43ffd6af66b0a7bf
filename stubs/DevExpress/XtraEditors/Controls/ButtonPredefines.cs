// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.ButtonPredefines.
using System;

namespace DevExpress.XtraEditors.Controls
{
    public enum ButtonPredefines { Glyph, Close, Right, Left, Up, Down, OK, Plus, Minus, Undo, Redo, Delete, Ellipsis, Combo, DropDown, Search, Clear, Separator, SpinUp, SpinDown, SpinLeft, SpinRight, Default }
}
