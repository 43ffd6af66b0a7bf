// Stand-in for the DevExpress library: DevExpress.XtraEditors.PopupWidthMode.
namespace DevExpress.XtraEditors
{
    public enum PopupWidthMode { Default, UseEditorWidth, ContentWidth }
}
