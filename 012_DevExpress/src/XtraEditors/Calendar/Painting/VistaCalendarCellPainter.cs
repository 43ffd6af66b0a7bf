/*
 * Declares a Vista-style calendar cell painter that adds nothing to CalendarCellPainter's drawing.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
using System.Drawing.Text;

namespace DevExpress.XtraEditors.Calendar.Painting {
    public class VistaCalendarCellPainter : CalendarCellPainter {

    }
}
