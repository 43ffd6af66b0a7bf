// Stand-in for the DevExpress library: DevExpress.XtraEditors.FilterEditorViewMode.
namespace DevExpress.XtraEditors
{
    public enum FilterEditorViewMode { Visual, Text, VisualAndText, TextAndVisual }
}
