// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.CustomMasterRowEventArgs.
namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>Names the master row and the relation whose detail was expanded or collapsed.</summary>
    public class CustomMasterRowEventArgs : System.EventArgs
    {
        public CustomMasterRowEventArgs(int rowHandle, int relationIndex) { RowHandle = rowHandle; RelationIndex = relationIndex; }
        public int RowHandle { get; }
        public int RelationIndex { get; }
    }
}
