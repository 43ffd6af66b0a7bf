/*
 * Declares a contract with one settable Windows Forms Padding property named Margins.
 */
namespace DevExpress.XtraEditors.ButtonPanel {
    public interface ITabNavigationButton {
        System.Windows.Forms.Padding Margins { get; set; }
    }
}
