// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.AccordionControlSeparator.
namespace DevExpress.XtraBars.Navigation
{
    public class AccordionControlSeparator : AccordionControlElement
    {
    }
}
