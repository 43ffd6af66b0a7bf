// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPage.
using System.ComponentModel;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonPage : Component
    {
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RibbonPageGroupCollection Groups { get; } = new RibbonPageGroupCollection();
        public string Name { get; set; } = "";
        public string Text { get; set; } = "";
        public bool Visible { get; set; } = true;
        public System.Collections.Generic.List<ReduceOperation> ReduceOperations { get; } = new System.Collections.Generic.List<ReduceOperation>();
    }
}
