/*
 * Holds the computed rectangles of a table layout, one info object per column, row or item cell.
 * The base class stores the outer Bounds set through Calc. ItemCellInfo also derives ContentBounds
 * by shrinking Bounds by its padding each time Calc runs, so the two stay in step.
 */
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.TableLayout
{
    public class TableDefinitionInfoBase
    {
        public BaseTableDefinition LengthElement { get; protected set; }
        public Rectangle Bounds { get; private set; }
        public Rectangle ContentBounds { get; protected set; }
        /// <summary>
        /// Forwards to the virtual overload, so overrides such as ItemCellInfo's also run for
        /// rectangle input.
        /// </summary>
        public void Calc(Rectangle bounds) { Calc(bounds.Location.X, bounds.Location.Y, bounds.Width, bounds.Height); }
        public virtual void Calc(int x, int y, int w, int h) {
            Bounds = new Rectangle(x, y, w, h);
        }
    }
    public class TableColumnInfo : TableDefinitionInfoBase
    {
        public TableColumnInfo(BaseTableDefinition element) { LengthElement = element; }
    }
    public class TableRowInfo : TableDefinitionInfoBase
    {
        public TableRowInfo(BaseTableDefinition element) { LengthElement = element; }
    }
    public class ItemCellInfo : TableDefinitionInfoBase
    {
        public TileItemElement Element { get; private set; }
        public int ColumnIndex { get; private set; }
        public int RowIndex { get; private set; }
        public bool InSpan { get; private set; }
        public Padding ContentPadding { get; private set; }
        public ItemCellInfo(TileItemElement element, Rectangle bounds, Padding padding, int columnIndex, int rowIndex, bool inSpan = false) {
            this.Element = element;
            this.ColumnIndex = columnIndex;
            this.RowIndex = rowIndex;
            this.InSpan = inSpan;
            // Padding must be stored before Calc below, because the Calc override reads
            // ContentPadding to build ContentBounds.
            this.ContentPadding = padding;
            Calc(bounds);
        }
        /// <summary>
        /// Example: Bounds (10, 10, 100, 50) with padding 5 on every side gives ContentBounds (15,
        /// 15, 90, 40), since Horizontal and Vertical are the sums of both sides.
        /// </summary>
        private void CalcContentBounds(Padding padding) {
            Rectangle bounds = Bounds;
            bounds.X += padding.Left;
            bounds.Y += padding.Top;
            bounds.Width -= padding.Horizontal;
            bounds.Height -= padding.Vertical;

            ContentBounds = bounds;
        }
        public override void Calc(int x, int y, int w, int h) {
            base.Calc(x, y, w, h);
            CalcContentBounds(ContentPadding);
        }
    }
}
