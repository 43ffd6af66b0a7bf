/*
 * Paints a step progress bar's content. After the base control content, it switches to
 * antialiasing, shifts the cache by the scroll offset, and draws either the null text, when there
 * are no items, or all connectors followed by all items, so items paint over connector ends.
 * Smoothing and transform are restored in a finally block, which also covers the empty-items
 * return.
 */
using System.Drawing;
namespace DevExpress.XtraEditors.Drawing {
	public class StepProgressBarPainter : BaseControlPainter {
		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			base.DrawContent(info);
			ViewInfo.StepProgressBarViewInfo vi = (ViewInfo.StepProgressBarViewInfo)info.ViewInfo;
			System.Drawing.Drawing2D.SmoothingMode prevMode = info.Cache.SmoothingMode;
			info.Cache.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
			Utils.Drawing.IDxMatrix prevTransform = info.Cache.GetTransform();
			try {
				vi.Scroll.ApplyScrollOffset(info.Cache);
				if(vi.OwnerControl.Items.Count == 0) {
					DrawNullText(info);
					return;
				}
				DrawConnectors(info);
				DrawItems(info);
			}
			finally {
				info.Cache.SmoothingMode = prevMode;
				info.Cache.SetTransform(prevTransform);
				prevTransform.Dispose();
			}
		}
		private void DrawConnectors(ControlGraphicsInfoArgs info) {
		   System.Drawing.Drawing2D.SmoothingMode prevMode = info.Cache.SmoothingMode;
		   // Connectors are straight lines drawn without antialiasing; the outer antialias mode
		   // comes back once they are done.
		   info.Cache.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None;
			try {
				DrawConnectorsCore(info);
			}
			finally {
				info.Cache.SmoothingMode = prevMode;
			}
		}
		protected void DrawConnectorsCore(ControlGraphicsInfoArgs info) {
			ViewInfo.StepProgressBarViewInfo vi = (ViewInfo.StepProgressBarViewInfo)info.ViewInfo;
			ViewInfo.StepProgressBarItemViewInfo prevItemInfo = null;
			foreach(StepProgressBarItem item in vi.OwnerControl.Items) {
				StepProgressBarConnectorCustomDrawEventArgs args = new StepProgressBarConnectorCustomDrawEventArgs(info.Cache, item.ViewInfo, prevItemInfo);
				// The delegate reads prevItemInfo when it runs. DefaultDraw is called before
				// prevItemInfo moves on, so it sees the previous item. For the first item
				// prevItemInfo is null and nothing is drawn, although the event is still raised.
				args.SetDefaultDraw(delegate() {
					if(vi.ShouldDrawConnectors && prevItemInfo != null && item.ViewInfo != null)
						DrawConnector(info, prevItemInfo, item.ViewInfo);
				});
				item.ViewInfo.CustomDrawOwner.RaiseCustomDrawConnector(args);
				args.DefaultDraw();
				prevItemInfo = item.ViewInfo;
			}
		}
		protected void DrawItems(ControlGraphicsInfoArgs info) {
			ViewInfo.StepProgressBarViewInfo vi = (ViewInfo.StepProgressBarViewInfo)info.ViewInfo;
			foreach(StepProgressBarItem item in vi.OwnerControl.Items)
				item.Draw(info);
		}
		private void DrawNullText(ControlGraphicsInfoArgs info) {
			ViewInfo.StepProgressBarViewInfo vi = (ViewInfo.StepProgressBarViewInfo)info.ViewInfo;
			// The text uses the paint appearance and the default text options, laid out in
			// ClientRect after the scroll offset was applied.
			vi.PaintAppearance.DrawString(info.Cache, vi.NullText, vi.ClientRect, vi.PaintAppearance.GetStringFormat(vi.DefaultTextOptions));
		}
		protected virtual void DrawConnector(ControlGraphicsInfoArgs info, ViewInfo.StepProgressBarItemViewInfo prevInfo, ViewInfo.StepProgressBarItemViewInfo currentInfo) {
			ViewInfo.StepProgressBarViewInfo vi = (ViewInfo.StepProgressBarViewInfo)info.ViewInfo;
			if(currentInfo.ShouldDrawConnectorInProgress()) {
				DrawConnectorInProgress(info, prevInfo, currentInfo);
				return;
			}
			DrawConnectorCore(info.Cache, vi, currentInfo.GetConnectorPen(info), prevInfo.SecondConnectionPoint, currentInfo.FirstConnectionPoint, currentInfo.IsActive);
		}
		/// <summary>
		/// Example: with the previous item's end at x 100, the progress point at 150 and this
		/// item's start at 200, the inactive pen first draws 150 to 200, then the active pen draws
		/// 100 to 150.
		/// </summary>
		private void DrawConnectorInProgress(ControlGraphicsInfoArgs info, ViewInfo.StepProgressBarItemViewInfo prevInfo, ViewInfo.StepProgressBarItemViewInfo currentInfo) {
			ViewInfo.StepProgressBarViewInfo vi = (ViewInfo.StepProgressBarViewInfo)info.ViewInfo;
			DrawConnectorCore(info.Cache, vi, currentInfo.GetInactiveConnectorPen(info.Cache), currentInfo.ProgressConnectionPoint, currentInfo.FirstConnectionPoint, false);
			DrawConnectorCore(info.Cache, vi, currentInfo.GetActiveConnectorPen(info.Cache), prevInfo.SecondConnectionPoint, currentInfo.ProgressConnectionPoint, true);
		}
		private void DrawConnectorCore(Utils.Drawing.GraphicsCache cache, ViewInfo.StepProgressBarViewInfo vi, Pen pen, Point p1, Point p2, bool isActive) {
			// The shadow is painted under the line, in the rectangle the view info derives from
			// the two end points.
			if(vi.ShouldDrawShadows(true, isActive))
				DrawShadow(cache, vi, p1, p2, isActive);
			cache.DrawLine(pen, p1, p2);
		}
		private void DrawShadow(Utils.Drawing.GraphicsCache cache, ViewInfo.StepProgressBarViewInfo vi, Point p1, Point p2, bool isActive) {
			Rectangle bounds = vi.GetConnectorRect(p1, p2);
			vi.GetConnectorShadow(isActive).Draw(cache, bounds, Skins.SkinPaddingEdges.Empty);
		}
	}
}
