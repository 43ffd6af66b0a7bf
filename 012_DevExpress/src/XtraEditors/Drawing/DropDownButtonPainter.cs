/*
 * Lays out and paints a drop-down button that can show a split arrow part. When the owner control
 * shows the split button, the bounds are divided into a main part and an arrow part, and both are
 * laid out and drawn by the wrapped EditorButtonPainter, optionally through the control's
 * custom-draw event. In every other case the calls fall through to the base button painter, apart
 * from the bounds, which are taken from the wrapped painter. CalcObjectBounds must run before
 * drawing so that BaseButtonInfo and ArrowButtonInfo hold their bounds.
 */
using System;
using System.Drawing;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Drawing
{
	public class DropDownButtonPainter : EditorButtonPainter
	{
		/// <summary>
		/// The wrapped painter, which measures and draws each half of the split button.
		/// </summary>
		private readonly EditorButtonPainter buttonPainter;
		public DropDownButtonPainter(EditorButtonPainter buttonPainter) : base(buttonPainter)
		{
			this.buttonPainter = buttonPainter;
		}
		public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client)
		{
			// Bounds from a client rectangle come from the wrapped painter whether or not the
			// split is visible.
			return ButtonPainter.CalcBoundsByClientRectangle(e, client);
		}
		public override Rectangle GetObjectClientRectangle(ObjectInfoArgs e)
		{
			if(e is DropDownButtonObjectInfoArgs ee && ee.ViewInfo.OwnerControl.IsSplitButtonVisible)
				return ButtonPainter.GetObjectClientRectangle(e);
			return base.GetObjectClientRectangle(e);
		}
		protected override void UpdateButtonInfo(ObjectInfoArgs e)
		{
			base.UpdateButtonInfo(e);
			// Under a skin, the button does not fill its own background and is drawn transparent.
			if(e is DropDownButtonObjectInfoArgs ee && ee.ViewInfo.LookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Skin)
			{
				ee.FillBackground = false;
				ee.Transparent = true;
			}
		}
		/// <summary>
		/// Gives the arrow part's width, or 0 when the split is not shown. Example:
		/// ArrowButtonWidth 16 and a skin element of minimum width 18 give 18 + 2 = 20, which beats
		/// 16. In left-to-right layout without the border style, one more pixel gives 21. The
		/// padding's horizontal sum is then added.
		/// </summary>
		protected int CalcArrowButtonWidth(ObjectInfoArgs e)
		{
			if(!(e is DropDownButtonObjectInfoArgs ee && ee.ViewInfo.OwnerControl.IsSplitButtonVisible)) return 0;
			int res = ee.ViewInfo.ArrowButtonWidth;
			if(ee.ViewInfo.LookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Skin)
			{
				int r1 = ObjectPainter.CalcObjectMinBounds(ee.Cache, SkinElementPainter.Default,
					new SkinElementInfo(CommonSkins.GetSkin(ee.ViewInfo.OwnerControl.LookAndFeel)[CommonSkins.SkinDropDownButton2])).Width;
				r1 += 2;
				if(r1 > res) res = r1;
			}
			if(!ee.RightToLeft && !CheckBorderStyle(ee) && !CheckBorderStyle(ee)) res++;
			return res + ee.ArrowButtonInfo.Padding.Horizontal;
		}
		public override Rectangle CalcObjectBounds(ObjectInfoArgs e)
		{
			if(!(e is DropDownButtonObjectInfoArgs ee && ee.ViewInfo.OwnerControl.IsSplitButtonVisible))
				return base.CalcObjectBounds(e);
			// r1 becomes the arrow part and r2 the main part; both start as the full bounds.
			Rectangle r1 = e.Bounds, r2 = r1;
			int arw = CalcArrowButtonWidth(ee);
			r2.Width -= arw;
			// Example with X = 0, width 100 and arw = 20. Right-to-left: the arrow takes 0..20 and
			// the main part starts at 20, or at 19 without the border style, keeping width 80.
			// Left-to-right: the main part is 0..80 and the arrow starts at 80, or at 79 so the
			// two parts overlap by one pixel.
			if(ee.RightToLeft)
			{
				r1.X = r2.X;
				r1.Width = arw;
				if(CheckBorderStyle(ee))
					r2.X = r1.Right;
				else
					r2.X = r1.Right - 1;
			}
			else
			{
				if(CheckBorderStyle(ee))
				{
					r1.X = r2.Right;
					r1.Width = arw;
				}
				else
				{
					r1.X = r2.Right - 1;
					r1.Width = arw;
				}
			}
			ee.BaseButtonInfo.Bounds = r2;
			ee.ArrowButtonInfo.Bounds = r1;
			ButtonPainter.CalcObjectBounds(ee.BaseButtonInfo);
			ButtonPainter.CalcObjectBounds(ee.ArrowButtonInfo);
			// The halves are stored on the info objects; the whole bounds are returned unchanged.
			return e.Bounds;
		}
		/// <summary>
		/// True for explicit Flat or Style3D buttons, and for Default buttons under the Flat,
		/// Style3D or Skin look-and-feel styles; false in all other cases. It picks both the
		/// one-pixel overlap of the halves and the extra arrow pixel.
		/// </summary>
		private bool CheckBorderStyle(DropDownButtonObjectInfoArgs ee)
		{
			var currentStyle = ee.ViewInfo.LookAndFeel.ActiveStyle;
			var bStyle = ee.ViewInfo.OwnerControl.ButtonStyle;
			if(bStyle == BorderStyles.Default)
			{
				switch(currentStyle)
				{
					case ActiveLookAndFeelStyle.Flat:
					case ActiveLookAndFeelStyle.Style3D:
						return true;
					case ActiveLookAndFeelStyle.Skin:
						return true;
				}
			}
			else if(bStyle == BorderStyles.Flat || bStyle == BorderStyles.Style3D)
				return true;
			return false;
		}
		public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e)
		{
			if(!(e is DropDownButtonObjectInfoArgs ee && ee.ViewInfo.OwnerControl.IsSplitButtonVisible))
				return ButtonPainter.CalcObjectMinBounds(e);
			// Minimum size puts the halves side by side: the widths add and the taller height
			// wins, with the arrow at least as wide as CalcArrowButtonWidth.
			Size r = Size.Empty;
			Size bS = ButtonPainter.CalcObjectMinBounds(ee.BaseButtonInfo).Size;
			int arw = CalcArrowButtonWidth(ee);
			Size abS = ButtonPainter.CalcObjectMinBounds(ee.ArrowButtonInfo).Size;
			abS.Width = Math.Max(abS.Width, arw);
			r.Height = Math.Max(bS.Height, abS.Height);
			r.Width = bS.Width + abS.Width;
			return new Rectangle(Point.Empty, r);
		}
		public EditorButtonPainter ButtonPainter => buttonPainter;
		protected virtual void DrawDropDownButtonWithSplit(DropDownButtonObjectInfoArgs e)
		{
			// Both halves take the background appearance of the whole button before they are
			// drawn.
			e.BaseButtonInfo.BackAppearance = e.ArrowButtonInfo.BackAppearance = e.BackAppearance;
			SkinDropDownButtonPainter painter = ButtonPainter as SkinDropDownButtonPainter;
			if(painter != null)
			{
				// With a skin drop-down painter, a pressed or hot half starts a button-drawing
				// session that EndDrawButton closes after the halves and focus rectangle are
				// drawn.
				if(e.BaseButtonInfo.State.HasAnyFlag(ObjectState.Pressed, ObjectState.Hot) ||
					e.ArrowButtonInfo.State.HasAnyFlag(ObjectState.Pressed, ObjectState.Hot))
					painter.BeginDrawButton(true, false);
			}
			ButtonPainter.CalcButtonInfoCaption(e.BaseButtonInfo);
			ButtonPainter.CalcButtonInfoCaption(e.ArrowButtonInfo);
			RaiseCustomDraw(e);
			DrawFocusRectangle(e);
			if(painter != null)
				painter.EndDrawButton();
			DrawSelectedFrame(e);
		}
		/// <summary>
		/// Without a button control, the halves are drawn directly. Otherwise the control's
		/// custom-draw event gets default draw actions for the whole button, both backgrounds, and
		/// the main half's text and image, and DefaultDraw runs afterwards.
		/// </summary>
		void RaiseCustomDraw(DropDownButtonObjectInfoArgs e)
		{
			if(e.ButtonControl == null)
			{
				DefaultDrawSplitButtons(e);
				return;
			}
			ButtonCustomDrawEventArgs args = new ButtonCustomDrawEventArgs(e.Cache, this, e);
			args.SetDefaultDrawMethods(
				drawArgs => DefaultDrawSplitButtons(e),
				drawArgs =>
				{
					ButtonPainter.DrawBackground(e.BaseButtonInfo);
					ButtonPainter.DrawBackground(e.ArrowButtonInfo);
				},
				drawArgs => ButtonPainter.DrawText(e.BaseButtonInfo),
				drawArgs => ButtonPainter.DrawImage(e.BaseButtonInfo));
			e.ButtonControl.RaiseCustomDraw(args);
			args.DefaultDraw();
		}
		public override void DrawObject(ObjectInfoArgs e)
		{
			if(!(e is DropDownButtonObjectInfoArgs ee && ee.ViewInfo.OwnerControl.IsSplitButtonVisible))
				base.DrawObject(e);
			else
				DrawDropDownButtonWithSplit(ee);
		}
		protected virtual Color GetForeColor(ObjectInfoArgs e)
		{
			// A disabled state uses the system gray text color; an empty style color falls back to
			// the default appearance.
			if(e.State == ObjectState.Disabled)
				return SystemColors.GrayText;
			Color c = GetStyle(e).GetForeColor();
			if(c == Color.Empty)
				return DefaultAppearance.ForeColor;
			return c;
		}
		protected System.Drawing.Brush GetForeBrush(ObjectInfoArgs e)
		{
			return e.Cache.GetSolidBrush(GetForeColor(e));
		}
		protected virtual void DrawSelectedFrame(DropDownButtonObjectInfoArgs e)
		{
			// The frame is drawn only when the button is selected and the view info asks for an
			// owner-drawn selected frame.
			if((e.State & ObjectState.Selected) != 0 && e.ViewInfo.IsOwnerDrawnSelectedFrame)
			{
				System.Drawing.Brush b = GetForeBrush(e);
				Rectangle rect = e.Bounds;
				ButtonObjectPainter.DrawBounds(e, rect, b, b);
			}
		}
		protected override void DrawButton(ObjectInfoArgs e)
		{
			// In split mode the base single-button drawing is skipped, since the halves are drawn
			// separately.
			if(!(e is DropDownButtonObjectInfoArgs ee && ee.ViewInfo.OwnerControl.IsSplitButtonVisible))
				base.DrawButton(e);
		}
		protected override void DrawFocusRectangle(ObjectInfoArgs e)
		{
			if(!(e is DropDownButtonObjectInfoArgs ee && ee.ViewInfo.OwnerControl.IsSplitButtonVisible))
				base.DrawFocusRectangle(e);
		}
		/// <summary>
		/// Each half gets its own animation id, so the animator can track the halves apart.
		/// </summary>
		private void DefaultDrawSplitButtons(DropDownButtonObjectInfoArgs e)
		{
			DrawButton(e, e.BaseButtonInfo, -10000);
			DrawButton(e, e.ArrowButtonInfo, -10001);
		}
		protected virtual void DrawButton(DropDownButtonObjectInfoArgs ee, EditorButtonObjectInfoArgs info, int buttonId)
		{
			// While the animator draws a frame for this half, only its text is painted on top.
			if(DevExpress.Utils.Drawing.Animation.XtraAnimator.Current.DrawFrame(info.Cache, ee.ViewInfo.OwnerControl, buttonId))
				ButtonPainter.DrawTextOnly(info);
			else
				ButtonPainter.DrawObject(info);
		}
	}
}
