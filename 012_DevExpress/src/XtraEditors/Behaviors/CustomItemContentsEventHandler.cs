/*
 * Declares the handler delegate that takes an object sender and a CustomItemContentsEventArgs.
 */
namespace DevExpress.XtraEditors.Behaviors {
    public delegate void CustomItemContentsEventHandler(object sender, CustomItemContentsEventArgs e);
}
