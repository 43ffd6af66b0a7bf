// Stand-in for the DevExpress library: DevExpress.XtraEditors.ITileControl.
namespace DevExpress.XtraEditors
{
    public interface ITileControl
    {
        void OnPropertiesChanged();
    }
}
