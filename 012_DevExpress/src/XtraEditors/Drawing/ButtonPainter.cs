/*
 * Two internal painter subclasses: one makes the Windows XP editor button painter draw through an
 * XPAdvButtonPainterMH, and the other reports a fixed 16 by 16 minimum size.
 */
using System.Collections.Concurrent;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.Drawing {
	internal class WindowsXPEditorButtonPainterEx : WindowsXPEditorButtonPainter {
		protected override ObjectPainter CreateButtonPainter() {
			return new XPAdvButtonPainterMH();
		}
	}
	internal class Windows2012ServerButtonPainter : XPAdvButtonPainterMH {
		/// <summary>
		/// The minimum button size is fixed at 16 by 16, whatever the base class reports.
		/// </summary>
		protected override Size MinSize { get { return new Size(16, 16); } }
	}
}
