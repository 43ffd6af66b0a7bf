// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.AccordionElementStateAppearances.
using DevExpress.Utils;

namespace DevExpress.XtraBars.Navigation
{
    public class AccordionElementStateAppearances
    {
        public AppearanceObject Default { get; } = new AppearanceObject();
        public AppearanceObject Hovered { get; } = new AppearanceObject();
        public AppearanceObject Pressed { get; } = new AppearanceObject();
        public AppearanceObject Disabled { get; } = new AppearanceObject();
    }
}
