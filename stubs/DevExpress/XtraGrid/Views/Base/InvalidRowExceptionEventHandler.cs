// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventHandler.
namespace DevExpress.XtraGrid.Views.Base
{
    public delegate void InvalidRowExceptionEventHandler(object sender, InvalidRowExceptionEventArgs e);
}
