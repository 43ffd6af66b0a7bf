// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.RowObjectCustomDrawEventArgs.

namespace DevExpress.XtraGrid.Views.Base
{
    public class RowObjectCustomDrawEventArgs : CustomDrawEventArgs
    {
        public RowObjectCustomDrawEventArgs(object cache, System.Drawing.Rectangle bounds, DevExpress.Utils.AppearanceObject appearance, int rowHandle) : base(cache, bounds, appearance) { RowHandle = rowHandle; }
        public int RowHandle { get; }
    }
}
