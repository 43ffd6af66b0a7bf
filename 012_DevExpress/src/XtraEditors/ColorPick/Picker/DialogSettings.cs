/*
 * Holds the pixel spacings used to lay out the color dialog. CalcSettings resets them to base
 * values and scales them for DPI. It then widens the left and bottom margins by however much the
 * default font's text height exceeds a scaled 14-pixel line. The fields are public and only hold
 * meaningful values after construction or after CalcSettings has run.
 */
using System;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.ColorPick.Picker {
	class DialogSettings {
		public int INT_Right;
		public int INT_Left;
		public int INT_Top;
		public int INT_Bottom;
		public int OpacityPanelLeftOffset;
		public int OpacityPanelWidthExtension;
		public int StdValueOffset;
		public int BigValueOffset;
		public int OpacityPanelContentOffset;
		public int LabelToContentDistance;
		/// <summary>
		/// The constructor sets only the unscaled base values, so CalcSettings must run before
		/// DPI-aware layout.
		/// </summary>
		public DialogSettings() {
			Init();
		}
		private void Init() {
			INT_Right = 5;
			INT_Left = 25;
			INT_Top = 5;
			INT_Bottom = 20;
			OpacityPanelLeftOffset = 3;
			OpacityPanelWidthExtension = 6;
			StdValueOffset = 1;
			BigValueOffset = 10;
			OpacityPanelContentOffset = 7;
			LabelToContentDistance = 3;
		}
		/// <summary>
		/// Every call starts again from Init, so repeated calls, for example after a DPI change, do
		/// not compound scaling or text growth.
		/// </summary>
		public void CalcSettings(ScaleHelper scaleDPI) {
			Init();
			Scale(scaleDPI);
			GraphicsInfo ginfo = new GraphicsInfo();
			ginfo.EnsureGraphicsCacheDPI(scaleDPI);
			// A graphics context is attached here so text can be measured, and it is released in
			// the finally block even if measurement throws.
			ginfo.AddGraphics(null, scaleDPI);
			try {
				int addedValues = CalcDifferenceSize(ginfo, "WwW", AppearanceObject.DefaultFont, scaleDPI);
				// The margins that sit beside labels grow with the text. If the measured text is
				// 17 px against a scaled 14, both grow by 3.
				INT_Left += addedValues;
				INT_Bottom += addedValues;
			} finally {
				ginfo.ReleaseGraphics();
			}
		}
		/// <summary>
		/// How far the height of str exceeds a scaled 14-pixel line. Text 17 px high
		/// against 14 gives 3, and text 11 px high gives 0.
		/// </summary>
		protected virtual int CalcDifferenceSize(GraphicsInfo ginfo, string str, Font font, ScaleHelper scaleDPI) {
			int defaultHeight = scaleDPI.ScaleHLine(14);
			int textHeight = ginfo.Cache.CalcTextSize(str, font).ToSize().Height;
			return Math.Max(0, textHeight - defaultHeight);
		}
		private void Scale(ScaleHelper scaleDPI) {
			// Resetting here makes Scale work from base values no matter which values the fields
			// held before.
			Init();
			INT_Right = scaleDPI.ScaleHorizontal(INT_Right);
			INT_Left = scaleDPI.ScaleHorizontal(INT_Left);
			INT_Top = scaleDPI.ScaleVertical(INT_Top);
			INT_Bottom = scaleDPI.ScaleVertical(INT_Bottom);
			OpacityPanelLeftOffset = scaleDPI.ScaleHorizontal(OpacityPanelLeftOffset);
			OpacityPanelWidthExtension = scaleDPI.ScaleHorizontal(OpacityPanelWidthExtension);
			StdValueOffset = scaleDPI.ScaleHorizontal(StdValueOffset);
			BigValueOffset = scaleDPI.ScaleHorizontal(BigValueOffset);
			OpacityPanelContentOffset = scaleDPI.ScaleHorizontal(OpacityPanelContentOffset);
			LabelToContentDistance = scaleDPI.ScaleHorizontal(LabelToContentDistance);
		}
	}
}
