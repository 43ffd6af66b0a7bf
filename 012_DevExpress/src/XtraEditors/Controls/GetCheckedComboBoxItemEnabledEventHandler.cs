/*
 * Declares the handler delegate that takes a sender and a GetCheckedComboBoxItemEnabledEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void GetCheckedComboBoxItemEnabledEventHandler(object sender, GetCheckedComboBoxItemEnabledEventArgs e);
}
