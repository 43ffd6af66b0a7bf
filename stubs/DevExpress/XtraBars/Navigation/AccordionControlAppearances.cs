// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.AccordionControlAppearances.
namespace DevExpress.XtraBars.Navigation
{
    public class AccordionControlAppearances
    {
        public AccordionElementStateAppearances Item { get; } = new AccordionElementStateAppearances();
        public AccordionElementStateAppearances Group { get; } = new AccordionElementStateAppearances();
    }
}
