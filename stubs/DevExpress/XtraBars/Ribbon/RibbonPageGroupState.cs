// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageGroupState.


namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>Normal and Large, as older designers write them, show the group expanded.</summary>
    public enum RibbonPageGroupState { Auto, Expanded, Collapsed, Normal = Expanded, Large = Expanded }
}
