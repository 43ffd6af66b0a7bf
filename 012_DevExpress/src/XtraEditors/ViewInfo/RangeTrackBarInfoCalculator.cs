/*
 * Adapts the track bar layout calculator to a range track bar with a min and a max thumb. It
 * retypes ViewInfo and TrackPainter and sizes the track line around both thumbs' widths. It also
 * enlarges thumb rectangles for touch input and hit testing, growing them more on one side chosen
 * by thumb and direction.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraEditors.ViewInfo {
    public class RangeTrackBarInfoCalculator : TrackBarInfoCalculator {
        public RangeTrackBarInfoCalculator(RangeTrackBarViewInfo viewInfo, RangeTrackBarObjectPainter painter)
            : base(viewInfo, painter) {
        }
        /// <summary>
        /// The as cast yields null if the base holds a view info of another type.
        /// </summary>
        public new RangeTrackBarViewInfo ViewInfo { get { return base.ViewInfo as RangeTrackBarViewInfo; } }
        public new RangeTrackBarObjectPainter TrackPainter { get { return base.TrackPainter as RangeTrackBarObjectPainter; } }
        protected override int[] CreateMinHeights() {
            return new int[] { 0, 2, 1, 1 };
        }
        protected override int GetTrackLineRectInflateWidth() {
            // The track line inflation covers both thumbs: their widths summed, minus 1.
            return ViewInfo.TrackBarHelper.GetRectWidth(ViewInfo.MinThumbContentBounds) + ViewInfo.TrackBarHelper.GetRectWidth(ViewInfo.MaxThumbContentBounds) - 1;
        }
        protected override int PointsRectOffsetX {
            get { return ViewInfo.TrackBarHelper.GetRectWidth(ViewInfo.MinThumbContentBounds) - 1; }
        }
        public virtual Rectangle GetMinThumbBounds() {
            return ViewInfo.GetMinThumbBounds();
        }
        public virtual Rectangle GetMaxThumbBounds() {
            return ViewInfo.GetMaxThumbBounds();
        }
        public virtual Rectangle GetMaxThumbClientBounds(Rectangle rect) {
            return GetClientBounds(rect, true);
        }
        protected internal virtual int GetThumbHorizontalOffset(bool isLeftThumb) {
            return 0;
        }
        protected Rectangle GetClientBounds(Rectangle rect, bool isMaxThumb) {
            Size addedSize = CalcTouchAddedSize(rect.Size);
            if(ViewInfo.Orientation == Orientation.Horizontal) {
                // Horizontally the height grows by the full added size, centred, and the width by
                // three quarters of it. The X shift makes the growth go left for a left-to-right
                // min thumb or a right-to-left max thumb, and right otherwise. With 8x8 added this
                // gives Y -4, height +8, width +6, and X -6 or 0.
                if(ViewInfo.IsRightToLeft ^ !isMaxThumb)
                    rect.X -= addedSize.Width * 3 / 4;
                rect.Y -= addedSize.Height / 2;
                rect.Height += addedSize.Height;
                rect.Width += addedSize.Width * 3 / 4;
            } else {
                rect.X -= addedSize.Width / 2;
                // Vertically the roles swap: the upward shift applies for a left-to-right max
                // thumb or a right-to-left min thumb.
                if(!ViewInfo.IsRightToLeft ^ !isMaxThumb)
                    rect.Y -= addedSize.Height * 3 / 4;
                rect.Height += addedSize.Height * 3 / 4;
                rect.Width += addedSize.Width;
            }
            return rect;
        }
        protected internal Rectangle GetThumbHitTestBounds(bool isMaxThumb) {
            Rectangle rect = isMaxThumb ? ViewInfo.MaxThumbContentBounds : ViewInfo.MinThumbContentBounds;
            Size minThumbSize = ViewInfo.ScaleSize(TrackBarInfoCalculator.MinThumbSize);
            // Grows only by the shortfall to the scaled MinThumbSize, never negative, so a thumb
            // that is already large enough is unchanged. A 12-wide thumb with a minimum of 20
            // falls 8 short, and 6 of that is added to the width horizontally.
            int addedWidth = Math.Max(0, minThumbSize.Width - rect.Width);
            int addedHeight = Math.Max(0, minThumbSize.Height - rect.Height);
            if(ViewInfo.Orientation == Orientation.Horizontal) {
                if(ViewInfo.IsRightToLeft ^ !isMaxThumb)
                    rect.X -= addedWidth * 3 / 4;
                rect.Y -= addedHeight / 2;
                rect.Height += addedHeight;
                rect.Width += addedWidth * 3 / 4;
            } else {
                rect.X -= addedWidth / 2;
                if(!ViewInfo.IsRightToLeft ^ !isMaxThumb)
                    rect.Y -= addedHeight * 3 / 4;
                rect.Height += addedHeight * 3 / 4;
                rect.Width += addedWidth;
            }
            return rect;
        }
        public virtual Rectangle GetMinThumbClientBounds(Rectangle rect) {
            return GetClientBounds(rect, false);
        }
        protected override int CalcTouchTrackLineDeflate() {
            return base.CalcTouchTrackLineDeflate() * 2;
        }
    }
}
