/*
 * Defines custom HTML elements that lay out and draw a message box's icon and text. Each element
 * reads the message from the painter of its root element and sets its CSS margin from that
 * message's padding. Sizes and drawing go through the message-box graphics cache; any other cache
 * falls back to base behavior. The button base shares one lazily created ObjectPainter for
 * measuring and for drawing. It maps CSS pressed, hovered and selected states to painter states.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Html.Internal;
using DevExpress.Utils.Html.Painter;
using DevExpress.Utils.Html.ViewInfo;
using System;
using System.Drawing;
namespace DevExpress.XtraEditors.Internal {
	abstract class DxMessageComponent : DxHtmlComponent {
		protected void ApplyPadding(System.Windows.Forms.Padding padding)
		{
			// Padding is converted to CSS margin order top, right, bottom, left. Left 1, top 2,
			// right 3, bottom 4 becomes "2px 3px 4px 1px".
			Element.Style.SetProperty("margin", string.Format("{0}px {1}px {2}px {3}px", padding.Top, padding.Right, padding.Bottom, padding.Left));
		}
		protected XtraMessageBoxArgs Message
		{
			// Null when the element has no root, or when the root's client is not the message-box
			// form painter.
			get { return (Element.RootElement?.Client as HtmlMessageBoxFormPainter)?.Message; }
		}
	}
	abstract class DxMessageElementBase : DxMessageComponent {
		protected abstract Size GetSize(HtmlMessageBoxFormGraphicsCache htmlCache, DxHtmlElementInfoBase elementInfo);
		protected override Size CalcContentCore(IDxHtmlGraphicsCache cache, DxHtmlElementCalculationArgs e, DxHtmlCustomElementInfo info) {
			HtmlMessageBoxFormGraphicsCache htmlCache = cache as HtmlMessageBoxFormGraphicsCache;
			if(htmlCache != null) {
				DxHtmlCustomElementInfo elementInfo = info.Element.ViewInfo;
				return GetSize(htmlCache, elementInfo);
			}
			// With any other cache type, the element keeps its preferred size.
			return info.PreferredSize;
		}
		protected virtual  ObjectState GetState(DxHtmlElementInfoBase elementInfo) {
			CssDynamicState state = elementInfo.DynamicState;
			ObjectState result = ObjectState.Normal;
			// Pressed takes precedence over Hovered, which takes precedence over Selected. An
			// element that is both pressed and hovered reports Pressed.
			if((state & CssDynamicState.Pressed) != 0)
				result = ObjectState.Pressed;
			else if((state & CssDynamicState.Hovered) != 0)
				result = ObjectState.Hot;
			else if((state & CssDynamicState.Selected) != 0)
				result = ObjectState.Selected;
			return result;
		}
	}
	abstract class DxMessageButtonBase : DxMessageElementBase {
		/// <summary>
		/// Created on first use with the cache passed at that time, then reused for all later
		/// measuring and drawing.
		/// </summary>
		ObjectPainter painter;
		protected abstract ObjectPainter CreatePainter(HtmlMessageBoxFormGraphicsCache htmlCache);
		protected  abstract ObjectInfoArgs CreateObjectInfoArgs(HtmlMessageBoxFormGraphicsCache htmlCache);
		protected override bool CustomDrawCore(IDxHtmlGraphicsCache cache, DxHtmlElementDrawArgs e) {
			HtmlMessageBoxFormGraphicsCache htmlCache = cache as HtmlMessageBoxFormGraphicsCache;
			if(htmlCache != null) {
				DxHtmlCustomElementInfo elementInfo = e.ElementInfo as DxHtmlCustomElementInfo;
				GetPainter(htmlCache).DrawObject(GetObjectInfoArgs(htmlCache, elementInfo));
				return true;
			}
			return base.CustomDrawCore(cache, e);
		}
		protected virtual  Size DefaultSize { get { return Size.Empty; } }
		protected override Size GetSize(HtmlMessageBoxFormGraphicsCache htmlCache, DxHtmlElementInfoBase elementInfo) {
			// Each dimension is the larger of the DPI-scaled default and the painter's minimum. A
			// 20x20 default at 150% becomes 30x30; against a minimum of 24x36 the result is 30x36.
			Size gizmoSize = GetPainter(htmlCache).CalcObjectMinBounds(CreateObjectInfoArgs(htmlCache)).Size;
			Size size = htmlCache.GraphicsCache.ScaleDPI.ScaleSize(DefaultSize);
			return new Size(Math.Max(size.Width, gizmoSize.Width), Math.Max(size.Height, gizmoSize.Height));
		}
		protected virtual  ObjectInfoArgs GetObjectInfoArgs(HtmlMessageBoxFormGraphicsCache htmlCache, DxHtmlElementInfoBase elementInfo) {
			ObjectInfoArgs args = CreateObjectInfoArgs(htmlCache);
			// Fresh args are built for each draw, with bounds and state taken from the element's
			// current layout.
			args.Bounds = elementInfo.GetAbsoluteBounds();
			args.State = GetState(elementInfo);
			return args;
		}
		protected ObjectPainter GetPainter(HtmlMessageBoxFormGraphicsCache htmlCache) {
			return painter ?? (painter = CreatePainter(htmlCache));
		}
	}
	class DxMessageIcon : DxMessageElementBase {
		public  static string Tag = "dx-message-icon";
		public static void Register() {
			DxHtmlDocument.Define<DxMessageIcon>(DxMessageIcon.Tag);
		}
		public override void ConnectedCallback() {
			base.ConnectedCallback();
			// Padding is applied only when the message actually has an image, so an icon-less box
			// gets no icon margin.
			if(Message != null && Message.ImageOptions.HasImage) {
				ApplyPadding(Message.GetIconPadding());
			}
		}
		protected override bool CustomDrawCore(IDxHtmlGraphicsCache cache, DxHtmlElementDrawArgs e) {
			HtmlMessageBoxFormGraphicsCache htmlCache = cache as HtmlMessageBoxFormGraphicsCache;
			if(htmlCache != null) {
				DxHtmlCustomElementInfo elementInfo = e.ElementInfo as DxHtmlCustomElementInfo;
				htmlCache.DrawImage(htmlCache.FormPainter.Message.ImageOptions.GetImage((ISkinProvider)htmlCache.LookAndFeel, ObjectState.Normal), elementInfo.GetAbsoluteBounds());
				return true;
			}
			return base.CustomDrawCore(cache, e);
		}
		protected override Size GetSize(HtmlMessageBoxFormGraphicsCache htmlCache, DxHtmlElementInfoBase elementInfo) {
			if(htmlCache == null) return Size.Empty;
			Image image;
			// The forced DPI change lasts only for the using block, so the image is fetched at the
			// cache's horizontal scale factor.
			using(SafeForcedImageOptionsDpiChange.Create(htmlCache.FormPainter.Message.ImageOptions, ((GraphicsCacheDxHtmlWrapper)htmlCache).GraphicsCache.ScaleDPI.ScaleFactorHorz)) {
				image = htmlCache.FormPainter.Message.ImageOptions.GetImage((ISkinProvider)htmlCache.LookAndFeel, ObjectState.Normal);
			}
			// With no image the icon occupies no space.
			if(image == null) return Size.Empty;
			return image.Size;
		}
	}
	class DxMessageText : DxMessageElementBase {
		public static string Tag = "dx-message-text";
		public static void Register() {
			DxHtmlDocument.Define<DxMessageText>(DxMessageText.Tag);
		}
		public override void ConnectedCallback() {
			base.ConnectedCallback();
			if(Message != null) {
				ApplyPadding(Message.GetTextPadding());
			}
		}
		protected override bool CustomDrawCore(IDxHtmlGraphicsCache cache, DxHtmlElementDrawArgs e) {
			HtmlMessageBoxFormGraphicsCache htmlCache = cache as HtmlMessageBoxFormGraphicsCache;
			if(htmlCache != null) {
				DxHtmlCustomElementInfo elementInfo = e.ElementInfo as DxHtmlCustomElementInfo;
				htmlCache.FormPainter.Message.Appearance.DrawString(htmlCache.GraphicsCache, htmlCache.FormPainter.Message.Text, elementInfo.GetAbsoluteBounds());
				return true;
			}
			return base.CustomDrawCore(cache, e);
		}
		protected override Size GetSize(HtmlMessageBoxFormGraphicsCache htmlCache, DxHtmlElementInfoBase elementInfo) {
			// Measures the message text with its appearance. The cache is not null-checked here;
			// the base class calls this only with a non-null cache.
			return htmlCache.FormPainter.Message.Appearance.CalcTextSize(htmlCache.GraphicsCache, htmlCache.FormPainter.Message.Text, 0).ToSize();
		}
	}
}
