/*
 * Paints the time span editor exactly as a button edit.
 */
using DevExpress.Skins;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Drawing
{
    public class TimeSpanEditPainter : ButtonEditPainter
    {
    }
}
