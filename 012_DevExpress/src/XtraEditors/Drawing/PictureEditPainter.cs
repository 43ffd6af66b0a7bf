/*
 * Paints a picture editor. It draws the background (a skin element in advanced mode, or a DirectX
 * background behind a translucent back color followed by the base fill), then the image, the
 * scroll corner square, the caption and the context buttons. DrawImage shows a text when there is
 * no image; otherwise it draws the current image and, during a value-change animation, cross-fades
 * from the previous one. DrawImageCore chooses between thumbnail, metafile, SVG and bitmap paths
 * and applies disabled, opacity and custom color matrices. Around the drawing it raises the owner
 * PictureEdit's before and after events and restores the clip and interpolation mode.
 */
namespace DevExpress.XtraEditors.Drawing {
	using System;
	using System.Drawing;
	using System.Windows.Forms;
	using System.Drawing.Drawing2D;
	using DevExpress.Utils.Drawing;
	using DevExpress.Utils;
	using DevExpress.XtraEditors.ViewInfo;
	using DevExpress.Utils.Extensions;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.LookAndFeel;
	using DevExpress.Skins;
	using DevExpress.Utils.DirectXPaint;
	using DevExpress.XtraEditors.Svg;
	using DevExpress.Utils.Svg;
	using DevExpress.Utils.Design;
    using System.Drawing.Imaging;
    using DevExpress.Utils.Drawing.Animation;

	public class PictureEditPainter : BaseEditPainter {
		/// <summary>
		/// Upper limit on either side of a rasterized SVG when a mask is active; larger sizes are
		/// scaled down keeping their proportions.
		/// </summary>
		const int MaxSvgImageSize = 1536;
		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			base.DrawContent(info);
			DrawSkinInplaceBackground(info);
			DrawImage(info);
			DrawScrollSquareRectangle(info);
			DrawCaption(info);
			DrawContextButtons(info);
		}
		protected override void DrawParentBackground(BaseEditViewInfo vi, GraphicsCache cache) {
			DrawParentBackground(vi, cache, vi.Bounds);
		}
		protected override void DrawBackgroundCore(ControlGraphicsInfoArgs info) {
			if(DrawAdvancedModeBackground(info))
				return;
			PictureEditViewInfo vi = (PictureEditViewInfo)info.ViewInfo;
			// An alpha below 255 means the back color is translucent. The DirectX provider then
			// paints the control background first, so the base fill that follows is blended over
			// it.
			if(vi.PaintAppearance.BackColor.A != 255 && vi.LookAndFeel != null) {
				Control obj = vi.OwnerControl;
				IDirectXClient client = obj as IDirectXClient;
				if(client != null && client.DirectXProvider.Enabled)
					client.DirectXProvider.DrawControlBackground(obj, vi.ClientRect, vi.LookAndFeel);
			}
			base.DrawBackgroundCore(info);
		}
		/// <summary>
		/// Returns true only when it has painted the skin background. In that case the base
		/// background is skipped, and DrawBorder also skips the border.
		/// </summary>
		protected virtual bool DrawAdvancedModeBackground(ControlGraphicsInfoArgs info) {
			PictureEditViewInfo vi = (PictureEditViewInfo)info.ViewInfo;
			if(!vi.GetDrawSkinBackground()) return false;
			SkinElement elem = vi.GetBackgroundSkinElement();
			if(elem == null) return false;
			Color transparentBackColor = LookAndFeelHelper.GetTransparentBackColor(vi.LookAndFeel, vi.OwnerEdit);
			info.Cache.FillRectangle(transparentBackColor, info.Bounds);
			SkinElementInfo skinInfo = new SkinElementInfo(elem, info.Bounds);
			ObjectState state = vi.State;
			skinInfo.State = state;
			// Disabled takes precedence over Selected, and Selected over Pressed. Selected picks
			// 4, or 6 for grid in-place editors, so Selected|Pressed outside a grid gives 4.
			skinInfo.ImageIndex =
				(state & ObjectState.Disabled) != 0 ? 3 :
				(state & ObjectState.Selected) != 0 ? (vi.InplaceType != InplaceType.Grid ? 4 : 6) :
				(state & ObjectState.Pressed) != 0 ? 2 :
				0;
			ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, skinInfo);
			return true;
		}
		protected override void DrawBorder(ControlGraphicsInfoArgs info) {
			PictureEditViewInfo vi = (PictureEditViewInfo)info.ViewInfo;
			if(vi.GetDrawSkinBackground()) return;
			base.DrawBorder(info);
		}
		protected virtual void DrawCaption(ControlGraphicsInfoArgs info) {
			PictureEditViewInfo vi = (PictureEditViewInfo)info.ViewInfo;
			// The caption info is built on demand; if it is still null, nothing is drawn.
			vi.EnsureCaptionInfo();
			if(vi.CaptionInfo == null) return;
			ObjectPainter.DrawObject(info.Cache, vi.CaptionPainter, vi.CaptionInfo);
		}
		void DrawContextButtons(ControlGraphicsInfoArgs info) {
			PictureEditViewInfo vi = (PictureEditViewInfo)info.ViewInfo;
			new ContextItemCollectionPainter().Draw(new ContextItemCollectionInfoArgs(vi.ContextButtonsViewInfo,
				info.Cache, info.Bounds));
		}
		protected virtual bool ShouldDrawThumbnailImage(ImageLoadInfo imageInfo) {
			return imageInfo != null && imageInfo.IsLoaded && imageInfo.RenderImageInfo != null;
		}
		protected virtual void DrawImage(ControlGraphicsInfoArgs info) {
			PictureEditViewInfo vi = info.ViewInfo as PictureEditViewInfo;
			Size imageSize = Size.Empty;
			// Any exception from GetImageSize is ignored and leaves Size.Empty, which leads to the
			// empty-text branch unless the image is created from an SVG image.
			try {
				imageSize = vi.GetImageSize();
			}
			catch { }
			if(!vi.ShouldCreateImageFromSvgImage && (vi.GetImageInternal() == null || imageSize.IsEmpty)) {
				// Text priority: a non-empty Item.NullText, then EmptyImageText, then the
				// localized DataEmpty string.
				string str = vi.EmptyImageText == null ? Localizer.Active.GetLocalizedString(StringId.DataEmpty) : vi.EmptyImageText;
				if(vi.Item.NullText != null && vi.Item.NullText.Length > 0) str = vi.Item.NullText;
				vi.PaintAppearance.DrawString(info.Cache, str, vi.ClientRect, vi.PaintAppearance.GetStringFormat(vi.DefaultTextOptions));
				return;
			}
			RectangleF screen = vi.PictureScreenBounds;
			RectangleF source = vi.GetActualPictureSourceBounds();
			var image = vi.GetActualImage();
			var suppressAnimation = false;
			PictureEditGraphicsInfoArgs infoEx = info as PictureEditGraphicsInfoArgs;
			if(infoEx != null) suppressAnimation = infoEx.SuppressAnimation;
			// Progress is capped at 1. The previous image is drawn at opacity 1 - progress and the
			// new image at progress; for example, a Value of 0.3 gives 0.7 and 0.3. With no
			// animation, or when it is suppressed, progress is 1 and the previous image is
			// skipped.
			FloatAnimationInfo floatAnimation = suppressAnimation ? null : vi.GetValueChangeAnimation() as FloatAnimationInfo;
			var progress = floatAnimation == null ? 1f : Math.Min(1f, floatAnimation.Value);
			if(floatAnimation != null && vi.PrevImage != null) {
				DrawImageCore(info, vi, vi.PrevPictureScreenBounds, vi.PrevPictureSourceBounds, vi.PrevImage, true, 1 - progress);
			}
			DrawImageCore(info, vi, screen, source, image, false, progress);
		}
		void DrawImageCore(ControlGraphicsInfoArgs info, PictureEditViewInfo vi, RectangleF screen, RectangleF source, Image image, bool prevImage, float opacity) {
			bool disable = !vi.ShouldDrawImageDisabled;
			var prevInterpolationMode = info.Cache.InterpolationMode;
			try {
				info.Cache.InterpolationMode = vi.Item.PictureInterpolationMode;
				Rectangle controlBounds = vi.ContentRect;
				Size imageSize = vi.GetImageSize();
				// Shifts the image by half a pixel when the source is narrower or shorter than the
				// content and the parities differ. For example, a 101-wide image in 200-wide
				// content moves X by -0.5.
				if (source.Width < controlBounds.Width && imageSize.Width % 2 != controlBounds.Width % 2)
					screen.X -= 0.5f;
				if (source.Height < controlBounds.Height && imageSize.Height % 2 != controlBounds.Height % 2)
					screen.Y -= 0.5f;
				Rectangle clipBounds = controlBounds;
				// Narrows the clip to the graphics' current clip, so drawing stays inside both.
				if(vi.UseIntersectingClipping) {
					Rectangle cache = info.Cache.ClipInfo.GetClipBounds().ToRectangle();
					clipBounds.Intersect(cache);
				}
				GraphicsClipState clipState = info.Cache.ClipInfo.SaveAndSetClip(clipBounds);
				ColorMatrix imageColorMatrix = null;
				// The BeforeDraw event can supply a custom color matrix. AfterDraw runs in
				// finally, before the clip is restored, even after the thumbnail early return.
				BeforeDraw(info, vi, screen, source, out imageColorMatrix);
				try {
					if(ShouldDrawThumbnailImage(vi.ImageInfo)) {
						Color imageBack = vi.ImageInfo.BackColor;
						ImageLoaderPaintHelper.DrawRenderImage(info.Cache, vi.ImageInfo, ToRectangle(screen), imageBack, !vi.ShouldDrawImageDisabled);
						return;
					}
					if(vi.ShouldDrawImageDisabled) {
						if(image is Metafile)
							PictureEditImagePaintHelper.DrawImage(info.Cache, vi, image, ScaleRect(screen, source, imageSize), prevImage);
						else if (vi.SvgBitmap != null) 
							DrawSvgImage(info, vi, screen, source, ImageColorizer.GetDisabledImageColorMatrix(1f), prevImage);
						else
							PictureEditImagePaintHelper.DrawImage(info.Cache, vi, image, ToRectangle(screen), source, ImageColorizer.GetDisabledImageColorMatrix(1f), prevImage);
					}
					else {
						if(image is Metafile)
							PictureEditImagePaintHelper.DrawImage(info.Cache, vi, image, ScaleRect(screen, source, imageSize), prevImage);
						else if (vi.SvgBitmap != null) {
							DrawSvgImage(info, vi, screen, source, null, prevImage);
						}
						else {
							// At zoom 1 the image is drawn into integer bounds: the stored bounds
							// for the previous image, or GetPictureScreenBounds for the current
							// one. Full opacity with no custom matrix draws plainly; otherwise the
							// opacity matrix and the custom matrix are combined.
							if(vi.Item.ZoomFactorCore == 1) {
								Rectangle rectRent = prevImage ? ToRectangle(screen) : GetPictureScreenBounds(vi, source.Size);
								if(opacity == 1 && imageColorMatrix == null) {
									PictureEditImagePaintHelper.DrawImage(info.Cache, vi, image, rectRent, ToRectangle(source), prevImage);
								} else {
									ColorMatrix opacityColorMatrix = ImageColorizer.GetOpacityColorMatrix(opacity);
									PictureEditImagePaintHelper.DrawImage(info.Cache, vi, image, rectRent, source, MultiplyMatrices(opacityColorMatrix, imageColorMatrix), prevImage);
								}
							}
							else {
								if(opacity == 1 && imageColorMatrix == null) {
									PictureEditImagePaintHelper.DrawImage(info.Cache, vi, image, screen, source, prevImage);
								} else {
									ColorMatrix opacityColorMatrix = ImageColorizer.GetOpacityColorMatrix(opacity);
									PictureEditImagePaintHelper.DrawImage(info.Cache, vi, image, ToRectangle(screen), source, MultiplyMatrices(opacityColorMatrix, imageColorMatrix), prevImage);
								}

							}
						}
					}
				} finally {
					AfterDraw(info, vi);
					info.Cache.ClipInfo.RestoreClipRelease(clipState);
				}
			} finally {
				info.Cache.InterpolationMode = prevInterpolationMode;
			}
			}
		/// <summary>
		/// If exactly one matrix is null, the other is returned, and two nulls give null. Otherwise
		/// both 5x5 matrices are copied into jagged arrays and multiplied in the order cm1, cm2.
		/// </summary>
		ColorMatrix MultiplyMatrices(ColorMatrix cm1, ColorMatrix cm2) {
			if(cm1 != null && cm2 == null) return cm1;
			if(cm2 != null && cm1 == null) return cm2;
			if(cm1 == cm2 && cm1 == null) return null;
			float[][] m1Data = new float[][] {
				new float[] { cm1.Matrix00,cm1.Matrix01,cm1.Matrix02,cm1.Matrix03,cm1.Matrix04 },
				new float[] { cm1.Matrix10,cm1.Matrix11,cm1.Matrix12,cm1.Matrix13,cm1.Matrix14 },
				new float[] { cm1.Matrix20,cm1.Matrix21,cm1.Matrix22,cm1.Matrix23,cm1.Matrix24 },
				new float[] { cm1.Matrix30,cm1.Matrix31,cm1.Matrix32,cm1.Matrix33,cm1.Matrix34 },
				new float[] { cm1.Matrix40,cm1.Matrix41,cm1.Matrix42,cm1.Matrix43,cm1.Matrix44 },
			};
			float[][] m2Data = new float[][] {
				new float[] { cm2.Matrix00,cm2.Matrix01,cm2.Matrix02,cm2.Matrix03,cm2.Matrix04 },
				new float[] { cm2.Matrix10,cm2.Matrix11,cm2.Matrix12,cm2.Matrix13,cm2.Matrix14 },
				new float[] { cm2.Matrix20,cm2.Matrix21,cm2.Matrix22,cm2.Matrix23,cm2.Matrix24 },
				new float[] { cm2.Matrix30,cm2.Matrix31,cm2.Matrix32,cm2.Matrix33,cm2.Matrix34 },
				new float[] { cm2.Matrix40,cm2.Matrix41,cm2.Matrix42,cm2.Matrix43,cm2.Matrix44 },
			};
			float[][] resultData = ImageColorizer.MultiplyMatrices(m1Data, m2Data);
			return new ColorMatrix(resultData);
		}
		/// <summary>
		/// The color matrix stays null when the owner control is not a PictureEdit, so no event is
		/// raised.
		/// </summary>
		void BeforeDraw(ControlGraphicsInfoArgs info, PictureEditViewInfo vi, RectangleF screen, RectangleF source, out ColorMatrix colorMatrix) {
			colorMatrix = null;
			PictureEdit ctrl = vi.OwnerControl as PictureEdit;
			if(ctrl != null) {
				BeforeContentDrawEventArgs ea = new BeforeContentDrawEventArgs(info, vi, screen, source);
				ctrl.RaiseBeforeDraw(ea);
				colorMatrix = ea.CustomColorMatrix;
			}
		}
		void AfterDraw(ControlGraphicsInfoArgs info, PictureEditViewInfo vi) {
			PictureEdit ctrl = vi.OwnerControl as PictureEdit;
			if(ctrl != null) {
				ctrl.RaiseAfterDraw(new AfterContentDrawEventArgs(info, vi));
			}
		}
		/// <summary>
		/// Expands the screen rectangle to where the whole image would land when source maps onto
		/// screen. For example, screen (10,10,200,100), source (50,0,100,100) and a 200x100 image
		/// give scales 2 and 1 and the result (-90,10,400,100).
		/// </summary>
		RectangleF ScaleRect(RectangleF screen, RectangleF source, Size imageSize) {
			float scaleWidth = screen.Width / source.Width;
			float scaleHeight = screen.Height / source.Height;
			float left = screen.X - source.X * scaleWidth;
			float top = screen.Y - source.Y * scaleHeight;
			float width = screen.Right + (imageSize.Width - source.Right) * scaleWidth - left;
			float height = screen.Bottom + (imageSize.Height - source.Bottom) * scaleHeight - top;
			RectangleF result = new RectangleF(left, top, width, height);
			return result;
		}
		void DrawSvgImage(ControlGraphicsInfoArgs info, PictureEditViewInfo vi, RectangleF screen, RectangleF source, ColorMatrix matrix, bool prevImage) {
			RectangleF bounds = ScaleRect(screen, source, vi.SvgImageSize);
			// Rounds the scaled bounds to the nearest whole pixel size.
			Size svgImageSize = new Size((int)(bounds.Width + 0.5f), (int)(bounds.Height + 0.5f));
			bool usingColorMatrix = vi.Item.OptionsMask.MaskType != PictureEditMaskType.None;
			// Without DirectX and without a mask, the SVG is rendered as vectors directly to the
			// Graphics.
			if(!info.Cache.UseDirectXPaint && !usingColorMatrix) {
				DrawSvgImageToGraphics(info.Cache.Graphics, vi, bounds, svgImageSize);
				return;
			}
			if(usingColorMatrix) {
				// Divides both sides by the larger overshoot factor; for example, 3072x1536 uses a
				// factor of 2 and becomes 1536x768.
				if(svgImageSize.Width > MaxSvgImageSize || svgImageSize.Height > MaxSvgImageSize) {
					float scaleFactor = Math.Max(svgImageSize.Width / (float)MaxSvgImageSize, svgImageSize.Height / (float)MaxSvgImageSize);
					svgImageSize.Width = (int)(svgImageSize.Width / scaleFactor);
					svgImageSize.Height = (int)(svgImageSize.Height / scaleFactor);
				}
				Image img = vi.GetRenderedSvgImage(svgImageSize);
				Rectangle srcRect = new Rectangle(Point.Empty, svgImageSize);
				if(matrix != null)
					PictureEditImagePaintHelper.DrawImage(info.Cache, vi, img, Rectangle.Round(bounds), srcRect, matrix, prevImage);
				else PictureEditImagePaintHelper.DrawImage(info.Cache, vi, img, bounds, srcRect, prevImage);
			}
			else {
				var graphicsWrapper = new GraphicsCacheSvgWrapper(info.Cache);
				object state = graphicsWrapper.Save();
				try {
					// The scale comes from the height ratio alone. The translation is applied
					// before rendering and undone afterwards, and the saved wrapper state is
					// restored in finally.
					var ratio = svgImageSize.Height / vi.SvgBitmap.SvgImage.Height;
					info.Cache.TranslateTransform(bounds.X, bounds.Y, MatrixOrder.Prepend);
					vi.SvgBitmap.RenderToSvgGraphics(graphicsWrapper, vi.GetSvgPalette(), ratio);
					info.Cache.TranslateTransform(-bounds.X, -bounds.Y, MatrixOrder.Prepend);
				}
				finally {
					graphicsWrapper.Restore(state);
					graphicsWrapper.Dispose();
				}
			}
		}
		/// <summary>
		/// Does nothing for zero or negative sizes. It renders at the larger of the two axis ratios
		/// and shrinks the other axis by their quotient. For example, ratios 2 and 1 give an x
		/// scale of 2 and a y scale of 1. The original transform is restored in finally.
		/// </summary>
		void DrawSvgImageToGraphics(Graphics g, PictureEditViewInfo vi, RectangleF bounds, Size svgImageSize) {
			if(svgImageSize.Width <= 0 || svgImageSize.Height <= 0)
				return;
			Matrix initialTransform = g.Transform;
			g.TranslateTransform(bounds.X, bounds.Y);
			var differenceX = svgImageSize.Width / vi.SvgBitmap.SvgImage.Width;
			var differenceY = svgImageSize.Height / vi.SvgBitmap.SvgImage.Height;
			if(differenceX > differenceY)
				g.ScaleTransform(1f, (float)(differenceY / differenceX));
			else if(differenceX < differenceY)
				g.ScaleTransform((float)(differenceX / differenceY), 1f);
			try {
				// A disabled editor renders with the look-and-feel palette for the Disabled state.
				var palette = vi.ShouldDrawImageDisabled ? SvgPaletteHelper.GetSvgPalette(vi.LookAndFeel, ObjectState.Disabled) : vi.GetSvgPalette();
				vi.SvgBitmap.RenderToGraphics(g, palette, Math.Max(differenceX, differenceY), DefaultBoolean.True);
			}
			finally {
				g.Transform = initialTransform;
			}
		}
		/// <summary>
		/// Uses PictureScreenBounds when there is no image info or the image has loaded; otherwise
		/// it uses the loading-image bounds for the given size, with width and height truncated to
		/// integers.
		/// </summary>
		protected Rectangle GetPictureScreenBounds(PictureEditViewInfo vi, SizeF size) {
			if(vi.ImageInfo == null || vi.ImageInfo.IsLoaded)
				return ToRectangle(vi.PictureScreenBounds);
			return vi.CalcLoadingImageBounds(new Size((int)size.Width, (int)size.Height));
		}
		/// <summary>
		/// Truncates each value toward zero, for example 10.7 becomes 10 and -0.5 becomes 0.
		/// </summary>
		Rectangle ToRectangle(RectangleF rect) {
			return new Rectangle((int)rect.X, (int)rect.Y, (int)rect.Width, (int)rect.Height);
		}
		/// <summary>
		/// Returns early when the focus rectangle is not allowed or empty. With DrawFocusRect set,
		/// it draws a standard focus rectangle inset by 1 px. Otherwise, unless the editor uses the
		/// parent background or fills content, it outlines the focus rectangle 1 px wide with the
		/// back brush.
		/// </summary>
		protected override void DrawFocusRect(ControlGraphicsInfoArgs info) {
			BaseEditViewInfo vi = info.ViewInfo as BaseEditViewInfo;
			if(!vi.AllowDrawFocusRect || vi.FocusRect.IsEmpty) return;
			Brush brush = vi.PaintAppearance.GetBackBrush(info.Cache);
			Rectangle focusRect = vi.FocusRect;
			if(vi.DrawFocusRect) {
				focusRect.Inflate(-1, -1);
				info.Cache.DrawFocusRectangle(focusRect, info.ViewInfo.PaintAppearance.ForeColor, Color.Empty);
				return;
			}
			if(vi.Item.UseParentBackground || (vi.AllowDrawContent && vi.FillBackground)) return;
			DrawRectangle(info, brush, focusRect, 1);
		}
		/// <summary>
		/// Fills the corner square with the paint appearance, only when that square is non-empty.
		/// </summary>
		public virtual void DrawScrollSquareRectangle(ControlGraphicsInfoArgs info) {
			PictureEditViewInfo vi = info.ViewInfo as PictureEditViewInfo;
			if(vi.ScrollSquareRectangle.IsEmpty)
				return;
			info.ViewInfo.PaintAppearance.FillRectangle(info.Cache, vi.ScrollSquareRectangle);
		}
	}
	/// <summary>
	/// Graphics args carrying SuppressAnimation, which DrawImage reads to skip the value-change
	/// cross-fade.
	/// </summary>
	class PictureEditGraphicsInfoArgs : ControlGraphicsInfoArgs {
		public PictureEditGraphicsInfoArgs(BaseControlViewInfo viewInfo, GraphicsCache cache, Rectangle bounds)
			: base(viewInfo, cache, bounds) { }
		public new PictureEditViewInfo ViewInfo {
			get { return (PictureEditViewInfo)base.ViewInfo; }
		}
		public bool SuppressAnimation { get; set; }
	}
}
