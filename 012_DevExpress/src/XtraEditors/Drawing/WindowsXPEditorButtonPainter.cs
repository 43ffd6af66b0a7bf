/*
 * Draws editor buttons through a themed button painter chosen once in the constructor, while
 * keeping the editor's own layout rules. One info-args object is reused for every call:
 * UpdateButtonInfo copies the editor button's kind, state, bounds, side and cache into it, so it
 * has to run before each delegated size, color or draw call.
 */
using System;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.Drawing {
	public class WindowsXPEditorButtonPainter : EditorButtonPainter {
		XPAdvButtonInfoArgs infoArgs;
		public WindowsXPEditorButtonPainter() : base(null) {
			// The base gets null, and the themed painter is set here by the virtual factory.
			fButtonPainter = CreateButtonPainter();
			infoArgs = CreateInfoArgs();
		}
		protected virtual ObjectPainter CreateButtonPainter() {
			if(DevExpress.Utils.Drawing.Helpers.NativeVista.IsWindows2012Server) {
				return new Windows2012ServerButtonPainter();
			}
			else {
				return new XPAdvButtonPainter();
			}
		}
		protected virtual XPAdvButtonInfoArgs CreateInfoArgs() {
			return new XPAdvButtonInfoArgs(XtraEditors.Controls.ButtonPredefines.Glyph);
		}
		public XPAdvButtonPainter ButtonPainter { get { return base.ButtonPainter as XPAdvButtonPainter; } }
		protected override void UpdateButtonInfo(ObjectInfoArgs e) {
			EditorButtonObjectInfoArgs info = e as EditorButtonObjectInfoArgs;
			infoArgs.Button = info.Button.Kind;
			infoArgs.State = info.State;
			infoArgs.Bounds = info.Bounds;
			infoArgs.IsLeftButton = info.Button.IsLeft;
			infoArgs.Cache = info.Cache;
		}
		protected override System.Drawing.Rectangle CalcMinBestSize(ObjectInfoArgs e) {
			System.Drawing.Size sz = new System.Drawing.Size(10, 8);
			System.Drawing.Rectangle rect;
			System.Drawing.Rectangle saveBounds = e.Bounds;
			// Measures as if the client area were 10x8, then restores the caller's bounds so e is
			// left unchanged.
			e.Bounds = new System.Drawing.Rectangle(System.Drawing.Point.Empty, sz);
			UpdateButtonInfo(e);
			rect = base.CalcBoundsByClientRectangle(e);
			e.Bounds = saveBounds;
			return rect;
		}
		protected internal override System.Drawing.Color GetForeColor(EditorButtonObjectInfoArgs e) {
			UpdateButtonInfo(e);
			// A customized fore color wins; only the default ControlText is replaced by the
			// theme's text color.
			if(e.Appearance.ForeColor != System.Drawing.SystemColors.ControlText) return base.GetForeColor(e);
			return ButtonPainter.GetForeColor(InfoArgs);
		}
		protected override ObjectInfoArgs GetButtonInfoArgs(ObjectInfoArgs e) {
			return InfoArgs;
		}
		protected virtual XPAdvButtonInfoArgs InfoArgs { get { return infoArgs; } }
		public override System.Drawing.Rectangle CalcObjectBounds(ObjectInfoArgs e) {
			return e.Bounds;
		}
		public override System.Drawing.Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
			EditorButtonObjectInfoArgs info = e as EditorButtonObjectInfoArgs;
			UpdateButtonInfo(e);
			if(!ButtonPainter.IsCustomContentButton(this.InfoArgs)) {
				var res = ButtonPainter.CalcObjectMinBounds(this.InfoArgs);
				// An explicit button width can only widen the theme's minimum, never shrink it.
				if(info.Button.Width > 0) {
					var calcWidth = base.CalcObjectMinBounds(e).Width;
					res.Width = Math.Max(res.Width, calcWidth);
				}
				return res;
			}
			return base.CalcObjectMinBounds(e);
		}
		public override void DrawObject(ObjectInfoArgs e) {
			EditorButtonObjectInfoArgs info = e as EditorButtonObjectInfoArgs;
			// The background is filled first so the themed button paints over it.
			if(info.FillBackground)
				e.Cache.Paint.FillRectangle(e.Graphics, info.BackAppearance.GetBackBrush(e.Cache), info.Bounds);
			base.DrawObject(e);
		}
		protected override void DrawContent(ObjectInfoArgs e) {
			// Content from the base is drawn only for custom-content buttons.
			if(!ButtonPainter.IsCustomContentButton(this.InfoArgs))
				return;
			base.DrawContent(e);
		}
	}
}
