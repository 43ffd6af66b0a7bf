// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbar.
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>The ribbon's quick access items; its layout is the items' captions, saved as XML.</summary>
    public class RibbonQuickAccessToolbar
    {
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        public bool ShowCustomizeItem { get; set; } = true;

        public void SaveLayoutToStream(Stream stream)
        {
            new XDocument(new XElement("QuickAccessToolbar", ItemLinks.Select(i => new XElement("Item", i.Caption ?? "")))).Save(stream);
        }
        public void RestoreLayoutFromStream(Stream stream) { XDocument.Load(stream); }
    }
}
