/*
 * Splits a scroll area between two snapshots for a sliding transition: for a given offset it works
 * out where the outgoing (previous) and incoming (next) snapshots go on screen, and which part of
 * each snapshot to copy there. Calculate stores the area, scroll length, orientation and
 * direction, then fills the four result rectangles through the Calc methods, which pick the
 * horizontal or vertical variant. The result properties hold meaningful values only after
 * Calculate. Screen rectangles use the area's coordinates, while source rectangles start at 0 in
 * the snapshot's own coordinates.
 */
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Drawing {
    public class CalendarScrollInfo {
        /// <summary>
        /// Each screen rectangle has the same size as its source rectangle, so neither snapshot is
        /// scaled, only cropped and moved.
        /// </summary>
        public RectangleF PrevScreenBounds { get; set; }
        public RectangleF PrevSourceBounds { get; set; }
        public RectangleF NextScreenBounds { get; set; }
        public RectangleF NextSourceBounds { get; set; }

        public Rectangle ScrollAreaBounds { get; set; }
        public bool ScrollForward { get; set; }
        public int ScrollLength { get; set; }
        public Orientation Orientation { get; set; }

        /// <summary>
        /// Forward, with area X 10, width 200 and deltaF 50: the old snapshot's region 50..200 is
        /// drawn at X 10, width 150, so it slides left. Backward, its region 0..150 is drawn at X
        /// 60, so it slides right.
        /// </summary>
        protected virtual RectangleF CalcPrevScreenBoundsHorizontal(float deltaF) {
            if(ScrollForward)
                return new RectangleF(ScrollAreaBounds.X, ScrollAreaBounds.Y, ScrollAreaBounds.Width - deltaF, ScrollAreaBounds.Height);
            return new RectangleF(ScrollAreaBounds.X + deltaF, ScrollAreaBounds.Y, ScrollAreaBounds.Width - deltaF, ScrollAreaBounds.Height);
        }
        protected virtual RectangleF CalcPrevSourceBoundsHorizontal(float deltaF) {
            if(ScrollForward)
                return new RectangleF(0.0f + deltaF, 0.0f, ScrollAreaBounds.Width - deltaF, ScrollAreaBounds.Height);
            return new RectangleF(0.0f, 0.0f, ScrollAreaBounds.Width - deltaF, ScrollAreaBounds.Height);
        }
        protected virtual RectangleF CalcCurrScreenBoundsHorizontal(float deltaF) {
            if(ScrollForward)
                return new RectangleF(ScrollAreaBounds.Right - deltaF, ScrollAreaBounds.Y, deltaF, ScrollAreaBounds.Height);
            return new RectangleF(ScrollAreaBounds.X, ScrollAreaBounds.Y , deltaF, ScrollAreaBounds.Height);
        }
        /// <summary>
        /// ScrollLength decides which strip of the incoming snapshot is shown: forward it starts at
        /// Width - ScrollLength, and backward it ends at ScrollLength. With ScrollLength equal to
        /// Width, forward gives X 0 placed at the right edge, and backward gives X Width - deltaF
        /// placed at the left edge.
        /// </summary>
        protected virtual RectangleF CalcCurrSourceBoundsHorizontal(float deltaF) {
            if(ScrollForward)
                return new RectangleF(ScrollAreaBounds.Width - ScrollLength, 0.0f, deltaF, ScrollAreaBounds.Height);
            return new RectangleF(ScrollLength - deltaF, 0.0f, deltaF, ScrollAreaBounds.Height);
        }

        protected virtual RectangleF CalcPrevScreenBoundsVertical(float deltaF) {
            if(ScrollForward)
                return new RectangleF(ScrollAreaBounds.X, ScrollAreaBounds.Y, ScrollAreaBounds.Width, ScrollAreaBounds.Height - deltaF);
            return new RectangleF(ScrollAreaBounds.X, ScrollAreaBounds.Y + deltaF, ScrollAreaBounds.Width, ScrollAreaBounds.Height - deltaF);
        }
        protected virtual RectangleF CalcPrevSourceBoundsVertical(float deltaF) {
            if(ScrollForward)
                return new RectangleF(0.0f, 0.0f + deltaF, ScrollAreaBounds.Width, ScrollAreaBounds.Height - deltaF);
            return new RectangleF(0.0f, 0.0f, ScrollAreaBounds.Width, ScrollAreaBounds.Height - deltaF);
        }
        protected virtual RectangleF CalcCurrScreenBoundsVertical(float deltaF) {
            if(ScrollForward)
                return new RectangleF(ScrollAreaBounds.X, ScrollAreaBounds.Bottom - deltaF, ScrollAreaBounds.Width, deltaF);
            return new RectangleF(ScrollAreaBounds.X, ScrollAreaBounds.Y, ScrollAreaBounds.Width, deltaF);
        }
        /// <summary>
        /// With area height 240, ScrollLength 40 and deltaF 10, forward takes new rows 200..210 at
        /// the bottom, and backward takes rows 30..40 at the top. At deltaF 40, a full 40-pixel
        /// strip has entered and the old snapshot has moved by 40.
        /// </summary>
        protected virtual RectangleF CalcCurrSourceBoundsVertical(float deltaF) {
            if(ScrollForward)
                return new RectangleF(0.0f, ScrollAreaBounds.Height - ScrollLength, ScrollAreaBounds.Width, deltaF);
            return new RectangleF(0.0f, ScrollLength - deltaF, ScrollAreaBounds.Width, deltaF);
        }

        protected virtual RectangleF CalcPrevScreenBounds(float deltaF) {
            if(Orientation == Orientation.Horizontal) 
                return CalcPrevScreenBoundsHorizontal(deltaF);
            return CalcPrevScreenBoundsVertical(deltaF);
        }
        protected virtual RectangleF CalcPrevSourceBounds(float deltaF) {
            if(Orientation == Orientation.Horizontal) 
                return CalcPrevSourceBoundsHorizontal(deltaF);
            return CalcPrevSourceBoundsVertical(deltaF);
        }
        protected virtual RectangleF CalcCurrScreenBounds(float deltaF) {
            if(Orientation == Orientation.Horizontal) 
                return CalcCurrScreenBoundsHorizontal(deltaF);
            return CalcCurrScreenBoundsVertical(deltaF);
        }
        protected virtual RectangleF CalcCurrSourceBounds(float deltaF) {
            if(Orientation == Orientation.Horizontal) 
                return CalcCurrSourceBoundsHorizontal(deltaF);
            return CalcCurrSourceBoundsVertical(deltaF);
        }
        /// <summary>
        /// progress is a pixel offset, not a fraction; callers pass AnimatedContentProgress already
        /// multiplied by the scroll length. The properties are assigned before the Calc calls
        /// because every Calc method reads them.
        /// </summary>
        public void Calculate(Rectangle scrollAreaBounds, int scrollLength, Orientation orientation, float progress, bool scrollForward) {
            ScrollAreaBounds = scrollAreaBounds;
            ScrollLength = scrollLength;
            Orientation = orientation;
            ScrollForward = scrollForward;
            PrevScreenBounds = CalcPrevScreenBounds(progress);
            PrevSourceBounds = CalcPrevSourceBounds(progress);
            NextScreenBounds = CalcCurrScreenBounds(progress);
            NextSourceBounds = CalcCurrSourceBounds(progress);
        }
    }
}
