/*
 * Models a split line between table rows or columns together with the rectangle in which it can be
 * grabbed. The constructor and Offset both recompute DragBounds from the two end points and the
 * orientation.
 */
namespace DevExpress.XtraEditors.TableLayout {
    using System.Drawing;
    using System.Windows.Forms;
    class TableSplitLine {
        const int dragZoneWidth = 4;
        public Point Point1 { get; private set; }
        public Point Point2 { get; private set; }

        public Orientation LineOrientation { get; private set; }
        public Rectangle DragBounds { get; private set; }
        public TableDefinitionInfoBase ElementInfo { get; private set; }

        public void Offset(int x, int y) {
            // Point is a struct, so the returned copies are moved and then assigned back.
            Point pt1 = Point1, pt2 = Point2;
            pt1.Offset(x, y); pt2.Offset(x, y);
            this.Point1 = pt1;
            this.Point2 = pt2;
            UpdateDragBounds();
        }
        public TableSplitLine(Point pt1, Point pt2, Orientation orientation, TableDefinitionInfoBase elementInfo) {
            this.Point1 = pt1;
            this.Point2 = pt2;
            this.LineOrientation = orientation;
            this.ElementInfo = elementInfo;
            UpdateDragBounds();
        }

        /// <summary>
        /// Widens the line to a 4-pixel zone starting 2 pixels before it: a vertical line from
        /// (10,0) to (10,50) gives (8,0,4,50), and a horizontal line from (0,20) to (60,20) gives
        /// (0,18,60,4).
        /// </summary>
        void UpdateDragBounds() {
            int verticalOffset = 2;
            if(LineOrientation == Orientation.Vertical) {
                int x = Point1.X - verticalOffset;
                int y = Point1.Y;
                int width = Point2.X - Point1.X + dragZoneWidth;
                int height = Point2.Y - Point1.Y;
                DragBounds = new Rectangle(x, y, width, height);
                return;
            }
            int x1 = Point1.X;
            int y1 = Point1.Y - verticalOffset;
            int width1 = Point2.X - Point1.X;
            int height1 = Point2.Y - Point1.Y + dragZoneWidth;
            DragBounds = new Rectangle(x1, y1, width1, height1);
        }
    }
}
