/*
 * Computes a step-progress-bar item's bounds from its view info. It can also shift those bounds by
 * the control's scroll offset along the bar's orientation, to get the painted position.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Extensions;

namespace DevExpress.XtraEditors.Internal.StepProgressBar {
    [EditorBrowsable(EditorBrowsableState.Never)]
    public static class StepProgressBarInternalHelper {
        /// <summary>
        /// Returns Rectangle.Empty while the item has no view info.
        /// </summary>
        public static Rectangle GetItemBounds(StepProgressBarItem item) {
            if(item.ViewInfo != null) {
                return item.ViewInfo.Bounds;
            }
            return Rectangle.Empty;
        }

        /// <summary>
        /// Returns Rectangle.Empty when there is no view info, no owner control, or the owner is
        /// hidden.
        /// </summary>
        public static Rectangle GetItemPaintBounds(StepProgressBarItem item) {
            if(item.ViewInfo == null || item.ViewInfo.OwnerControl == null || !item.ViewInfo.OwnerControl.Visible) {
                return Rectangle.Empty;              
            }
            var scrollOffset = item.ViewInfo.ControlViewInfo.Scroll.GetScrollOffset();
            return item.ViewInfo.Bounds.WithOffset(
                GetScrollPointOffset(scrollOffset: scrollOffset, orientation: item.ViewInfo.OwnerControl.Orientation)
            );
        }

        /// <summary>
        /// The scroll offset goes on the axis the bar runs along: 30 with Horizontal gives (30, 0),
        /// and with any other orientation gives (0, 30).
        /// </summary>
        public static Point GetScrollPointOffset(int scrollOffset, Orientation orientation) {
            if(orientation == Orientation.Horizontal) {
                return new Point(scrollOffset, 0);
            }
            else {
                return new Point(0, scrollOffset);
            }
        }
    }
}
