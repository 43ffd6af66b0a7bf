/*
 * Abstract base for radio group layouts. Subclasses lay out items, measure content size and report
 * items per column, all against the RadioLordeNorInfo view info. MakeOffset shifts already placed
 * items and recalculates their painted bounds and state.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using System.Collections;
using System.Drawing;

namespace DevExpress.XtraEditors.ViewInfo
{
	public abstract class RadioGroupItemsLayoutBase
	{
        public RadioGroupItemsLayoutBase(RadioLordeNorInfo viewInfo) {
            this.ViewInfo = viewInfo;
        }
        protected RadioLordeNorInfo ViewInfo { get; private set; }
        protected RepositoryItemRadioGroup Item { get { return ViewInfo.Item as RepositoryItemRadioGroup; } }
        public abstract void Calculate();
		public abstract Size CalcContentSize(Graphics g);
        public abstract int GetItemsPerColumn();
        /// <summary>
        /// Moves items from start up to end (exclusive) by x and y; entries that are not
        /// RadioGroupItemViewInfo are skipped.
        /// </summary>
        protected virtual void MakeOffset(int x, int y, int start, int end) {
            ArrayList items = ViewInfo.ItemsInfo;
            for(int i = start; i < end; i++) {
                RadioGroupItemViewInfo vi = items[i] as RadioGroupItemViewInfo;
                if(vi != null) {
                    Rectangle r = vi.Bounds;
                    vi.Bounds = new Rectangle(r.X + x, r.Y + y, r.Width, r.Height);
                    // Graphics is set only for CalcObjectBounds and cleared afterwards, so the
                    // item does not keep it.
                    vi.Graphics = ViewInfo.GInfo.Graphics;
					ViewInfo.RadioPainter.CalcObjectBounds(vi);
                    vi.Graphics = null;
                    // The item's list index is passed so its state can be matched to its position.
                    ViewInfo.UpdateItemState(vi, i);
                }
            }
        }
	}
}
