/*
 * Paints the container editor by drawing only its border. The finally block makes sure EndPaint
 * follows BeginPaint, and the parent background is filled across the editor's full bounds.
 */
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Utils.Drawing;
namespace DevExpress.XtraEditors.Filtering.Repository {
	public class RepositoryItemCustomUIFiltersContainerEditPainter : BaseEditPainter {
		public override void Draw(ControlGraphicsInfoArgs info) {
			info.ViewInfo.BeginPaint();
			try {
				DrawBorder(info);
			} finally {
				info.ViewInfo.EndPaint();
			}
		}
		protected override void DrawParentBackground(XtraEditors.ViewInfo.BaseEditViewInfo vi, GraphicsCache cache) {
			BaseEditPainter.DrawParentBackground(vi, cache, vi.Bounds);
		}
	}
}
