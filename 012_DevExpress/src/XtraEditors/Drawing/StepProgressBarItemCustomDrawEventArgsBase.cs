/*
 * Adds item access and HTML template drawing to the step progress bar's item-level custom-draw
 * arguments. DrawHtml builds painter args holding the cache, lets the subclass fill bounds,
 * appearance, images and look-and-feel, and then applies the caller's setupArgs, so the caller's
 * settings win.
 */
using DevExpress.Utils.Html;
using System;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Drawing {
	public abstract class StepProgressBarItemCustomDrawEventArgsBase : StepProgressBarCustomDrawEventArgsBase {
		ViewInfo.StepProgressBarItemViewInfo itemInfo;
		public StepProgressBarItemCustomDrawEventArgsBase(GraphicsCache cache, ViewInfo.StepProgressBarItemViewInfo info) : base(cache) {
			itemInfo = info;
		}
		protected ViewInfo.StepProgressBarItemViewInfo ItemInfo { get { return itemInfo; } }
		public StepProgressBarItem Item {
			get { return itemInfo.Item; }
		}
		public void DrawHtml(HtmlTemplate template, Action<DxHtmlPainterArgs> setupArgs = null) {
			DrawHtml(template, null, setupArgs);
		}
		/// <summary>
		/// Drawing HTML does not set Handled; a handler must set it to keep the default drawing
		/// from also running.
		/// </summary>
		public void DrawHtml(HtmlTemplate template, DxHtmlPainterContext context, Action<DxHtmlPainterArgs> setupArgs = null) {
			var args = ToHtmlPainterArgs();
			if(setupArgs != null) setupArgs(args);
			DxHtmlPainter.Default.Draw(template, args, context);
		}
		DxHtmlPainterArgs ToHtmlPainterArgs() {
			DxHtmlPainterArgs args = new DxHtmlPainterArgs();
			args.Cache = Cache;
			InitHtmlPaintArgs(args);
			return args;
		}
		protected abstract void InitHtmlPaintArgs(DxHtmlPainterArgs args);
	}
}
