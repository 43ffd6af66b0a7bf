// Stand-in for the DevExpress library: DevExpress.XtraEditors.Popup.CheckedPopupContainerForm.
namespace DevExpress.XtraEditors.Popup
{
    /// <summary>The drop-down window of a checked combo box; its active control is the check list.</summary>
    public class CheckedPopupContainerForm : System.Windows.Forms.Form
    {
    }
}
