// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPage.
using System.ComponentModel;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonPage : Component
    {
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RibbonPageGroupCollection Groups { get; }
        public RibbonPage() { Groups = new RibbonPageGroupCollection { Owner = this }; }
        /// <summary>The ribbon the page was added to.</summary>
        public RibbonControl Ribbon { get; internal set; }
        public string Name { get; set; } = "";
        public string Text { get; set; } = "";
        public bool Visible { get; set; } = true;
        public System.Collections.Generic.List<ReduceOperation> ReduceOperations { get; } = new System.Collections.Generic.List<ReduceOperation>();
    }
}
