// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.AccordionContentContainer.
namespace DevExpress.XtraBars.Navigation
{
    /// <summary>The panel an accordion element shows when expanded.</summary>
    public class AccordionContentContainer : DevExpress.XtraEditors.XtraScrollableControl
    {
        /// <summary>The accordion element whose content this is (set by the element).</summary>
        public AccordionControlElement OwnerElement { get; set; }
    }
}
