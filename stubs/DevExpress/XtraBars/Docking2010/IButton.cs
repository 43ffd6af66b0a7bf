// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.IButton.
namespace DevExpress.XtraBars.Docking2010
{
    public interface IButton : DevExpress.XtraEditors.ButtonPanel.IBaseButton
    {
    }
}
