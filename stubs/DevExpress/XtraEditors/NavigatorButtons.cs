// Stand-in for the DevExpress library: DevExpress.XtraEditors.NavigatorButtons.
namespace DevExpress.XtraEditors
{
    /// <summary>
    /// The library's NavigatorButtons also has First, Prev, Next and Last.
    /// </summary>
    public class NavigatorButtons
    {
        public NavigatorButton Append { get; } = new NavigatorButton();
        public NavigatorButton CancelEdit { get; } = new NavigatorButton();
        public NavigatorButton Edit { get; } = new NavigatorButton();
        public NavigatorButton EndEdit { get; } = new NavigatorButton();
        public NavigatorButton Remove { get; } = new NavigatorButton();
    }
}
