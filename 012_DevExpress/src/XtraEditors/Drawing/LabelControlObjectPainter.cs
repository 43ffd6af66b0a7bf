/*
 * Paints label objects from LabelInfoArgs. DrawObject fills the background, draws either the
 * image-options image or the appearance image, then the text (HTML or plain), and finally the
 * separator lines when LineVisible is set. The base painter takes line colors from system colors
 * and can add a shadow line offset by one pixel. The skin subclass resolves colors through its
 * skin provider, suppresses the shadow, and draws skin line elements unless an explicit LineColor
 * is set. GetDefaultAppearance gives the fore and back colors for enabled and disabled owners.
 */
using System.Drawing;
using System.Drawing.Text;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text;
using DevExpress.Utils.Gesture;
using DevExpress.Utils;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Drawing {
	public class LabelControlObjectPainter : StyleObjectPainter {
		public virtual Color GetLineColor(ObjectInfoArgs e) {
			LabelInfoArgs le = e as LabelInfoArgs;
			// Color.Empty means no explicit line color was set.
			if(le.LineColor == Color.Empty) return SystemColors.ControlDark;
			return le.LineColor;
		}
		public virtual Color GetLineColor2(ObjectInfoArgs e) {
			LabelInfoArgs le = e as LabelInfoArgs;
			// Color.Empty tells DrawLabelLines to skip the shadow line; when the shadow is on, the
			// result is ControlLightLight.
			if(!le.ShowLineShadow) return Color.Empty;
			if(le.Enabled) if(le.LineColor == Color.Empty) return SystemColors.ControlLightLight;
			return SystemColors.ControlLightLight;
		}
		protected virtual Point NearPoint(LabelLineOrientation lo, Point pt) {
			// Shifts one pixel across the line: for a vertical line (10,5) becomes (11,5), and for
			// a horizontal line it becomes (10,6).
			if(lo == LabelLineOrientation.Vertical) return new Point(pt.X + 1, pt.Y);
			return new Point(pt.X, pt.Y + 1);
		}
		protected virtual Point NearPoint(LabelControlViewInfo vi, Point pt) { return NearPoint(vi.OwnerControl.LineOrientation, pt); }
		protected virtual Pen GetLinePen(LabelInfoArgs le) {
			// The color goes through le.LabelPainter, so a subclass override of GetLineColor
			// decides it.
			Pen pen = new Pen(le.LabelPainter.GetLineColor(le), 0.5F);
			pen.DashStyle = le.LineStyle;
			return pen;
		}
		public virtual void DrawLabelLines(ObjectInfoArgs e) {
			LabelInfoArgs le = e as LabelInfoArgs;
			// The pen is disposed after both lines are drawn. Its color is switched to the shadow
			// color and then set back, so Line2 starts in the main color.
			using(Pen pen = GetLinePen(le)) {
				e.Paint.DrawLine(e.Graphics, pen, le.Line1[0], le.Line1[1]);
				if(le.LabelPainter.GetLineColor2(e) != Color.Empty) {
					pen.Color = le.LabelPainter.GetLineColor2(e);
					e.Paint.DrawLine(e.Graphics, pen, NearPoint(le.LineOrientation, le.Line1[0]), NearPoint(le.LineOrientation, le.Line1[1]));
					pen.Color = le.LabelPainter.GetLineColor(le);
				}
				// Line2 is drawn only for the Top and Center locations; every other location draws
				// Line1 alone.
				if(le.LineLocation == LineLocation.Top || le.LineLocation == LineLocation.Center) {
					e.Paint.DrawLine(e.Graphics, pen, le.Line2[0], le.Line2[1]);
					if(le.LabelPainter.GetLineColor2(e) != Color.Empty) {
						pen.Color = le.LabelPainter.GetLineColor2(e);
						e.Paint.DrawLine(e.Graphics, pen, NearPoint(le.LineOrientation, le.Line2[0]), NearPoint(le.LineOrientation, le.Line2[1]));
						pen.Color = le.LabelPainter.GetLineColor(le);
					}
				}
			}
		}
		protected virtual void DrawSimpleString(LabelInfoArgs le) {
			StringFormat fo = le.Appearance.GetStringFormat(le.DefaultTextOptions);
			// The format's HotkeyPrefix is overridden for this one draw and restored afterward, so
			// the object returned by GetStringFormat keeps its earlier setting.
			HotkeyPrefix hFormat = fo.HotkeyPrefix;
			PointF p = new Point(le.TextRect.X, le.TextRect.Y);
			fo.HotkeyPrefix = le.HotkeyPrefixState;
			le.PaintAppearance.DrawString(le.Cache, le.DisplayText, le.TextRect, fo);
			fo.HotkeyPrefix = hFormat;
		}
		protected virtual void DrawHtmlString(LabelInfoArgs le) {
			// A layout precomputed by the view info takes priority. Otherwise the args' StringInfo
			// is used and recalculated when its source string differs from DisplayText, keeping
			// its context, baseline alignment and hyperlink settings. The recalculated layout
			// serves this draw only and is not stored back.
			StringInfo info = null;
			if(le.ViewInfo != null)	info = le.ViewInfo.StringInfo;
			else if(le.StringInfo != null) {
				info = le.StringInfo;
				if(info.SourceString != le.DisplayText) {
					StringCalculateArgs args = new StringCalculateArgs(le.Cache, le.PaintAppearance, le.DisplayText, le.TextRect, info.Context);
					args.AllowBaselineAlignment = info.AllowBaselineAlignment;
					args.HyperlinkSettings = info.HyperlinkSettings;
					info = StringPainter.Default.Calculate(args);
				}
			}
			if(info != null) {
				// Moves the layout to TextRect before drawing.
				StringPainter.Default.UpdateLocation(info, le.TextRect, -1);
				StringPainter.Default.DrawString(le.Cache, info);
            }
		}
		public virtual void DrawLabelText(ObjectInfoArgs e) {
			LabelInfoArgs le = e as LabelInfoArgs;
			// The HTML path is taken when either the view info or the args allow HTML strings.
			if((le.ViewInfo != null && le.ViewInfo.AllowHtmlString) || le.AllowHtmlString) {
				DrawHtmlString(le);
			}
			else {
				DrawSimpleString(le);
			}
		}
		public virtual void DrawBackgroundImage(ObjectInfoArgs e) {
			LabelInfoArgs le = e as LabelInfoArgs;
			le.Appearance.DrawImage(le.Cache, le.ImageBounds, le.GetAllowGlyphSkinning(), le.DrawImageEnabled);
		}
		protected virtual void DrawBackground(LabelInfoArgs le) {
			le.Graphics.FillRectangle(le.Appearance.GetBackBrush(le.Cache, le.Bounds), le.Bounds);
		}
		public override void DrawObject(ObjectInfoArgs e) {
			LabelInfoArgs le = e as LabelInfoArgs;
			DrawBackground(le);
			// An image-options image takes precedence, so at most one of the two images is drawn.
			if(le.ViewInfo != null && le.ViewInfo.HasImageOptionsImage)
				DrawImageOptionsImage(le);
			else if(le.Appearance.HasImage)
				DrawBackgroundImage(e);
			// Text and then lines are painted after the image, each over what came before.
			DrawLabelText(e);
			if(le.LineVisible)
				DrawLabelLines(e);
		}
		protected virtual void DrawImageOptionsImage(LabelInfoArgs e) {
			// The image is fetched and drawn inside a scope created from the image options and the
			// cache's ScaleFactor; the scope is disposed when drawing ends.
			using(SafeForcedImageOptionsDpiChange.Create(e.ViewInfo.OwnerControl.ImageOptions, e.Cache.ScaleFactor)) {
				Image img = e.ViewInfo.OwnerControl.ImageOptions.GetImageByState(e.ViewInfo.LookAndFeel, e.ViewInfo.State);
				// No image for the current state means nothing is drawn, and the scope still
				// closes.
				if(img == null) return;
				if(!e.GetAllowGlyphSkinning()) {
					e.Cache.DrawImage(img, e.ImageBounds, new Rectangle(Point.Empty, img.Size), e.DrawImageEnabled);
				}
				else {
					// With glyph skinning, the image is tinted with the appearance fore color and
					// the enabled-state flag is not used.
					var attr = ImageColorizer.GetColoredAttributes(e.Appearance.ForeColor);
					e.Cache.DrawImage(img, e.ImageBounds, new Rectangle(Point.Empty, img.Size), attr);
				}
				ImageCollection.DestroyImageListImage(img);
			}
		}
		protected internal virtual AppearanceDefault GetDefaultAppearance(Control ownerControl) {
			// Enabled owners get WindowText and disabled ones get GrayText, on a transparent
			// background.
			return new AppearanceDefault(ownerControl.Enabled ? SystemColors.WindowText : SystemColors.GrayText, Color.Transparent);
		}
	}
	public class LabelControlSkinObjectPainter : LabelControlObjectPainter {
		private ISkinProvider skinProvider;
		public LabelControlSkinObjectPainter(ISkinProvider skinProvider) {
			this.skinProvider = skinProvider;
		}
		public ISkinProvider Provider { get { return skinProvider; } }
		public override Color GetLineColor(ObjectInfoArgs e) {
			LabelInfoArgs le = e as LabelInfoArgs;
			// The fallback dark color comes from the view info's GetSystemColor rather than
			// directly from SystemColors.
			return GetLineColor(e, le.ViewInfo.GetSystemColor(SystemColors.ControlDark));
		}
		public virtual Color GetLineColor(ObjectInfoArgs e, Color controlDark) {
			LabelInfoArgs le = e as LabelInfoArgs;
			if(le.LineColor == Color.Empty) return controlDark;
			return le.LineColor;
		}
		public override Color GetLineColor2(ObjectInfoArgs e) {
			// No shadow color in skin mode, so a fallback to base DrawLabelLines draws no shadow
			// line.
			return Color.Empty;
		}
		protected internal override AppearanceDefault GetDefaultAppearance(Control ownerControl) {
			SkinElement skin = CommonSkins.GetSkin(Provider)[CommonSkins.SkinLabel];
			// Falls back to the system-color defaults when the skin has no label element.
			if(skin == null) return base.GetDefaultAppearance(ownerControl);
			AppearanceDefault res = skin.GetAppearanceDefault();
			if(res.ForeColor == Color.Transparent)
				res.ForeColor = DevExpress.LookAndFeel.LookAndFeelHelper.GetTransparentForeColor(Provider, ownerControl);
			// A disabled owner's fore color is always replaced with the provider's GrayText,
			// overriding the skin color and the transparent-color substitute.
			if(!ownerControl.Enabled) {
				res.ForeColor = DevExpress.LookAndFeel.LookAndFeelHelper.GetSystemColorEx(Provider, SystemColors.GrayText);
			}
			return res;
		}
		public override void DrawLabelLines(ObjectInfoArgs e) {
			LabelInfoArgs le = e as LabelInfoArgs;
			// An explicit LineColor uses plain pen drawing. Otherwise both Line1 and Line2 are
			// drawn as skin elements, whatever the LineLocation.
			if(le.LineColor != Color.Empty) {
				base.DrawLabelLines(e);
				return;
			}
			bool isV = le.LineOrientation == LabelLineOrientation.Vertical;
			SkinElementInfo info = new SkinElementInfo(CommonSkins.GetSkin(Provider)[isV ? CommonSkins.SkinLabelLineVert : CommonSkins.SkinLabelLine], Rectangle.Empty);
			// Line thickness is the skin element's minimum size: its width for vertical lines and
			// its height for horizontal ones.
			Size size = ObjectPainter.CalcObjectMinBounds(e.Cache, SkinElementPainter.Default, info).Size;
			DrawLineHelper(e, info, le.Line1[0], le.Line1[1], isV ? size.Width : size.Height);
			DrawLineHelper(e, info, le.Line2[0], le.Line2[1], isV ? size.Width : size.Height);
		}
		private void DrawLineHelper(ObjectInfoArgs e, SkinElementInfo info, Point p1, Point p2, int height) {
			LabelInfoArgs le = e as LabelInfoArgs;
			// For example, a horizontal line from (0,10) to (100,10) with thickness 2 gives the
			// rectangle (0,10,100,2). A zero or negative span gives a width or height below 1, and
			// that line is skipped.
			Rectangle r = Rectangle.FromLTRB(p1.X, p1.Y, p2.X, p2.Y);
			if(le.LineOrientation == LabelLineOrientation.Vertical) r.Width = height;
			else r.Height = height;
			if(r.Width < 1 || r.Height < 1) return;
			// The same SkinElementInfo is reused for both lines by overwriting its Bounds.
			info.Bounds = r;
			ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, info);
		}
	}
}
