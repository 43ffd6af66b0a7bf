// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.AccordionControlElement.
namespace DevExpress.XtraBars.Navigation
{
    public class AccordionControlElement
    {
        public string Text { get; set; } = "";
        public object Tag { get; set; }
    }
}
