// Stand-in for the DevExpress library: DevExpress.XtraEditors.ButtonPanel.IBaseButton.
namespace DevExpress.XtraEditors.ButtonPanel
{
    public interface IBaseButton
    {
        IButtonProperties Properties { get; }
    }
}
