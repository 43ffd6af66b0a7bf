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
        public string Text { get { return text; } set { text = value; Ribbon?.RequestLayout(); } }
        string text = "";
        public bool Visible { get { return visible; } set { visible = value; Ribbon?.RequestLayout(); } }
        bool visible = true;
        public System.Collections.Generic.List<ReduceOperation> ReduceOperations { get; } = new System.Collections.Generic.List<ReduceOperation>();
    }
}
