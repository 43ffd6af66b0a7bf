/*
 * Paint event arguments built from a GraphicsCache and PaintEventArgs, whose Dispose calls
 * ClearEventArgs before the base disposal.
 */
namespace DevExpress.XtraEditors;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;


public class TextEditPaintExEventArgs : BasePaintEventArgs {
    public TextEditPaintExEventArgs(GraphicsCache cache, PaintEventArgs e) : base(cache, e) { }

    public override void Dispose() {
        ClearEventArgs();
        base.Dispose();
    }
}
