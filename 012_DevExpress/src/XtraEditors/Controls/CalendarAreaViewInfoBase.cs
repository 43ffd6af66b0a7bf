/*
 * Lays out one area of a calendar control and animates its buttons when their hover or press state
 * changes. CalcBestSize stores its result in Size, and CalcViewInfo then sets Bounds and
 * ContentBounds, so subclasses that read Size while computing content bounds need CalcBestSize to
 * run first. CheckButtonState turns a hit test into a button state and calls OnButtonStateChanged
 * when the state differs. That method either repaints the button at once or renders a before frame
 * and an after frame through CalendarAnimationFramePainter. The frames are handed to XtraAnimator
 * as GDI bitmaps or, under DirectX painting, as render bitmaps.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Paint;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.XtraEditors.Calendar;
using DevExpress.Utils.Drawing.Animation;
using System.Windows.Forms;
using DevExpress.Utils.Extensions;

namespace DevExpress.XtraEditors.Controls {
	public class CalendarAreaViewInfoBase {
		CalendarViewInfoBase viewInfo;
		public CalendarAreaViewInfoBase(CalendarViewInfoBase viewInfo) {
			this.viewInfo = viewInfo;
		}
		protected internal virtual void ResetAnimation() {
		}
		protected internal virtual void UpdateContentAnimationParams() {
		}
		protected internal virtual void UpdateVisualInfo() {
		}
		protected internal virtual void Clear() {			
		}
		public CalendarControlBase Calendar { get { return ViewInfo.Calendar; } }
		/// <summary>
		/// Copies only the paint-style appearance that matches the current state into the button's
		/// matching slot. For example, Hot fills AppearanceHovered and Pressed fills
		/// AppearancePressed; any other state, Normal included, fills the plain Appearance.
		/// </summary>
		protected internal void UpdateButtonAppearance(EditorButtonObjectInfoArgs button) {
			if(button.State == ObjectState.Hot) {
				button.Button.AppearanceHovered.Assign(ViewInfo.PaintStyle.HighlightButtonAppearance);
			}
			else if(button.State == ObjectState.Pressed) {
				button.Button.AppearancePressed.Assign(ViewInfo.PaintStyle.PressedButtonAppearance);
			}
			else {
				button.Button.Appearance.Assign(ViewInfo.PaintStyle.ButtonAppearance);
			}
			button.UpdateButtonAppearance();
		}
		/// <summary>
		/// Refreshes the appearance even when the state did not change, so changes to the paint
		/// style are picked up on every hit test. OnButtonStateChanged receives the old and new
		/// states only when they differ.
		/// </summary>
		protected virtual void CheckButtonState(CalendarHitInfoType calendarHitTest, EditorButtonObjectInfoArgs button) {
			ObjectState oldState = button.State;
			button.State = ViewInfo.CalcObjectState(calendarHitTest, button);
			UpdateButtonAppearance(button);
			if(oldState != button.State) {
				OnButtonStateChanged(button, oldState, button.State);
			}
		}
		/// <summary>
		/// Unlike the editor-button overload, this one never touches appearances, because a
		/// navigation button is drawn only from its State.
		/// </summary>
		protected virtual void CheckButtonState(CalendarHitInfoType calendarHitTest, CalendarNavigationButtonViewInfo button) {
			ObjectState oldState = button.State;
			button.State = ViewInfo.CalcObjectState(calendarHitTest, button);
			if(oldState != button.State) {
				OnButtonStateChanged(button, oldState, button.State);
			}
		}
		/// <summary>
		/// Without animation, Update after Invalidate forces the repaint to happen now rather than
		/// on a later paint message. With animation, button.State is set to prevState and then to
		/// newState so that the two frames show the old and new look. The button is left in
		/// newState on every path.
		/// </summary>
		protected virtual void OnButtonStateChanged(CalendarNavigationButtonViewInfo button, ObjectState prevState, ObjectState newState) {
		   if(!ViewInfo.AllowAnimation) {
				button.State = newState;
				Calendar.Invalidate(button.Bounds);
				Calendar.Update();
				return;
			}
			CalendarControlInfoArgs info = new CalendarControlInfoArgs(ViewInfo, ViewInfo.GInfo.Cache, button.Bounds);
			// The navigation button is wrapped in fresh info args for each frame, so every render
			// reads the button's State at that moment.
			CalendarAnimationFramePainter painter = new CalendarAnimationFramePainter(info, ViewInfo.PaintStyle.NavigationButtonPainter, new CalendarNavigationButtonInfoArgs(ViewInfo.GInfo.Cache, button));
			painter.AllowDrawBackground = true;
			DevExpress.Utils.DPI.ScaleHelper geometry = ViewInfo.GInfo.Cache?.ScaleDPI;
			// Any animation already running for this button is removed first, so a quick hover
			// followed by a press does not stack two animations on the same bounds.
			if(XtraAnimator.Current.Get(Calendar, button) != null) XtraAnimator.Current.Animations.Remove(Calendar, button);
			if(Calendar.UseDirectXPaintCore) {
				button.State = prevState;
				var img1 = XtraAnimator.Current.CreateRenderBitmap(Calendar, painter, new CalendarNavigationButtonInfoArgs(ViewInfo.GInfo.Cache, button), button.Bounds, true, geometry);
				button.State = newState;
				var img2 = XtraAnimator.Current.CreateRenderBitmap(Calendar, painter, new CalendarNavigationButtonInfoArgs(ViewInfo.GInfo.Cache, button), button.Bounds, true, geometry);
				XtraAnimator.Current.AddAnimation(new RenderBitmapAnimationInfo(this.ViewInfo.Calendar, button, img1, img2, button.Bounds, CalendarViewInfoBase.StateChangeAnimationLength) {
					RunThread = this.ViewInfo.Calendar.UseDirectXPaintCore
				});
				return;
			}
			// GDI path, which builds plain Bitmaps in the same old-then-new order as the DirectX
			// branch above.
			button.State = prevState;
			Bitmap img3 = XtraAnimator.Current.CreateBitmap(painter, new CalendarNavigationButtonInfoArgs(ViewInfo.GInfo.Cache, button), button.Bounds, true, geometry);
			button.State = newState;
			Bitmap img4 = XtraAnimator.Current.CreateBitmap(painter, new CalendarNavigationButtonInfoArgs(ViewInfo.GInfo.Cache, button), button.Bounds, true, geometry);
			XtraAnimator.Current.AddAnimation(new BitmapAnimationInfo(this.ViewInfo.Calendar, button, img3, img4, button.Bounds, CalendarViewInfoBase.StateChangeAnimationLength) {
				RunThread = this.ViewInfo.Calendar.UseDirectXPaintCore
			});
		}
		/// <summary>
		/// Same flow as the navigation-button overload, except that the editor button's own info
		/// args are passed straight to the painter and to the frame renders.
		/// </summary>
		protected virtual void OnButtonStateChanged(EditorButtonObjectInfoArgs button, ObjectState prevState, ObjectState newState) {
			if(!ViewInfo.AllowAnimation) {
				button.State = newState;
				Calendar.Invalidate(button.Bounds);
				Calendar.Update();
				return;
			}
			CalendarControlInfoArgs info = new CalendarControlInfoArgs(ViewInfo, ViewInfo.GInfo.Cache, button.Bounds);
			CalendarAnimationFramePainter painter = new CalendarAnimationFramePainter(info, ViewInfo.PaintStyle.ButtonPainter, button);
			painter.AllowDrawBackground = true;
			DevExpress.Utils.DPI.ScaleHelper geometry = ViewInfo.GInfo.Cache?.ScaleDPI;
			if(XtraAnimator.Current.Get(Calendar, button) != null) XtraAnimator.Current.Animations.Remove(Calendar, button);
			if(Calendar.UseDirectXPaintCore) {
				button.State = prevState;
				DevExpress.Utils.DirectXPaint.RenderBitmap img1 = XtraAnimator.Current.CreateRenderBitmap(Calendar, painter, button, button.Bounds, true, geometry);
				button.State = newState;
				DevExpress.Utils.DirectXPaint.RenderBitmap img2 = XtraAnimator.Current.CreateRenderBitmap(Calendar, painter, button, button.Bounds, true, geometry);
				XtraAnimator.Current.AddAnimation(new RenderBitmapAnimationInfo(this.ViewInfo.Calendar, button, img1, img2, button.Bounds, CalendarViewInfoBase.StateChangeAnimationLength) {
					RunThread = this.ViewInfo.Calendar.UseDirectXPaintCore
				});
				return;
			}
			button.State = prevState;
			Bitmap img3 = XtraAnimator.Current.CreateBitmap(painter, button, button.Bounds, true, geometry);
			button.State = newState;
			Bitmap img4 = XtraAnimator.Current.CreateBitmap(painter, button, button.Bounds, true, geometry);
			XtraAnimator.Current.AddAnimation(new BitmapAnimationInfo(this.ViewInfo.Calendar, button, img3, img4, button.Bounds, CalendarViewInfoBase.StateChangeAnimationLength) {
				RunThread = this.ViewInfo.Calendar.UseDirectXPaintCore
			});
		}
		public CalendarViewInfoBase ViewInfo {
			get { return viewInfo; } 
		}
		protected internal virtual bool UpdateVisualInfo(CalendarHitInfo info) { return false; }
		/// <summary>
		/// Stores the measured size in Size as well as returning it, because later layout steps
		/// read Size.
		/// </summary>
		public Size CalcBestSize() {
			Size = CalcBestSizeCore();
			return Size;
		}
		protected virtual Size CalcBestSizeCore() { return Size.Empty; }
		/// <summary>
		/// Bounds must be set before CalcContentBounds runs, because overrides may read other state
		/// while computing the inner rectangle.
		/// </summary>
		public virtual void CalcViewInfo(Rectangle bounds) {
			Bounds = bounds;
			ContentBounds = CalcContentBounds(Bounds);
		}
		protected virtual Rectangle CalcContentBounds(Rectangle bounds) { return bounds; }
		protected virtual Size CalcSizeFromContentSize(Size contentSize) { return contentSize; }
		public Size Size { get; protected set; }
		public Rectangle Bounds { get; private set; }
		public Rectangle ContentBounds { get; private set; }
		public virtual void UpdateContent() {
		}
		/// <summary>
		/// Removes only the first '&amp;'. For example, "&amp;Today" becomes "Today",
		/// "A&amp;&amp;B" becomes "A&amp;B", and a trailing "Ab&amp;" becomes "Ab".
		/// </summary>
		protected internal virtual string FormatString(string str) {
			if(!str.Contains("&")) return str;
			int index = str.IndexOf('&');
			string res = str.Substring(0, index);
			if(index != str.Length - 1)
				res += str.Substring(index + 1);
			return res;			
		}
		/// <summary>
		/// Reports false when no calendar is attached, instead of throwing.
		/// </summary>
		protected bool ReadOnly { get { return Calendar != null ? Calendar.ReadOnly : false; } }
		public virtual void CalcHitInfo(CalendarHitInfo hitInfo) {
		}
	}
	/// <summary>
	/// Wraps another painter so that an animation frame can include the calendar background behind
	/// the object. DrawObject points both info args at the frame's cache. It paints the background
	/// over the object's bounds only when AllowDrawBackground is set and DirectComposition is off,
	/// and then delegates to the wrapped painter.
	/// </summary>
	public class CalendarAnimationFramePainter : ObjectPainter {
		public CalendarAnimationFramePainter(CalendarControlInfoArgs info, ObjectPainter objectPainter, ObjectInfoArgs objectInfoArgs) {
			CalendarInfo = info;
			ObjectPainter = objectPainter;
			ObjectInfoArgs = objectInfoArgs;
		}
		public override void DrawObject(ObjectInfoArgs e) {
			CalendarInfo.Cache = e.Cache;
			if (!CalendarInfo.ViewInfo.Calendar.DirectCompositionEnabled && AllowDrawBackground){
				CalendarInfo.ViewInfo.PaintStyle.CalendarPainter.DrawBackground(CalendarInfo, ObjectInfoArgs.Bounds);
			}
			ObjectInfoArgs.Cache = e.Cache;
			ObjectPainter.DrawObject(ObjectInfoArgs);
		}
		public CalendarControlInfoArgs CalendarInfo { get; private set; }
		public ObjectPainter ObjectPainter { get; private set; }
		public ObjectInfoArgs ObjectInfoArgs { get; private set; }
		public bool AllowDrawBackground { get; set; }
	}
}
