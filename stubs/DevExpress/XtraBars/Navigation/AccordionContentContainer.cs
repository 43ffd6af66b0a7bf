// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.AccordionContentContainer.
namespace DevExpress.XtraBars.Navigation
{
    /// <summary>The panel an accordion element shows when expanded.</summary>
    public class AccordionContentContainer : DevExpress.XtraEditors.XtraScrollableControl
    {
    }
}
