/*
 * Renders a drawing callback into a new Bitmap of the requested size. The base path draws with
 * GDI+, either straight onto the bitmap or through a BufferedGraphics off-screen buffer that is
 * then copied onto it. The WIC subclass first tries a DirectX painter from its provider and uses
 * the base path only when none is available. IsDisposed lets callers tell whether the resource
 * behind a creator is gone.
 */
using DevExpress.Utils;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.DPI;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
namespace DevExpress.XtraEditors {
	public class TileControlBitmapCreator {
		public virtual Bitmap Create(Size sz, Point offset, Action<GraphicsCache> render, bool useAdvancedTextRendering, ScaleHelper scaleDPI = null) {
			Bitmap bmp = new Bitmap(sz.Width, sz.Height);
			using(Graphics gimage = Graphics.FromImage(bmp)) {
				if(useAdvancedTextRendering)
					DoRenderBuffered(render, bmp.Size, gimage, scaleDPI);
				else
					DoRenderNoBuffered(render, gimage, scaleDPI);
			}
			return bmp;
		}
		void DoRenderBuffered(Action<GraphicsCache> render, Size size, Graphics gimage, ScaleHelper scaleDPI) {
			BufferedGraphicsContext bufcontext = BufferedGraphicsManager.Current;
			using(BufferedGraphics bufgrfx = bufcontext.Allocate(gimage, new Rectangle(Point.Empty, size))) {
				using(GraphicsCache cache = new GraphicsCache(bufgrfx.Graphics, scaleDPI)) {
					render(cache);
					// Render copies the off-screen buffer onto the bitmap's Graphics, so it must
					// run before the buffer is disposed or the bitmap stays blank.
					bufgrfx.Render();
				}
			}
		}
		void DoRenderNoBuffered(Action<GraphicsCache> render, Graphics gimage, ScaleHelper scaleDPI) {
			using(GraphicsCache cache = new GraphicsCache(gimage, scaleDPI)) {
				render(cache);
			}
		}
		/// <summary>
		/// The base creator holds no provider, so it never reports itself disposed.
		/// </summary>
		protected internal virtual bool IsDisposed => false;
	}
	public class TileControlWICBitmapCreator : TileControlBitmapCreator {
		DirectXProvider provider;
		public TileControlWICBitmapCreator(DirectXProvider provider) {
			this.provider = provider;
		}
		public override Bitmap Create(Size sz, Point offset, Action<GraphicsCache> render, bool useAdvancedTextRendering, ScaleHelper scaleDPI) {
			// DirectXPaint is read only after CheckDirectXPaint has run. When it is still null,
			// drawing falls back to the GDI+ base path.
			provider.CheckDirectXPaint();
			if(provider.DirectXPaint != null) {
				return provider.DirectXPaint.DrawToBitmap(sz, offset, cache => render(cache), scaleDPI);
			}
			// The scale helper is forwarded on the fallback path, so the base renders with the
			// same scaleDPI.
			return base.Create(sz, offset, cache => render(cache), useAdvancedTextRendering, scaleDPI);
		}
		/// <summary>
		/// Disposal state follows the provider, so a creator becomes unusable once its provider is
		/// disposed.
		/// </summary>
		protected internal override bool IsDisposed { get { return provider.IsDisposed; } }
	}
}
