// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs.
using System;
using System.Drawing;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid.Views.Base
{
    public class RowCellCustomDrawEventArgs : EventArgs
    {
        public RowCellCustomDrawEventArgs(Graphics graphics, object cell, int rowHandle, GridColumn column)
        { Graphics = graphics; Cell = cell; RowHandle = rowHandle; Column = column; Cache = new CellCache(graphics); }
        public Graphics Graphics { get; }
        /// <summary>The cell's bounds in the grid.</summary>
        public Rectangle Bounds { get; set; }
        /// <summary>Drawing over the cell's Graphics (SmoothingMode, GetSolidBrush, FillEllipse, FillRectangle).</summary>
        public object Cache { get; }
        /// <summary>The grid's own drawing of the cell; the stand-in grid draws its cells itself, so nothing here.</summary>
        public void DefaultDraw() { }
        public sealed class CellCache
        {
            internal CellCache(Graphics g) { Graphics = g; }
            public Graphics Graphics { get; }
            public System.Drawing.Drawing2D.SmoothingMode SmoothingMode { get { return Graphics.SmoothingMode; } set { Graphics.SmoothingMode = value; } }
            public Brush GetSolidBrush(Color color) { return new SolidBrush(color); }
            public void FillEllipse(Brush brush, Rectangle r) { Graphics.FillEllipse(brush, r); }
            public void FillRectangle(Brush brush, Rectangle r) { Graphics.FillRectangle(brush, r); }
        }
        public object Cell { get; }
        public int RowHandle { get; }
        public GridColumn Column { get; }
        public bool Handled { get; set; }
        /// <summary>The cell's appearance for this drawing; the stand-in does not paint it.</summary>
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        /// <summary>The cell's value and the text shown for it; kept as set.</summary>
        public object CellValue { get; set; }
        public string DisplayText { get; set; }
    }
}
