// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.BestFitMode.
namespace DevExpress.XtraEditors.Controls
{
    public enum BestFitMode { None, BestFit, BestFitResizePopup }
}
