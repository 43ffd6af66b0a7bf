/*
 * Lays out the Excel filter popup's bottom bar: button sizes, the Close and Clear rectangles, and
 * the width the buttons need. In immediate-update mode Close is measured on its own by
 * CalcButtonSizeBase and placed at the bar's far edge here; otherwise the base OK and Close layout
 * is used. Clear is sized from its best-fit text and placed at the opposite edge of the bar.
 * Clear() empties the cached sizes, and the form reads TotalWidthButtons to set its minimum width.
 */
using System;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.DPI;
using DevExpress.XtraEditors.Popup;
using System.Drawing;

namespace DevExpress.XtraEditors.Filtering {
	public class ExcelFilterPopupFormViewInfo : CustomBlobPopupFormViewInfo {
		protected Rectangle clearRect;
		Size clearSize;
		Size buttonSizeCore;
		public ExcelFilterPopupFormViewInfo(ExcelFilterPopupContainerForm form)
			: base(form) {
		}
		public new ExcelFilterPopupContainerForm Form {
			get { return base.Form as ExcelFilterPopupContainerForm; }
		}
		/// <summary>
		/// Immediate mode uses buttonSizeCore measured by CalcButtonSizeBase instead of the base
		/// size.
		/// </summary>
		protected override Size ButtonSize {
			get {
				if(!IsImmediateUpdate)
					return base.ButtonSize;
				return buttonSizeCore;
			}
		}
		public new Rectangle CloseButtonRect {
			get {
				if(!IsImmediateUpdate)
					return base.CloseButtonRect;
				// In immediate mode, Close uses the rectangle computed in CalcContentRect.
				return fCloseButtonRect;
			}
		}
		public Rectangle ClearButtonRect {
			get { return clearRect; }
		}
		protected virtual Size ClearButtonSize {
			get { return clearSize; }
		}
		bool IsImmediateUpdate {
			get { return Form.IsImmediateUpdate; }
		}
		/// <summary>
		/// Example: OK 75, Clear 80 and Close 75 plus 2×8 button indent and 2×20 size-bar indent
		/// gives 286.
		/// </summary>
		internal int TotalWidthButtons {
			get { return this.OkButtonRect.Width + this.ClearButtonRect.Width + this.CloseButtonRect.Width + GetButtonXIndent() * 2 + this.SizeBarIndent * 2; }
		}
		protected override int SizeBarIndent {
			get { return 20; }
		}
		protected override int SizeBarSideIndent {
			get { return base.SizeBarSideIndent - 1; }
		}
		protected override int GetButtonXIndent() {
			return 8;
		}
		protected override void Clear() {
			base.Clear();
			clearRect = Rectangle.Empty;
			clearSize = buttonSizeCore = Size.Empty;
		}
		/// <summary>
		/// Clear is measured once until Clear() resets it: best fit plus 12 scaled pixels, never
		/// smaller than the regular button, e.g. best fit 50×20 against a 75×23 button gives 75×23
		/// at 100% DPI.
		/// </summary>
		protected override void CalcButtonSize() {
			if(IsImmediateUpdate)
				CalcButtonSizeBase();
			else
				base.CalcButtonSize();
			if(ClearButtonSize != Size.Empty) return;
			GInfo.AddGraphics(null, Form.ScaleDPI);
			try {
				clearSize = Form.ClearButton.CalcBestFit(GInfo.Graphics);
				clearSize.Width += Form.ScaleDPI.ScaleHorizontal(12);
				clearSize.Width = Math.Max(clearSize.Width, ButtonSize.Width);
				clearSize.Height = Math.Max(clearSize.Height, ButtonSize.Height);
			}
			finally {
				GInfo.ReleaseGraphics();
			}
		}
		/// <summary>
		/// Close gets its best fit plus 16 scaled pixels and at least CloseButtonSize; the early
		/// return keeps the first measurement until Clear() empties buttonSizeCore.
		/// </summary>
		protected virtual void CalcButtonSizeBase() {
			if(ButtonSize != Size.Empty) return;
			GInfo.AddGraphics(null, Form.ScaleDPI);
			try {
				buttonSizeCore = Form.CloseButton.CalcBestFit(GInfo.Graphics);
				buttonSizeCore.Width += Form.ScaleDPI.ScaleHorizontal(16);
				buttonSizeCore.Width = Math.Max(buttonSizeCore.Width, CloseButtonSize.Width);
				buttonSizeCore.Height = Math.Max(buttonSizeCore.Height, CloseButtonSize.Height);
			}
			finally {
				GInfo.ReleaseGraphics();
			}
		}
		/// <summary>
		/// Immediate mode adds SizeBarIndent (20) to the bar height.
		/// </summary>
		protected override int CalcSizeBarHeight(Size gripSize) {
			int height = base.CalcSizeBarHeight(gripSize);
			if(IsImmediateUpdate)
				height += SizeBarIndent;
			return height;
		}
		protected override int CalcSizeBarContentHeight() {
			return Math.Max(base.CalcSizeBarContentHeight(), ClearButtonSize.Height);
		}
		/// <summary>
		/// Close is centered vertically in the bar: bar Y 300, height 40 and button height 24 give
		/// 300 + (40 - 24 + 1) / 2 = 308. Clear takes Close's Y, so Close must be placed first, and
		/// Clear sits at the opposite side inset by the side and button indents.
		/// </summary>
		protected override void CalcContentRect(Rectangle bounds) {
			base.CalcContentRect(bounds);
			if(IsImmediateUpdate) {
				fCloseButtonRect.Size = ButtonSize;
				fCloseButtonRect.Y = SizeBarRect.Y + (SizeBarRect.Height - ButtonSize.Height + 1) / 2;				
				fCloseButtonRect.X = IsRightToLeft ? GetX() : GetX() - ButtonSize.Width - GetButtonXIndent();
			}
			CorrectionPositionButtons();
			clearRect.X = IsRightToLeft ? 
				SizeBarRect.Right - ClearButtonSize.Width - SizeBarSideIndent - GetButtonXIndent() : 
				SizeBarRect.Left + SizeBarSideIndent + GetButtonXIndent();
			clearRect.Y = CloseButtonRect.Y;
			clearRect.Size = ClearButtonSize;
		}
		/// <summary>
		/// Sets the edge Close is measured from: the bar's far side inset by SizeBarSideIndent, or
		/// the grip's left edge for a right-side grip in left-to-right layout, or its right edge
		/// for a left grip in right-to-left layout.
		/// </summary>
		protected virtual int GetX() {
			int x = IsRightToLeft ? 
				SizeBarRect.Left + SizeBarSideIndent : 
				SizeBarRect.Right - SizeBarSideIndent;
			if(!SizeGripRect.IsEmpty && !IsLeftSizeGrip && !IsRightToLeft) x = SizeGripRect.X;
			if(IsRightToLeft) {
				if(!SizeGripRect.IsEmpty && IsLeftSizeGrip) x = SizeGripRect.Right;
			}
			return x;
		}
		private void CorrectionPositionButtons() {
			if(IsImmediateUpdate) {
				fCloseButtonRect.X = LeftSizeGripCorrection(fCloseButtonRect.X);
				return;
			}
			fOkButtonRect.X = LeftSizeGripCorrection(fOkButtonRect.X);
			fCloseButtonRect.X = LeftSizeGripCorrection(fCloseButtonRect.X);
		}
		/// <summary>
		/// A left-side grip in left-to-right layout shifts the buttons left by two button indents
		/// (16 pixels).
		/// </summary>
		int LeftSizeGripCorrection(int x) {
			if(!IsRightToLeft && IsLeftSizeGrip) {
				x -= GetButtonXIndent() * 2;
			}
			return x;
		}
	}
}
