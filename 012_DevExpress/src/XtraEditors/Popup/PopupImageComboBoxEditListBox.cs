/*
 * Provides the popup list for an image combo box that draws an image beside each item's text. The
 * form swaps in PopupImageComboBoxEditListBox, which creates its own view info and painter. The
 * view info builds an ImageItemInfo for each item and keeps the item's image index only when the
 * image list contains it. It splits the item bounds into image and text rectangles from padding,
 * skin indents, glyph alignment and right-to-left. The painter draws the base item and then the
 * image, and the item painters draw text in the precomputed text rectangle. LargeImages is used
 * when set, otherwise SmallImages.
 */
namespace DevExpress.XtraEditors.Popup {
	using System;
	using System.ComponentModel;
	using System.Windows.Forms;
	using System.Drawing;
	using DevExpress.Utils;
	using DevExpress.Utils.Drawing;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.XtraEditors.Repository;
	using DevExpress.XtraEditors.ViewInfo;
	using ImageItemInfo = DevExpress.XtraEditors.ViewInfo.ImageListBoxViewInfo.ImageItemInfo;
	using DevExpress.Skins;
	using DevExpress.XtraEditors.Drawing;
	using DevExpress.Utils.Svg;
	using DevExpress.Utils.Design;

	public class PopupImageComboBoxEditListBoxForm : PopupListBoxForm {
		public PopupImageComboBoxEditListBoxForm(ComboBoxEdit ownerEdit) : base(ownerEdit) { }
		protected override PopupListBox CreateListBox() {
			return new PopupImageComboBoxEditListBox(this);
		}
	}

	[ToolboxItem(false)]
	public class PopupImageComboBoxEditListBox : PopupListBox {
		/// <summary>
		/// Unscaled gap between glyph and text; every use passes it through ScaleInteger, and being
		/// static it is shared by all instances.
		/// </summary>
		internal static int TextGlyphIndent = 4;
		public PopupImageComboBoxEditListBox(PopupListBoxForm ownerForm) : base(ownerForm) { 
			// Raises the item height to at least the image height plus vertical padding, as
			// computed by CalcItemMinHeight.
			this.ItemHeight = Math.Max(this.ViewInfo.CalcItemMinHeight(), this.ItemHeight);
		}
		[Browsable(false)]
		public new ImageComboBoxEdit OwnerEdit { get { return base.OwnerEdit as ImageComboBoxEdit; } }
		[DXCategory("Properties")]
		public new RepositoryItemImageComboBox Properties { get { return base.Properties as RepositoryItemImageComboBox; } }
		[DXCategory("Appearance")]
		public virtual object Images {
			get {
				return Properties.LargeImages != null ? Properties.LargeImages : Properties.SmallImages; 
			}
		}
		[DXCategory("Appearance")]
		public SvgImageColorizationMode SvgImageColorizationMode => Properties?.SvgImageColorizationMode ?? SvgImageColorizationMode.Default;
		protected override BaseStyleControlViewInfo CreateViewInfo() {
			return new PopupImageComboBoxEditListBoxViewInfo(this);
		}
		protected internal new PopupImageComboBoxEditListBoxViewInfo ViewInfo { get { return base.ViewInfo as PopupImageComboBoxEditListBoxViewInfo; } }
		/// <summary>
		/// For example, a base width of 80, images 16 wide, no skin element and 100% scale give 80
		/// + 16 + 4 = 100. With no images the 4-pixel indent is still added. With a skin element,
		/// the indent becomes p.Left plus both skin check-mark indents.
		/// </summary>
		public override int CalcItemWidth(GraphicsInfo gInfo, object item) {
			int width = base.CalcItemWidth(gInfo, item);
			Padding p = this.Padding;
			if(p == Padding.Empty) {
				p = ViewInfo.ListBoxItemPainter.GetItemPadding(ViewInfo.ListBoxItemInfoArgs); 
			}
			int textGlyphIndent = ViewInfo.ScaleInteger(TextGlyphIndent);
			int imagesWidth = ImageCollection.GetImageListSize(Images, gInfo.Cache?.ScaleFactor).Width;
			if(imagesWidth != 0) {
				width += imagesWidth;
				SkinElement backgroundElement = ViewInfo.GetBackgroundSkinElement();
				if(backgroundElement != null) {
					int checkMarkIndent = ViewInfo.GetImageSkinIndent(backgroundElement, 0);
					int textIndent = p.Left + ViewInfo.GetImageSkinToTextIndent(backgroundElement, textGlyphIndent);
					textGlyphIndent = textIndent + checkMarkIndent;
				} 
			}
			return width + textGlyphIndent;
		}
		protected override BaseControlPainter CreatePainter() {
			return new PopupImageListBoxPainter();
		}
		[DXCategory("Behavior")]
		public virtual HorzAlignment GlyphAlignment {
			// Any value other than Far, including Center, maps to Near.
			get { return Properties.GlyphAlignment == HorzAlignment.Far ? HorzAlignment.Far : HorzAlignment.Near; }
		}
	}

	public class PopupImageListBoxItemPainter : ComboBoxItemPainter {
		/// <summary>
		/// Returns the text rectangle computed by CalcItemRects unchanged, so text is not laid out
		/// again over the image area.
		/// </summary>
		protected override Rectangle CalcItemTextRectangle(ListBoxItemObjectInfoArgs e) {
			return e.TextRect;
		}
	}
	public class PopupImageListBoxSkinItemPainter : ComboBoxSkinItemPainter {
		protected override Rectangle CalcItemTextRectangle(ListBoxItemObjectInfoArgs e) {
			return e.TextRect;
		}
	}
	public class PopupImageListBoxPainter : BaseListBoxPainter {
		/// <summary>
		/// The base item, including background and text, is drawn first, and the image is painted
		/// on top afterwards.
		/// </summary>
		protected override void DrawItemCore(ControlGraphicsInfoArgs gInfo, ViewInfo.BaseListBoxViewInfo.ItemInfo itemInfo, ListBoxDrawItemEventArgs e) {
			PopupImageComboBoxEditListBoxViewInfo viewInfo = gInfo.ViewInfo as PopupImageComboBoxEditListBoxViewInfo;
			ImageItemInfo item = itemInfo as ImageItemInfo;
			base.DrawItemCore(gInfo, itemInfo, e);
			if(AllowDrawItemImage(viewInfo, item)) {
				DrawItemImageCore(gInfo, viewInfo, item);
			}
		}
		/// <summary>
		/// Requires an ImageItemInfo with a non-empty ImageRect and a non-negative ImageIndex;
		/// anything else skips the image.
		/// </summary>
		protected virtual bool AllowDrawItemImage(PopupImageComboBoxEditListBoxViewInfo viewInfo, ImageItemInfo item) {
			if(item != null) {
				if(!item.ImageRect.IsEmpty) {
					return item.ImageIndex > -1;
				}
			}
			return false;
		}
		protected virtual void DrawItemImageCore(GraphicsInfoArgs ginfo, PopupImageComboBoxEditListBoxViewInfo viewInfo, ImageItemInfo item) {
			object images = viewInfo.OwnerControl.Images;
			SvgImageColorizationMode svgImageColorizationMode = viewInfo.OwnerControl.SvgImageColorizationMode;
			ISvgPaletteProvider svgPalette = null;
			// A palette is built only when the image at this index is SVG; other images are drawn
			// with a null palette.
			if(ImageCollection.IsSvgImageExists(images, item.ImageIndex)) {
				svgPalette = viewInfo.ListBoxItemPainter.GetSvgPalette(viewInfo, item.GetItemObjectState());
				svgPalette = SvgPaletteHelper.EnsureColorizationMode(svgPalette, svgImageColorizationMode);
			}
			ginfo.Cache.Paint.DrawImage(ginfo.Cache, images, item.ImageIndex, item.ImageRect, null, svgPalette);
		}
	}

	public class PopupImageComboBoxEditListBoxViewInfo : PopupListBoxViewInfo {
		public PopupImageComboBoxEditListBoxViewInfo(PopupImageComboBoxEditListBox owner) : base(owner) { }
		protected internal new PopupImageComboBoxEditListBox OwnerControl { get { return base.OwnerControl as PopupImageComboBoxEditListBox; } }
		/// <summary>
		/// For example, 16-pixel-high images with 4 pixels of vertical padding make the minimum
		/// height at least 20.
		/// </summary>
		protected internal override int CalcItemMinHeight() {
			int res = base.CalcItemMinHeight();
			if(OwnerControl.Images != null) {
				res = Math.Max(ImageCollection.GetImageListSize(OwnerControl.Images, GInfo.Cache?.ScaleFactor).Height + this.ListBoxItemPainter.GetVertPadding(this.ListBoxItemInfoArgs), res);
			}
			return res;
		}
		protected override BaseListBoxViewInfo.ItemInfo CreateItemInfo(Rectangle bounds, object item, string text, int index) {
			ImageItemInfo res = CreateImageInfoInstance(bounds, item, text, index);
			ImageComboBoxItem ii = OwnerControl.GetItem(index) as ImageComboBoxItem;
			// The item's index is kept only if the image list has that index; otherwise ImageIndex
			// keeps its initial value.
			if(ii != null && ImageCollection.IsImageListImageExists(OwnerControl.Images, ii.ImageIndex)) {
				res.ImageIndex = ii.ImageIndex;
			}
			CalcItemRects(bounds, res);
			return res;
		}
		protected virtual ImageItemInfo CreateImageInfoInstance(Rectangle bounds, object item, string text, int index) {
			return new ImageItemInfo(OwnerControl, bounds, item, text, index);
		}
		/// <summary>
		/// Example: bounds (0,0,200,20), no control padding, painter padding of 2 on each side, a
		/// 16x16 image, no skin element, Near alignment and left-to-right. The text starts as
		/// (2,1,196,18) and the image lands at (2,2). The text then shifts to X=22 and narrows to
		/// 176 pixels. With Far alignment the image moves to X=182 and the text stays at X=2 with
		/// width 176.
		/// </summary>
		void CalcItemRects(Rectangle bounds, ImageItemInfo itemInfo) {
			Padding p = OwnerControl.Padding;
			Rectangle textRect = Rectangle.Empty; 
			if(p == Padding.Empty) {
				p = this.ListBoxItemPainter.GetItemPadding(this.ListBoxItemInfoArgs);
				textRect = new Rectangle(
					bounds.X + p.Left,
					bounds.Y + 1,
					bounds.Width - p.Horizontal, 
					bounds.Height - 2);
			} else {
				textRect = ApplyPadding(bounds, p); 
			}
			Rectangle imageRect = Rectangle.Empty; 
			Size imageSize = ImageCollection.GetImageListSize(OwnerControl.Images, OwnerControl.ScaleDPI?.ScaleFactorHorz);
			if(!imageSize.IsEmpty) {
				imageRect.Size = imageSize;
				imageRect.Y = textRect.Y + (textRect.Height - imageRect.Size.Height) / 2;  
				int textGlyphIndent = ScaleInteger(PopupImageComboBoxEditListBox.TextGlyphIndent);
				bool rtl = OwnerControl.ViewInfo.RightToLeft;
				SkinElement backgroundElement = GetBackgroundSkinElement();
				if(backgroundElement != null) {
					int checkMarkIndent = GetImageSkinIndent(backgroundElement, 0);
					int textIndent = p.Left + GetImageSkinToTextIndent(backgroundElement, textGlyphIndent);
					textGlyphIndent = textIndent + checkMarkIndent;
					imageRect.X = bounds.X + checkMarkIndent; 
					// Near in left-to-right and Far in right-to-left both put the image on the
					// left.
					if((OwnerControl.GlyphAlignment == HorzAlignment.Near && !rtl) || (OwnerControl.GlyphAlignment == HorzAlignment.Far && rtl)) {
						textRect.X = bounds.X + (imageRect.Size.Width + textGlyphIndent);
					} else {
						imageRect.X = textRect.Right - imageRect.Size.Width;
					}
				} else {
					imageRect.X = textRect.X;
					if((OwnerControl.GlyphAlignment == HorzAlignment.Near && !rtl) || (OwnerControl.GlyphAlignment == HorzAlignment.Far && rtl)) {
						textRect.X = textRect.X + (imageRect.Size.Width + textGlyphIndent);
					} else {
						imageRect.X = textRect.Right - imageRect.Size.Width;
					}
				}
				textRect.Width -= (imageRect.Size.Width + textGlyphIndent); 
			}
			itemInfo.ImageRect = imageRect;
			itemInfo.TextRect = textRect;
		}
		/// <summary>
		/// With a null element the default is returned; otherwise the skin property is used and the
		/// default is ignored.
		/// </summary>
		internal int GetImageSkinIndent(SkinElement element, int defaultIndent) {
			if(element == null) return defaultIndent;
			return element.Properties.GetInteger(CommonSkins.OptListBoxCheckMarkIndent);
		}
		internal int GetImageSkinToTextIndent(SkinElement element, int defaultIndent) {
			if(element == null) return defaultIndent;
			return element.Properties.GetInteger(CommonSkins.OptListBoxCheckMarkToTextIndent);
		}
		Rectangle ApplyPadding(Rectangle bounds, Padding p) {
			bounds.X += p.Left;
			bounds.Y += p.Top;
			bounds.Width -= p.Horizontal;
			bounds.Height -= p.Vertical;
			return bounds;
		}
		/// <summary>
		/// Skinned highlighting selects the skin item painter; both painters use the precomputed
		/// text rectangle.
		/// </summary>
		protected override BaseListBoxItemPainter CreateItemPainter() {
			if(IsSkinnedHighlightingEnabled)
				return new PopupImageListBoxSkinItemPainter();
			return new PopupImageListBoxItemPainter();
		}
	}
}
