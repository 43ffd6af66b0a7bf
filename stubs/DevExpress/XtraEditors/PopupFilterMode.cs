// Stand-in for the DevExpress library: DevExpress.XtraEditors.PopupFilterMode.
namespace DevExpress.XtraEditors
{
    public enum PopupFilterMode { Default, StartsWith, Contains }
}
