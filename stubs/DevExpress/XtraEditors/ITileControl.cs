// Stand-in for the DevExpress library: DevExpress.XtraEditors.ITileControl.
namespace DevExpress.XtraEditors
{
    /// <summary>The control that owns tile groups; told when a group's text or visibility changes.</summary>
    public interface ITileControl
    {
        void OnPropertiesChanged();
    }
}
