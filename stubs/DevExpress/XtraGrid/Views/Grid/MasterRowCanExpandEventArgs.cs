// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.MasterRowCanExpandEventArgs.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class MasterRowCanExpandEventArgs : System.EventArgs
    {
        public MasterRowCanExpandEventArgs(int rowHandle, int relationIndex) { RowHandle = rowHandle; RelationIndex = relationIndex; Allow = true; }
        public int RowHandle { get; private set; }
        public int RelationIndex { get; private set; }
        public bool Allow { get; set; }
    }
}
