/*
 * Declares a painter that adds nothing of its own and inherits all of its drawing unchanged from
 * ButtonEditPainter.
 */
using System.Windows.Forms;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Drawing;
using DevExpress.LookAndFeel;
namespace DevExpress.XtraEditors.Drawing {
	public class BlobBaseEditPainter : ButtonEditPainter {
	}
}
