/*
 * Event arguments for custom drawing one content block of a step progress bar item. The
 * constructor captures the block's image and its image, caption, description and whole bounds. The
 * painter then registers caption, description and image actions; each is kept for its own
 * DefaultDraw* method and also added to the shared list that DefaultDraw runs.
 */
using DevExpress.Utils.Html;
using DevExpress.Utils.Drawing;
using System.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using System.Windows.Forms;
namespace DevExpress.XtraEditors.Drawing {
	public class StepProgressBarItemContentBlockCustomDrawEventArgs : StepProgressBarItemCustomDrawEventArgsBase {
	   /// <summary>
	   /// blockInfo must not be null, because the base call reads Block.Item.ViewInfo through it.
	   /// </summary>
	   public StepProgressBarItemContentBlockCustomDrawEventArgs(GraphicsCache cache, ViewInfo.StepProgressBarItemContentBlockViewInfo blockInfo) : base(cache, blockInfo.Block.Item.ViewInfo) {
			this.contentBlockInfo = blockInfo;
			this.image = blockInfo.GetActualImage();
			this.imageBounds = blockInfo.ImageBounds;
			this.captionBounds = blockInfo.CaptionBounds;
			this.descriptionBounds = blockInfo.DescriptionBounds;
			this.bounds = blockInfo.Bounds;
		}
		StepProgressBarItemContentBlockViewInfo contentBlockInfo;
		Image image;
		Rectangle imageBounds;
		Rectangle captionBounds;
		Rectangle descriptionBounds;
		Rectangle bounds;
		MethodInvoker defaultDrawImage;
		MethodInvoker defaultDrawCaption;
		MethodInvoker defaultDrawDescription;
		internal void SetDefaultDrawImage(MethodInvoker defaultDrawImage) {
			this.defaultDrawImage = defaultDrawImage;
			AddDefaultDrawAction(defaultDrawImage);
		}
		internal void SetDefaultDrawCaption(MethodInvoker defaultDrawCaption) {
			this.defaultDrawCaption = defaultDrawCaption;
			AddDefaultDrawAction(defaultDrawCaption);
		}
		internal void SetDefaultDrawDescription(MethodInvoker defaultDrawDescription) {
			this.defaultDrawDescription = defaultDrawDescription;
			AddDefaultDrawAction(defaultDrawDescription);
		}
		/// <summary>
		/// These per-part methods neither check nor set Handled, so a handler that calls one
		/// without setting Handled gets the whole block drawn again by the painter's later
		/// DefaultDraw.
		/// </summary>
		public void DefaultDrawImage() {
			defaultDrawImage?.Invoke();
		}
		public void DefaultDrawCaption() {
			defaultDrawCaption?.Invoke();
		}
		public void DefaultDrawDescription() {
			defaultDrawDescription?.Invoke();
		}
		/// <summary>
		/// HTML drawn through these arguments fills the whole block bounds and uses the caption's
		/// paint appearance; setupArgs passed to DrawHtml can change both afterwards.
		/// </summary>
		protected override void InitHtmlPaintArgs(DxHtmlPainterArgs args) {
			args.Bounds = Bounds;
			args.Appearance = ContentBlockInfo.GetActualCaptionPaintAppearance();
			args.HtmlImages = ContentBlock.Item.OwnerControl.HtmlImages;
			args.LookAndFeel = ContentBlock.Item.OwnerControl.LookAndFeel;
		}
		protected ViewInfo.StepProgressBarItemContentBlockViewInfo ContentBlockInfo { get { return contentBlockInfo; } }
		public Image Image { get { return image; } }
		public Rectangle ImageBounds { get { return imageBounds; } }
		public Rectangle CaptionBounds { get { return captionBounds; } }
		public Rectangle DescriptionBounds { get { return descriptionBounds; } }
		public Rectangle Bounds { get { return bounds; } }
		public StepProgressBarItemContentBlock ContentBlock { get { return ContentBlockInfo.Block; } }
		public bool IsSecondBlock { get { return ContentBlockInfo.IsSecondBlock; } }
	}
}
