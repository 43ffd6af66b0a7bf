/*
 * Draws only the editor border between BeginPaint and EndPaint, and the finally block makes sure
 * EndPaint still runs if drawing throws. The parent background covers the whole of the editor's
 * bounds.
 */
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Utils.Drawing;
namespace DevExpress.XtraEditors.Filtering.Repository {
	public class RepositoryItemFilterUIEditorContainerEditPainter : BaseEditPainter {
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
