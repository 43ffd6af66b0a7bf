/*
 * Bottom-right corner handle for the image editor: a horizontal segment centred on the corner, a
 * NW–SE resize cursor and an L-shaped mark.
 */
using System.Windows.Forms;
namespace DevExpress.XtraEditors.ImageEditor {
    using System.Drawing;
    using DevExpress.XtraGrid;
    class DragAreaRightBottom : DragAreaHorizontal {
        public DragAreaRightBottom(Rectangle targetRect) : base(targetRect) {
        }
        /// <summary>
        /// The endpoints lie dragAreaHalf to either side of the bottom-right corner, along the
        /// bottom edge.
        /// </summary>
        protected override Point GetPt1() {
            return new Point(TargetRect.Right - dragAreaHalf, TargetRect.Bottom);
        }
        protected override Point GetPt2() {
            return new Point(TargetRect.Right + dragAreaHalf, TargetRect.Bottom);
        }
        public override Cursor GetCursor() {
            return Cursors.SizeNWSE;
        }
        public override bool Corner { get { return true; } }
        /// <summary>
        /// With Right=100 and Bottom=50, the bars cover x 100–102, y 42–52 and x 92–102, y 50–52,
        /// forming an L just outside the corner.
        /// </summary>
        public override void Draw(PaintExEventArgs e, SolidBrush brush) {
            int x1 = TargetRect.Right;
            int y1 = TargetRect.Bottom - 10 + 2;
            int x2 = TargetRect.Right - 10 + 2;
            int y2 = TargetRect.Bottom;
            e.Cache.FillRectangle(brush, new Rectangle(x1, y1, 2, 10));
            e.Cache.FillRectangle(brush, new Rectangle(x2, y2, 10, 2));
        }
    }
}
