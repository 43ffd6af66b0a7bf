// Stand-in for the DevExpress library: DevExpress.XtraTabbedMdi.XtraMdiTabPage.

namespace DevExpress.XtraTabbedMdi
{
    /// <summary>The tab of an MDI child form.</summary>
    public class XtraMdiTabPage
    {
        public XtraMdiTabPage(System.Windows.Forms.Form mdiChild) { MdiChild = mdiChild; }
        public System.Windows.Forms.Form MdiChild { get; }
        public string Text => MdiChild?.Text;
        public DevExpress.Utils.DefaultBoolean ShowCloseButton { get; set; }
    }
}
