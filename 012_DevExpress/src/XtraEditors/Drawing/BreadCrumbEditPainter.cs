/*
 * Paints a breadcrumb editor on top of the button-edit base. It draws the base content, then the
 * visible node items if the selector is allowed, then the buttons and the root glyph. Every node
 * is painted through one reusable BreadCrumbNodeObjectInfoArgs owned by the view info. Init loads
 * that object with the node's state before a node painter draws it, and its cache and appearance
 * are cleared afterwards. When a root glyph is allowed, the glyph's empty area is filled with the
 * back brush.
 */
namespace DevExpress.XtraEditors.Drawing {
	using System.Windows.Forms;
	using System.Drawing;
	using DevExpress.XtraEditors.ViewInfo;
	using DevExpress.Utils.Drawing;
	using DevExpress.Utils;
	using DevExpress.LookAndFeel;
	using DevExpress.XtraEditors.Controls;

	public class BreadCrumbEditPainter : ButtonEditPainter {
		/// <summary>
		/// Later calls paint over earlier ones, so the items, buttons and glyph end up above the
		/// base content.
		/// </summary>
		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			BreadCrumbEditViewInfo viewInfo = (BreadCrumbEditViewInfo)info.ViewInfo;
			base.DrawContent(info);
			if(viewInfo.AllowSelector) DrawSelector(info);
			DrawButtons(info);
			DrawGlyph(info);
		}
		protected override void DrawEmptyArea(ControlGraphicsInfoArgs info, Rectangle maskBoxRect) {
			BreadCrumbEditViewInfo viewInfo = (BreadCrumbEditViewInfo)info.ViewInfo;
			base.DrawEmptyArea(info, maskBoxRect);
			if(viewInfo.AllowRootGlyph) {
				info.Paint.FillRectangle(info.Graphics, viewInfo.PaintAppearance.GetBackBrush(info.Cache, viewInfo.Bounds), viewInfo.GlyphEmptySpaceRect);
			}
		}
		protected virtual void DrawSelector(ControlGraphicsInfoArgs info) {
			DrawItems(info);
		}
		protected virtual void DrawItems(ControlGraphicsInfoArgs info) {
			BreadCrumbEditViewInfo viewInfo = (BreadCrumbEditViewInfo)info.ViewInfo;
			// The clip is restored in finally, so an exception from a node painter does not leave
			// the graphics clipped to the content rectangle.
			GraphicsClipState clipState = info.Cache.ClipInfo.SaveAndSetClip(viewInfo.ContentClipRect);
			try {
				foreach(BreadCrumbNodeInfo nodeInfo in viewInfo.VisibleItems) {
					DrawItem(info, nodeInfo);
				}
			}
			finally {
				info.Cache.ClipInfo.RestoreClipRelease(clipState);
			}
		}
		/// <summary>
		/// The view info hands the same args object to every node. The cache is attached only for
		/// this call and is cleared in finally along with the appearance, so values from one node
		/// do not carry over to the next.
		/// </summary>
		protected virtual void DrawItem(ControlGraphicsInfoArgs info, BreadCrumbNodeInfo nodeInfo) {
			BreadCrumbEditViewInfo viewInfo = (BreadCrumbEditViewInfo)info.ViewInfo;
			viewInfo.BreadCrumbNodeObjectInfoArgs.Cache = info.Cache;
			viewInfo.BreadCrumbNodeObjectInfoArgs.Init(nodeInfo);
			try {
				viewInfo.GetNodePainter(nodeInfo).DrawObject(viewInfo.BreadCrumbNodeObjectInfoArgs);
			}
			finally {
				viewInfo.BreadCrumbNodeObjectInfoArgs.Cache = null;
				viewInfo.BreadCrumbNodeObjectInfoArgs.ResetAppearance();
			}
		}
		/// <summary>
		/// The root glyph image is released with DestroyImageListImage even if drawing throws. The
		/// source rectangle starts at the origin with ImageSize. The last argument is true unless
		/// the editor state is Disabled.
		/// </summary>
		protected override void DrawGlyphCore(ControlGraphicsInfoArgs info, ButtonEditViewInfo viewInfo) {
			BreadCrumbEditViewInfo bcViewInfo = (BreadCrumbEditViewInfo)info.ViewInfo;
			Image img = bcViewInfo.GetRootGlyph();
			try {
				Rectangle srcRect = new Rectangle(Point.Empty, bcViewInfo.ImageSize);
				info.Cache.Paint.DrawImage(info.Graphics, img, bcViewInfo.GlyphBounds, srcRect, bcViewInfo.State != ObjectState.Disabled);
			}
			finally {
				ImageCollection.DestroyImageListImage(img);
			}
		}
	}
	public class BreadCrumbNodeObjectInfoArgs : ObjectInfoArgs {
		string caption;
		bool showCaption;
		bool allowDropDown;
		Rectangle textBounds;
		Rectangle dropDownButtonBounds;
		BreadCrumbEditViewInfo viewInfo;
		AppearanceObject paintAppearance;
		public BreadCrumbNodeObjectInfoArgs(BreadCrumbEditViewInfo viewInfo) {
			this.caption = string.Empty;
			this.textBounds = Rectangle.Empty;
			this.viewInfo = viewInfo;
			this.paintAppearance = null; 
			this.allowDropDown = true;
		}
		/// <summary>
		/// Copies every per-node value from the node info. It must be called before each draw
		/// because the args instance is shared.
		/// </summary>
		public virtual void Init(BreadCrumbNodeInfo nodeInfo) {
			Bounds = nodeInfo.Bounds;
			State = nodeInfo.State;
			this.allowDropDown = nodeInfo.AllowDropDown;
			this.caption = nodeInfo.Caption;
			this.textBounds = nodeInfo.TextBounds;
			this.showCaption = nodeInfo.ShowCaption;
			this.dropDownButtonBounds = nodeInfo.DropDownButtonBounds;
			this.paintAppearance = nodeInfo.PaintAppearance;
		}
		public virtual void ResetAppearance() {
			this.paintAppearance = null;
		}
		/// <summary>
		/// Returns State with the Pressed flag removed when drop-down is not allowed. For example,
		/// Hot|Pressed becomes Hot, and Hot stays Hot.
		/// </summary>
		public ObjectState DropDownButtonState {
			get {
				ObjectState result = State;
				if(!AllowDropDown)
					result &= ~ObjectState.Pressed;
				return result;
			}
		}
		public bool AllowDropDown { get { return allowDropDown; } }
		public string Caption { get { return caption; } }
		public bool ShowCaption { get { return showCaption; } }
		public Rectangle TextBounds { get { return textBounds; } }
		public Rectangle DropDownButtonBounds { get { return dropDownButtonBounds; } }
		public BreadCrumbEditViewInfo ViewInfo { get { return viewInfo; } }
		public AppearanceObject PaintAppearance { get { return paintAppearance; } }
		/// <summary>
		/// A node has a drop-down button exactly when its drop-down bounds are non-empty.
		/// </summary>
		public bool HasDropDownButton { get { return DropDownButtonBounds != Rectangle.Empty; } }
	}
}
