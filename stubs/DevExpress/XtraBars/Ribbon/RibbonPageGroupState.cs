// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageGroupState.


namespace DevExpress.XtraBars.Ribbon
{
    public enum RibbonPageGroupState { Auto, Expanded, Collapsed, Large }
}
