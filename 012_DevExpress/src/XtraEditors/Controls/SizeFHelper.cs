/*
 * Rounds a SizeF up to a Size, adding 0.1 to the width first, so width 10 becomes 11.
 */
namespace DevExpress.XtraEditors.Controls {
	using System;
	using System.Drawing;
	static class SizeFHelper {
		public static Size ToSizeCeiling(this SizeF val) {
			return new Size((int)Math.Ceiling(val.Width + 0.1f), (int)Math.Ceiling(val.Height));
		}
	}
}
