// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer.
using System.Windows.Forms;

namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>The panel that hosts a widget document's control.</summary>
    public class WidgetContainer : Panel
    {
        public Document Document { get; set; }
        /// <summary>The document manager whose view placed the container.</summary>
        public DocumentManager Manager { get; set; }
    }
}
