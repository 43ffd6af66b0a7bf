/*
 * Picks a label painter from the active look-and-feel style and supplies line colors for the
 * Windows XP style.
 */
using System.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Paint;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Skins;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.Registrator;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils;
using DevExpress.Skins.Info;
using DevExpress.XtraEditors.ButtonPanel;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.XtraEditors.Drawing.Skins;
namespace DevExpress.XtraEditors.Drawing {
	public class LabelPaintersHelper {
		/// <summary>
		/// A null look-and-feel falls back to UserLookAndFeel.Default. Office2003 and WindowsXP
		/// share the XP painter, Skin gets a skin painter bound to the look-and-feel, and any other
		/// style gets the plain painter. Each call builds a new painter instance.
		/// </summary>
		public static LabelControlObjectPainter GetPainter(DevExpress.XtraEditors.Controls.BorderStyles style, UserLookAndFeel lookAndFill) {
			if(lookAndFill == null) lookAndFill = UserLookAndFeel.Default;
			switch(lookAndFill.ActiveStyle) {
				case ActiveLookAndFeelStyle.Office2003:
				case ActiveLookAndFeelStyle.WindowsXP:
					return new LabelControlWindowsXPObjectPainter();
				case ActiveLookAndFeelStyle.Skin:
					return new LabelControlSkinObjectPainter(lookAndFill);
			}
			return new LabelControlObjectPainter();
		}
		public static LabelControlObjectPainter GetPainter(DevExpress.XtraEditors.Controls.BorderStyles style) {
			return GetPainter(style, null);
		}
	}
	public class LabelControlWindowsXPObjectPainter : LabelControlObjectPainter {
		public override Color GetLineColor(ObjectInfoArgs e) {
			LabelControlViewInfo vi = ((LabelInfoArgs)e).ViewInfo;
			// An empty control line color falls back to the system ControlDark color.
			if(vi.OwnerControl.LineColor == Color.Empty) return SystemColors.ControlDark;
			return vi.OwnerControl.LineColor;
		}
		/// <summary>
		/// The second line color is always empty for this style.
		/// </summary>
		public override Color GetLineColor2(ObjectInfoArgs e) {
			return Color.Empty;
		}
	}
}
