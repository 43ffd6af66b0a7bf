// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs.
using System;
using System.Drawing;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid.Views.Base
{
    public class RowCellCustomDrawEventArgs : EventArgs
    {
        public RowCellCustomDrawEventArgs(Graphics graphics, object cell, int rowHandle, GridColumn column)
        { Graphics = graphics; Cell = cell; RowHandle = rowHandle; Column = column; }
        public Graphics Graphics { get; }
        public object Cell { get; }
        public int RowHandle { get; }
        public GridColumn Column { get; }
        public bool Handled { get; set; }
        /// <summary>What the cell is drawn with: here the Graphics itself.</summary>
        public object Cache { get { return Graphics; } }
        /// <summary>The cell's area; cells are not laid out by the stand-in, so it is empty unless set.</summary>
        public Rectangle Bounds { get; set; }
        /// <summary>The cell's appearance for this drawing; the stand-in does not paint it.</summary>
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        /// <summary>The cell's value and the text shown for it; kept as set.</summary>
        public object CellValue { get; set; }
        public string DisplayText { get; set; }
    }
}
