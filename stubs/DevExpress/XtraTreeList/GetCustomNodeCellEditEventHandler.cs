// Stand-in for the DevExpress library: DevExpress.XtraTreeList.GetCustomNodeCellEditEventHandler.
namespace DevExpress.XtraTreeList
{
    public delegate void GetCustomNodeCellEditEventHandler(object sender, GetCustomNodeCellEditEventArgs e);
}
