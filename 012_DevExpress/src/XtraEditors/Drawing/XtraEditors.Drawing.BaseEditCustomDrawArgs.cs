#nullable enable

using System;
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text.Internal;
using DevExpress.Utils.Html;

namespace DevExpress.XtraEditors.Drawing {
	public abstract class BaseEditCustomDrawArgs : EventArgs {
		readonly GraphicsCache? cache;
		bool isDefaultDrawInProgressCore;

		Action<BaseEditCustomDrawArgs>? defaultDraw;

		protected BaseEditCustomDrawArgs(GraphicsCache? cache) {
			this.cache = cache;
		}
		/// <summary>
		/// Gets a DevExpress GraphicsCache instance used to paint objects.
		/// </summary>
		public GraphicsCache? Cache { get { return cache; } }

		/// <summary>
		/// Gets a System.Drawing.Graphics class for painting.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public Graphics? Graphics { get { return Cache?.Graphics; } }

		/// <summary>
		/// Gets whether the default drawing call is executing.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public bool IsDefaultDrawInProgress { get { return isDefaultDrawInProgressCore; } }

		/// <summary>
		/// Runs the default painting at most once. Handled is set before the delegate is called, so
		/// a repeated call, or a call after a handler set Handled, does nothing. Without a delegate
		/// from SetDefaultDraw it does nothing.
		/// </summary>
		public void DefaultDraw() {
			if(defaultDraw != null && !Handled) {
				Handled = true;
				isDefaultDrawInProgressCore = true;
				defaultDraw(this);
				isDefaultDrawInProgressCore = false;
			}
		}

		/// <summary>
		/// Gets or sets whether a default drawing method is executed. 
		/// </summary>
		public bool Handled { get; set; }

		protected internal void SetDefaultDraw(Action<BaseEditCustomDrawArgs> defaultDraw) {
			this.defaultDraw = defaultDraw;
		}

		public void DrawHtml(HtmlTemplate? template, Action<DxHtmlPainterArgs>? setupArgs = null) => DrawHtml(template, null, setupArgs);

		public void DrawHtml(HtmlTemplate? template, DxHtmlPainterContext? context, Action<DxHtmlPainterArgs>? setupArgs = null) {
			// setupArgs runs after the base arguments are built, so it can change any value they
			// hold, including Cache.
			var args = ToHtmlPainterArgs();
			setupArgs?.Invoke(args);
			DxHtmlPainter.Default.Draw(template, args, context);
		}

		protected virtual DxHtmlPainterArgs ToHtmlPainterArgs() {
			var result = new DxHtmlPainterArgs();
			result.Cache = Cache;
			return result;
		}
	}
}
