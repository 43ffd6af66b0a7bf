// Stand-in for the DevExpress library: DevExpress.XtraEditors.TextEditAutoCompleteMode.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public enum TextEditAutoCompleteMode
    {
        None, Suggest, Append, SuggestAppend
    }
}
