// Stand-in for the DevExpress library: DevExpress.XtraEditors.Drawing.EditorButtonObjectInfo.
// Kept in the ViewInfo namespace: a DevExpress.XtraEditors.Drawing namespace would hide System.Drawing from files importing DevExpress.XtraEditors.
using System.Windows.Forms;

namespace DevExpress.XtraEditors.ViewInfo
{
    /// <summary>One button of a button editor as drawn; State is the state it is drawn in.</summary>
    public class EditorButtonObjectInfo
    {
        public ButtonState State { get; set; } = ButtonState.Normal;
    }
}
