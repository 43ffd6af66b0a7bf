// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventHandler.
namespace DevExpress.XtraEditors.Controls
{
    public delegate void BaseContainerValidateEditorEventHandler(object sender, BaseContainerValidateEditorEventArgs e);
}
