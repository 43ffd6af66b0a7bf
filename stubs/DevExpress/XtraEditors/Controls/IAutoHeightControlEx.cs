// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.IAutoHeightControlEx.
namespace DevExpress.XtraEditors.Controls
{
    public interface IAutoHeightControlEx : IAutoHeightControl
    {
        bool AutoHeightEnabled { get; set; }
    }
}
