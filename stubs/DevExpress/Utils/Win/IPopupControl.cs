// Stand-in for the DevExpress library: DevExpress.Utils.Win.IPopupControl.
namespace DevExpress.Utils.Win
{
    /// <summary>An editor with a drop-down window: the window it shows while open.</summary>
    public interface IPopupControl
    {
        System.Windows.Forms.Form PopupWindow { get; }
    }
}
