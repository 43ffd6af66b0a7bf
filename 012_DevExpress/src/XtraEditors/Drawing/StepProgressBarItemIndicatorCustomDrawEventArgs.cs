/*
 * Event arguments for custom drawing an item's indicator. The constructor captures the indicator
 * image, its bounds and the indicator bounds. Each action the painter registers is kept for its
 * own DefaultDraw* method and also added to the shared list that DefaultDraw runs, so a handler
 * can paint selected parts itself.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.ViewInfo;
using System.Drawing;
using System.Windows.Forms;
using ViewInfo = DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Drawing {
	public class StepProgressBarItemIndicatorCustomDrawEventArgs : StepProgressBarItemCustomDrawEventArgsBase {
		public StepProgressBarItemIndicatorCustomDrawEventArgs(GraphicsCache cache, ViewInfo.StepProgressBarItemViewInfo itemInfo)
			: base(cache, itemInfo) {
			// The image reference and the two rectangles are captured once, at construction.
			this.image = itemInfo.GetIndicatorImage();
			this.imageBounds = itemInfo.GetIndicatorImageBounds();
			this.indicatorBounds = itemInfo.IndicatorBounds;
		}
		/// <summary>
		/// Each call is a no-op when its action was never registered. None of them reads or sets
		/// Handled, so the painter's later DefaultDraw still runs every action unless the handler
		/// sets Handled.
		/// </summary>
		public void DefaultDrawImage() {
			defaultDrawImage?.Invoke();
		}
		public void DefaultDrawIndicatorBorder() {
			defaultDrawIndicatorBorder?.Invoke();
		}
		public void DefaultDrawIndicatorShadow() {
			defaultDrawIndicatorShadow?.Invoke();
		}
		public void DefaultDrawFillIndicator() {
			defaultDrawFillIndicator?.Invoke();
		}
		Image image;
		Rectangle imageBounds;
		Rectangle indicatorBounds;
		MethodInvoker defaultDrawImage;
		MethodInvoker defaultDrawIndicatorBorder;
		MethodInvoker defaultDrawIndicatorShadow;
		MethodInvoker defaultDrawFillIndicator;
		internal void SetDefaultDrawImage(MethodInvoker defaultDrawImage) {
			this.defaultDrawImage = defaultDrawImage;
			AddDefaultDrawAction(defaultDrawImage);
		}
		internal void SetDefaultDrawIndicatorBorder(MethodInvoker defaultDrawIndicatorBorder) {
			this.defaultDrawIndicatorBorder = defaultDrawIndicatorBorder;
			AddDefaultDrawAction(defaultDrawIndicatorBorder);
		}
		internal void SetDefaultDrawIndicatorShadow(MethodInvoker defaultDrawIndicatorShadow) {
			this.defaultDrawIndicatorShadow = defaultDrawIndicatorShadow;
			AddDefaultDrawAction(defaultDrawIndicatorShadow);
		}
		internal void SetDefaultDrawFillIndicator(MethodInvoker defaultDrawFillIndicator) {
			this.defaultDrawFillIndicator = defaultDrawFillIndicator;
			AddDefaultDrawAction(defaultDrawFillIndicator);
		}
		/// <summary>
		/// HTML drawn here is placed in the indicator bounds with the first content block's caption
		/// appearance.
		/// </summary>
		protected override void InitHtmlPaintArgs(DxHtmlPainterArgs args) {
			args.Bounds = IndicatorBounds;
			args.Appearance = ItemInfo.FirstBlockInfo.GetActualCaptionPaintAppearance();
			args.HtmlImages = Item.OwnerControl.HtmlImages;
			args.LookAndFeel = Item.OwnerControl.LookAndFeel;
		}
		/// <summary>
		/// Pen and brush come from the item view info, created through this event's cache.
		/// </summary>
		public Pen GetIndicatorBorderPen() {
			return ItemInfo.GetIndicatorPen(Cache);
		}
		internal ShadowBitmap GetIndicatorShadow() {
			return ItemInfo.GetIndicatorShadow();
		}
		public Brush GetIndicatorBackgroundBrush() {
			return ItemInfo.GetIndicatorBrush(Cache);
		}
		public Image Image { get { return image; } }
		public Rectangle ImageBounds { get { return imageBounds; } }
		public Rectangle IndicatorBounds { get { return indicatorBounds; } }
	}
}
