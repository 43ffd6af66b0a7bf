// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.MasterRowCanExpandEventArgs.

namespace DevExpress.XtraGrid.Views.Grid
{
    public class MasterRowCanExpandEventArgs : CustomMasterRowEventArgs
    {
        public MasterRowCanExpandEventArgs(int rowHandle, int relationIndex) : base(rowHandle, relationIndex) { }
        /// <summary>
        /// Allow blocks nothing here because the stub's GridView never raises MasterRowExpanding;
        /// in DevExpress, false stops the row expanding.
        /// </summary>
        public bool Allow { get; set; } = true;
    }
}
