// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.BandedGrid.BandedGridView.
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid.Views.BandedGrid
{
    public class BandedGridView : DevExpress.XtraGrid.Views.Grid.GridView
    {
        /// <summary>Bands are not resized by the stand-in; handlers are kept.</summary>
        public event System.EventHandler<BandEventArgs> BandWidthChanged;
        public BandedGridView() { }
        public BandedGridView(GridControl grid) : base(grid) { }
        protected override GridColumnCollection CreateColumnCollection() { return new BandedGridColumnCollection(this); }
        public override GridColumn CreateColumn() { return new BandedGridColumn(); }
        /// <summary>
        /// The stub's Bands collection does not redraw the view when bands are added or removed,
        /// unlike the library, whose band changes update the layout.
        /// </summary>
        public GridBandCollection Bands { get; } = new GridBandCollection();
        public new BandedGridColumnCollection Columns { get { return (BandedGridColumnCollection)base.Columns; } }
        public void SetColumnWidth(GridColumn column, int width) { if (column != null) column.Width = width; }
    }
}
