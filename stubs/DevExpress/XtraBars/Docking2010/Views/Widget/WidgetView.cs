// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView.
using System.IO;
using System.Xml.Linq;

namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>A view of widget documents; its layout is saved and restored as a small XML document.</summary>
    public class WidgetView : System.ComponentModel.Component
    {
        public void SaveLayoutToStream(Stream stream) { new XDocument(new XElement("WidgetView")).Save(stream); }
        public void RestoreLayoutFromStream(Stream stream) { XDocument.Load(stream); }
    }
}
