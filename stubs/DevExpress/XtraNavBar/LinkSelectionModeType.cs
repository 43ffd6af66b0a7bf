// Stand-in for the DevExpress library: DevExpress.XtraNavBar.LinkSelectionModeType.
namespace DevExpress.XtraNavBar
{
    public enum LinkSelectionModeType { None, OneInGroup, OneInControl }
}
