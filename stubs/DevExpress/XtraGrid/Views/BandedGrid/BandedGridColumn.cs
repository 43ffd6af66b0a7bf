// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn.
namespace DevExpress.XtraGrid.Views.BandedGrid
{
    public class BandedGridColumn : DevExpress.XtraGrid.Columns.GridColumn
    {
        GridBand ownerBand;
        /// <summary>The band the column stands under; the band lists its columns.</summary>
        public GridBand OwnerBand
        {
            get { return ownerBand; }
            set { ownerBand?.Columns.Remove(this); ownerBand = value; value?.Columns.Add(this); }
        }
        public int RowIndex { get; set; }
        public int ColVIndex { get; set; }
    }
}
