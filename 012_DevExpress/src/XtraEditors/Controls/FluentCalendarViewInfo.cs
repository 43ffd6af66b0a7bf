/*
 * Fluent-style calendar layout that plugs Fluent headers, footers, calendar objects, navigation
 * buttons and paint styles into the base layout. It also replaces several sizing rules. The
 * navigation button size is the larger of a Left and a Right probe button, month text is measured
 * with a year placeholder, cells get fixed paddings and margins, and a scroll step is one row
 * long. During an in-out switch, the current view fades and moves out in the first half of the
 * progress and the next view fades in during the second half. Under direct composition no border
 * is drawn.
 */
using System;
using System.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.Skins;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Drawing;
using DevExpress.Utils;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Drawing;
namespace DevExpress.XtraEditors.Controls {
	public class FluentCalendarViewInfo : CalendarViewInfo{
		public FluentCalendarViewInfo(CalendarControlBase owner) : base(owner) { }
		protected override Size CalcNavigationButtonSize() {
			// Probe buttons are created with no area and given this layout as CalendarInfo before
			// being measured.
			CalendarNavigationButtonViewInfo viLeft = CreateNavigationButton(null, CalendarNavigationButtonPredefines.Left);
			viLeft.CalendarInfo = this;
			Size sz1 = viLeft.CalcBestSize();
			// The probes are built with the Left and Right kinds, so the returned size fits both
			// buttons.
			CalendarNavigationButtonViewInfo viRight = CreateNavigationButton(null, CalendarNavigationButtonPredefines.Right);
			viRight.CalendarInfo = this;
			Size sz2 = viRight.CalcBestSize();
			// Takes the larger value in each dimension: 20×16 and 18×18 give 20×18.
			return new Size(Math.Max(sz2.Width, sz1.Width), Math.Max(sz2.Height, sz1.Height));
		}
		protected override CalendarHeaderViewInfoBase CreateHeaderInfo() {
			return new FluentCalendarHeaderViewInfo(this);
		}
		protected override CalendarFooterViewInfoBase CreateFooterInfo() {
			return new FluentCalendarFooterViewInfo(this);
		}
		protected override Size CalcMonthTextSize() {
			Size c = Size.Empty;
			foreach(string s in Calendar.DateFormat.MonthNames) {
				// Each month name, cased by CaseMonthNames, is measured with " 0000" appended so
				// the width fits a name followed by a four-digit year; the widest and tallest
				// results are kept.
				Size sz = PaintStyle.HeaderAppearance.CalcTextSize(GInfo.Cache, GetTextCase(s, Calendar.CaseMonthNames) + " 0000", 0).ToSize();
				c.Width = Math.Max(sz.Width, c.Width);
				c.Height = Math.Max(sz.Height, c.Height);
			}
			return c;
		}
		protected internal override void UpdateSkinNavigationButton(CalendarNavigationButtonViewInfo vi) {
			// Only skinned styles set a background. Left gets the up arrow and Right the down
			// arrow, and every other case is left untouched.
			if(PaintStyle.IsSkinned) {
				if(vi.Kind == CalendarNavigationButtonPredefines.Left) {
						vi.BackgroundElement = EditorsSkins.GetSkin(PaintStyle.SkinProvider)[EditorsSkins.SkinFluentCalendarUpArrow];
					return;
				}
				if(vi.Kind == CalendarNavigationButtonPredefines.Right) {
						vi.BackgroundElement = EditorsSkins.GetSkin(PaintStyle.SkinProvider)[EditorsSkins.SkinFluentCalendarDownArrow];
				}
			}
		}
		protected internal override SkinPaddingEdges GetCellMargins() {
			// One unit, scaled through ScaleInteger, on every side of a cell.
			int pad = ScaleInteger(1);
			return new SkinPaddingEdges(pad);
		}
		protected override SkinElement GetButtonElement() {
			// Falls back from the active skin to the default skin, and then to the base element if
			// neither has a cell element.
			SkinElement res = EditorsSkins.GetSkin(LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinFluentCalendarCell];
			if(res == null) res = EditorsSkins.GetSkin(DefaultSkinProvider.Default)[EditorsSkins.SkinFluentCalendarCell];
			if(res == null) return base.GetButtonElement();
			return res;
		}
		protected override void LayoutHeader() {
			// Stretches the header across the calendars' client area, keeping its Y and height,
			// before the base lays it out.
			HeaderBounds = new Rectangle(CalendarsClientBounds.X, HeaderBounds.Y, CalendarsClientBounds.Width, HeaderBounds.Height);
			base.LayoutHeader();
		}
		protected override CalendarObjectViewInfo CreateCalendar(int index) {
			return new FluentCalendarObjectViewInfo(Calendar) { ShowHeader = ShowCalendarHeader(index), View = Calendar.View };
		}
		protected internal override CalendarNavigationButtonViewInfo CreateNavigationButton(CalendarAreaViewInfoBase viewInfo, CalendarNavigationButtonPredefines kind) {
			FluentCalendarNavigationButtonViewInfo res = new FluentCalendarNavigationButtonViewInfo(viewInfo) { Kind = kind };
			UpdateSkinNavigationButton(res);
			return res;
		}
		protected internal override SkinPaddingEdges GetCellPaddingCore() {
			// Fixed paddings of 12, 6, 12 and 6, each passed through ScaleInteger.
			return new SkinPaddingEdges(ScaleInteger(12), ScaleInteger(6), ScaleInteger(12), ScaleInteger(6));
		}
		protected internal override int GetScrollAnimationLength() {
			// One scroll animation step moves exactly one row.
			return GetRowHeight();
		}
		protected override CalendarPaintStyle CreatePaintStyle() {
			if(LookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Skin) return new FluentPaintStyleSkin(this);
			return new FluentPaintStyle(this);
		}
		protected override void UpdateContentAnimationParams() {
			// Any other switch uses the base animation, and the next view keeps the current
			// opacity.
			if(SwitchType != SwitchStateType.SwitchInOut) {
				base.UpdateContentAnimationParams();
				NextOpacity = Opacity;
				return;
			}
			// At progress 0.25, out1 is 0.5 and in2 is 0, giving opacity 0.5 and next opacity 0.
			// At 0.75, out1 is 1 and in2 is 0.5, giving opacity 0 and next opacity 0.5.
			float out1Progress = Math.Min(1.0f, AnimatedContentProgress / 0.5f);
			float in2Progress = Math.Max(0.0f, (AnimatedContentProgress - 0.5f) / 0.5f);
			Opacity = 1 - out1Progress;
			NextOpacity = in2Progress;
			CurrStateBounds = GetCurrentRectangle(BeginStateBounds, EndStateBounds, out1Progress);
			NextStateCurrBounds = GetCurrentRectangle(NextStateBeginBounds, NextStateEndBounds, in2Progress);
			// The header recomputes its own animation state after the bounds are set.
			if(Header != null) Header.UpdateContentAnimationParams();
		}
		protected override BorderPainter GetBorderPainterCore() {
			// With direct composition an empty painter is used, so no border is drawn.
			if(Calendar != null && Calendar.UseDirectComposition)
				return new EmptyBorderPainter();
			return base.GetBorderPainterCore();
		}
	}
}
