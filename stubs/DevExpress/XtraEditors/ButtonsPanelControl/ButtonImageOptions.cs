// Stand-in for the DevExpress library: DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions.
namespace DevExpress.XtraEditors.ButtonsPanelControl
{
    public class ButtonImageOptions : DevExpress.Utils.ImageOptions
    {
    }
}
