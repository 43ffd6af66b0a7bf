/*
 * Top-right corner handle: a horizontal segment centred on the corner along the top edge, a NE–SW
 * resize cursor, flags marking it as a top corner, and an L-shaped mark.
 */
using System.Windows.Forms;
namespace DevExpress.XtraEditors.ImageEditor {
    using System.Drawing;
    using DevExpress.XtraGrid;
    class DragAreaRightTop : DragAreaHorizontal {
        public DragAreaRightTop(Rectangle targetRect) : base(targetRect) {
        }
        protected override Point GetPt1() {
            return new Point(TargetRect.Right - dragAreaHalf, TargetRect.Top);
        }
        protected override Point GetPt2() {
            return new Point(TargetRect.Right + dragAreaHalf, TargetRect.Top);
        }
        public override Cursor GetCursor() {
            return Cursors.SizeNESW;
        }
        public override bool Top { get { return true; } } 
        public override bool Corner { get { return true; } }
        /// <summary>
        /// Both bars start at Top-2. With Right=100 and Top=20, they cover x 100–102, y 18–28 and x
        /// 92–102, y 18–20, forming an L hugging the corner.
        /// </summary>
        public override void Draw(PaintExEventArgs e, SolidBrush brush) {
            int x1 = TargetRect.Right;
            int y1 = TargetRect.Top - 2;
            int x2 = TargetRect.Right -10  + 2;
            int y2 = y1;
            e.Cache.FillRectangle(brush, new Rectangle(x1, y1, 2 , 10));
            e.Cache.FillRectangle(brush, new Rectangle(x2, y2, 10, 2));
        }
    }
}
