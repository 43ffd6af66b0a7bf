// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.DocumentProperties.
using DevExpress.Utils;

namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    public class DocumentProperties
    {
        public DefaultBoolean AllowClose { get; set; }
        public DefaultBoolean AllowDragging { get; set; }
        public DefaultBoolean AllowMaximize { get; set; }
        public DefaultBoolean AllowFloat { get; set; }
        public bool AllowCollapse { get; set; } = true;
        public bool ShowCloseButton { get; set; } = true;
        public bool ShowMaximizeButton { get; set; } = true;
        public bool ShowMinimizeButton { get; set; } = true;
    }
}
