// Stand-in for the DevExpress library: DevExpress.XtraEditors.ControlNavigator.
namespace DevExpress.XtraEditors
{
    /// <summary>The record navigator of a grid: only its buttons' visibility is kept.</summary>
    public class ControlNavigator
    {
        public NavigatorButtons Buttons { get; } = new NavigatorButtons();
        public string TextStringFormat { get; set; } = "";
    }
}
